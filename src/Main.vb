Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' VB array bounds are upper indexes from zero, so k(43, 25) holds 44 x 26 = 1144 strings and
    ''' a(43, 4, 18) holds 44 x 5 x 19.
    ''' </summary>
    Public NAM As New List(Of String), k(43, 25) As String, a(43, 4, 18) As String, na(18) As String, s(22, 24) As String
    Public eRow, eCol, eS, eP, eLmal As Integer, eFi As Integer, eLbol As Integer, eD, eF As Integer, eOstor As Integer
    Public eContr, eOrient As Integer, eUdob, ePlotn, eStesn, eSer As Integer, eNAM, eCod As String, eVrem As Single, eGruppa As Integer

    Private components As System.ComponentModel.IContainer

    Friend WithEvents StartPanel As Panel
    Friend WithEvents pObshiSpisok As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents pUserManual As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents pKoeffPerekr As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents pKartaProcessa As Panel

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' Shell execution hands the URL to the default browser; a URL is not an executable, so it
        ' cannot be started as a process without it.
        System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo With {.FileName = "https://vendor.example/ru/normfixing/bsm-1/micro00.aspx", .UseShellExecute = True})
    End Sub
End Class
