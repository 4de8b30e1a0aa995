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
    ''' <summary>
    ''' These public fields are state that other forms can read. The only one this form writes is
    ''' eGruppa, and it is reset to 0 every time the element list is opened.
    ''' </summary>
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

    ''' <summary>
    ''' The panel and both of its labels share one handler, so a click anywhere on the tile does the
    ''' same thing. Setting MdiParent makes the default form instance a child of StartForm. Activate
    ''' brings that instance to the front when it is already open.
    ''' </summary>
    Private Sub pKartaProcessa_Click(sender As Object, e As EventArgs) Handles pKartaProcessa.Click, Label3.Click, Label4.Click
        NewProcessTable_Activity.MdiParent = StartForm
        NewProcessTable_Activity.Show()
        NewProcessTable_Activity.Activate()
    End Sub

    Private Sub pObshiSpisok_Click(sender As Object, e As EventArgs) Handles pObshiSpisok.Click, Label1.Click, Label2.Click
        ' Look-up mode: Accept is hidden and Cancel reads "Назад".
        eGruppa = 0
        Elements_Layout.MdiParent = StartForm
        Elements_Layout.Show()
        Elements_Layout.Activate()
    End Sub

    Private Sub pKoeffPerekr_Click(sender As Object, e As EventArgs) Handles pKoeffPerekr.Click, Label5.Click, Label6.Click
        KoeffSovm_Activity.MdiParent = StartForm
        KoeffSovm_Activity.Show()
        KoeffSovm_Activity.Activate()
    End Sub

    Private Sub pUserManual_Click(sender As Object, e As EventArgs) Handles pUserManual.Click, Label7.Click, Label8.Click
        Help_Activity.MdiParent = StartForm
        Help_Activity.Show()
        Help_Activity.Activate()
    End Sub

    ''' <summary>
    ''' The panel is centred across the client width. Dividing with / gives a Double, which is
    ''' rounded on assignment. For example, (1001 - 600) / 2 = 200.5 is stored as 200, because VB
    ''' rounds halves to the nearest even number.
    ''' </summary>
    Private Sub Main_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The same placement as in Main_Load.
        StartPanel.Left = (Me.ClientSize.Width - StartPanel.Width) / 2
        ' The vertical position uses the working area of the monitor the form is on, not the
        ' client height. It is then raised by one caption height.
        StartPanel.Top = (Screen.FromRectangle(Me.Bounds).WorkingArea.Size.Height - StartPanel.Height) / 2 - SystemInformation.CaptionHeight
        ' The version label sits directly below the panel, flush with its left edge.
        LabelVerInfo.Left = StartPanel.Left
        LabelVerInfo.Top = StartPanel.Top + StartPanel.Height
        Label9.Top = LabelVerInfo.Top
        ' Label9 shares the version label's row, and its right edge lines up with the panel's
        ' right edge.
        Label9.Left = StartPanel.Left + (StartPanel.Width - Label9.Width)
    End Sub

    Private Sub Main_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The notice shows when the version information downloaded at start names another version.
        If StartForm.sourcestring <> "" And StartForm.sourcestring.IndexOf(Application.ProductVersion) < 0 Then
            Label9.Text = "Доступна новая версия приложения"
            Label9.Visible = True
        End If
    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click
        System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo With {.FileName = "https://app.vendor.example", .UseShellExecute = True})
    End Sub

    Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click
        ' End stops the application at once. Forms get no FormClosing or FormClosed events.
        If MsgBox("Завершить работу с приложением?", vbYesNo, "Внимание!") = vbYes Then End
    End Sub
End Class
