' Stand-in for the Windows Scripting Runtime (scrrun.dll), which Mono on Linux does not have.
' CreateObject("Scripting.FileSystemObject") finds this class by its ProgId. It holds only the
' members that the program calls: GetDriveName and GetDrive, and on the drive IsReady and
' SerialNumber. The drive of any path is the root of the file system, and its serial number is
' read from this computer's machine id, so it stays the same from run to run.
Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("Scripting.FileSystemObject")>
Public Class FileSystemObject
    Public Function GetDriveName(ByVal path As String) As String
        Return "/"
    End Function

    Public Function GetDrive(ByVal driveName As String) As Drive
        Return New Drive(driveName)
    End Function
End Class

Public Class Drive
    Private ReadOnly root As String

    Public Sub New(ByVal driveName As String)
        root = driveName
    End Sub

    Public ReadOnly Property IsReady As Boolean
        Get
            Return Directory.Exists(root) AndAlso MachineId() <> ""
        End Get
    End Property

    ' Like the volume serial of Windows, a 32-bit value: the first eight hex digits of the machine id.
    Public ReadOnly Property SerialNumber As Integer
        Get
            Return BitConverter.ToInt32(BitConverter.GetBytes(Convert.ToUInt32(MachineId().Substring(0, 8), 16)), 0)
        End Get
    End Property

    Private Shared Function MachineId() As String
        For Each f In {"/etc/machine-id", "/var/lib/dbus/machine-id"}
            If File.Exists(f) Then
                Dim id As String = File.ReadAllText(f).Trim()
                If id.Length >= 8 Then Return id
            End If
        Next
        Return ""
    End Function
End Class
