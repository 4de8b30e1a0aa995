''' <summary>
''' Gives the next message box its own button texts. Under Mono the message box is a managed form
''' listed in Application.OpenForms while it is open, so a timer that ticks inside its modal loop
''' finds it and renames its buttons from left to right.
''' </summary>
Public Class Nobugz
    Private Shared mTexts As String()
    Private Shared WithEvents mTimer As Timer

    Public Shared Sub PatchMsgBox(ByVal texts As String())
        mTexts = texts
        If mTimer Is Nothing Then mTimer = New Timer With {.Interval = 10}
        mTimer.Start()
    End Sub

    Private Shared Sub mTimer_Tick(sender As Object, e As EventArgs) Handles mTimer.Tick
        For Each f As Form In Application.OpenForms
            If f.GetType().FullName.Contains("MessageBox") Then
                mTimer.Stop()
                Dim buttons = f.Controls.OfType(Of Button)().OrderBy(Function(b) b.Left).ToList()
                For i As Integer = 0 To Math.Min(buttons.Count, mTexts.Length) - 1
                    buttons(i).Text = mTexts(i)
                Next
                Exit For
            End If
        Next
    End Sub
End Class
