''' <summary>
''' The user manual. Like the note of KoeffSovm_Activity, the hidden TextBox carries the text as RTF
''' markup loaded from the form's resources.
''' </summary>
Public Class Help_Activity
    Private Sub Help_Activity_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RichTextBox1.Rtf = TextBox1.Text
    End Sub

    Private Sub Help_Activity_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' As in KoeffSovm_Activity, the Close called here finds the form hidden and returns at once.
        If Me.Visible = False Then Exit Sub
        Me.Hide()
        Me.Close()
    End Sub
End Class
