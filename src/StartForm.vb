' At load, this fetches a remote version page into sourcestring and shows the Main form as an MDI
' child. It takes a machine identifier from the first network adapter's physical address, or else
' from the C: drive's volume serial. It then loads or creates the licence key file and keeps its
' text in lsvres. Resize and Closing handlers keep the window maximized and block closing while
' certain MDI children are active.
Imports System.IO
Imports System.Net
Imports System.Net.NetworkInformation
Public Class StartForm
    ''' <summary>
    ''' Holds the licence key file's text, set on every path through Load that doesn't end the
    ''' program.
    ''' </summary>
    Public lsvres As String = ""
    Public sourcestring As String = ""
    Private Sub StartForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim client = New WebClient()
            ' Any download failure is swallowed, leaving sourcestring empty.
            sourcestring = client.DownloadString("https://app.vendor.example/versioninfo.html")
        Catch
        End Try

        Main.MdiParent = Me
        MenuStrip1.Visible = False
        Main.Show()

        Dim adapter As NetworkInterface
        Dim Array_adress(1000) As String
        Dim Array_state(1000) As String
        Dim z1 As Integer = 0

        ' Records the status and address of each adapter in enumeration order, but only slot 0 is
        ' read afterwards.
        For Each adapter In NetworkInterface.GetAllNetworkInterfaces()
            Array_state(z1) = adapter.OperationalStatus.ToString
            Array_adress(z1) = adapter.GetPhysicalAddress.ToString
            z1 = z1 + 1
            If z1 >= 999 Then Exit For
        Next

        ' If there is no adapter, or the first one has an empty physical address, the drive serial
        ' is used instead.
        If Array_adress(0) Is Nothing Or Array_adress(0) = "" Then
            Label007.Text = GetDriveSerialNumber("C:\").ToUpper
            If Label007.Text = "" Then
                MsgBox("На этом компьютере приложение не сможет работать! Проконсультируйтесь у разработчика:" & vbCrLf & _
                       "+38(000)000-00-00" & vbCrLf & "support@vendor.example,  mail@vendor.example" & vbCrLf & "https://app.vendor.example", "", "Беда...")
                End
            End If
        Else
            Label007.Text = Array_adress(0).ToUpper
        End If

        Label1.Text = IO.File.Exists("c:\programdata\БСМ-1\licence.key").ToString
        If Label1.Text = "True" Then
            ' An existing key file is reused as it is, and no new key is generated.
            lsvres = IO.File.ReadAllText("c:\programdata\БСМ-1\licence.key")
            Exit Sub
        End If

        Dim licence As String = gener()
        ' The Mid statement overwrites 8 characters of the generated string in place, starting at
        ' position 100, without changing its length.
        Mid(licence, 100, 8) = rotor("01012099")

        If Directory.Exists("c:\programdata\БСМ-1") = False Then Directory.CreateDirectory("c:\programdata\БСМ-1")
        IO.File.WriteAllText("c:\programdata\БСМ-1\licence.key", licence)
        lsvres = IO.File.ReadAllText("c:\programdata\БСМ-1\licence.key")
    End Sub

    Public Function GetDriveSerialNumber(ByVal dsk As String) As String
        Dim obj, vol
        Dim SerialNumber As Long
        obj = CreateObject("Scripting.FileSystemObject")
        vol = obj.GetDrive(obj.GetDriveName(dsk))
        If vol.IsReady Then
            ' FileSystemObject is late-bound here. A drive that isn't ready yields -1, which Hex$
            ' on a Long renders as FFFFFFFFFFFFFFFF.
            SerialNumber = vol.SerialNumber
        Else
            SerialNumber = -1
        End If
        vol = Nothing
        obj = Nothing
        GetDriveSerialNumber = Hex$(SerialNumber)
    End Function

    Private Sub StartForm_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Any resize or restore other than minimizing snaps the form back to maximized.
        If Me.WindowState <> FormWindowState.Minimized Then Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub StartForm_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Me.MdiChildren.Length > 0 Then
            ' Closing is cancelled while the active child is one of these named forms, and for
            ' Main the caption is also reset.
            Select Case ActiveMdiChild.Name
                Case "Main"
                    e.Cancel = True
                    Me.Text = "Базовая система микроэлементных нормативов времени (БСМ-1)"
                Case "Elements_Layout"
                    e.Cancel = True
                Case "NewProcessTable_Activity"
                    e.Cancel = True
                Case "KoeffSovm_Activity"
                    e.Cancel = True
                Case "Help_Activity"
                    e.Cancel = True
            End Select
        End If
    End Sub
End Class
