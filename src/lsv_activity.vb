''' <summary>
''' The key from the mobile version. It shows this computer's cipher key and takes the licence key
''' received for it; the key is not checked here, the caller's checker decides.
''' </summary>
Public Class lsv_activity
    Private Sub lsv_activity_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = rotor(StartForm.Label007.Text)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If TextBox2.Text.Trim = "" Then
            MsgBox("Введите лицензионный ключ.", , "Лицензионный ключ")
            Exit Sub
        End If
        IO.File.WriteAllText("c:\programdata\БСМ-1\licence.key", TextBox2.Text.Trim)
        StartForm.lsvres = IO.File.ReadAllText("c:\programdata\БСМ-1\licence.key")
        Me.Close()
    End Sub
End Class
