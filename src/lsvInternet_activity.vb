''' <summary>
''' The key through the internet: the same dialog, and a link to the vendor's site, where the
''' licence key is had for the cipher key.
''' </summary>
Public Class lsvInternet_activity
    Inherits lsv_activity

    Friend WithEvents LinkLabel1 As New LinkLabel With {.Location = New Point(12, 157), .Size = New Size(330, 20),
        .Text = "https://app.vendor.example"}

    Public Sub New()
        MyBase.New()
        Me.Controls.Add(LinkLabel1)
        Me.Text = "Лицензионный ключ через интернет"
        Label1.Text = "Ваш шифр-ключ. Получите по нему лицензионный ключ на сайте разработчика:"
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo With {.FileName = LinkLabel1.Text, .UseShellExecute = True})
    End Sub
End Class
