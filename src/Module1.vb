Imports System.Net.NetworkInformation
''' <summary>
''' Implements a licence check built on position-dependent character shifts over a 36-symbol
''' alphabet of digits followed by uppercase letters. rotor moves each character forward by ten plus
''' its 1-based position, and stator moves it back by the same amount, so stator reverses rotor.
''' luchani instead adds or subtracts the alphabet indices of a repeating key string. gener makes
''' random alphabet filler for a key file. checker decodes an expiry date and a hardware identifier
''' from fixed positions in the key text, compares them with the clock and with this machine's
''' adapter addresses or C: drive serial, then checks a keyed block against a built-in string.
''' </summary>
Module Module1
    Public Function rotor(ByVal p As String) As String
        ' Index 0 stays unused; indices 1–10 hold "0"–"9" and 11–36 hold "A"–"Z", because codes
        ' 58–64 fall outside both Case ranges.
        Dim matrix(36) As String
        Dim na As Integer = 1
        For d = 48 To 90
            Select Case d
                Case 48 To 57, 65 To 90
                    matrix(na) = Chr(d)
                    na = na + 1
            End Select
        Next d
        Dim o As Integer
        For f = 1 To Len(p)
            For n = 1 To 36
                ' Characters outside the alphabet, such as lowercase letters, match no entry and
                ' are left unchanged.
                If Mid(p, f, 1) = matrix(n) Then
                    ' The shift grows with position: "0" at position 1 gives 1+10+1=12, which is
                    ' "B", and subtracting 36 wraps past "Z".
                    o = n + 10 + f
                    If o > 36 Then o = o - 36
                    ' The Mid statement replaces one character in place, so the string length
                    ' never changes.
                    Mid(p, f, 1) = matrix(o)
                    Exit For
                End If
            Next n
        Next f
        rotor = p
    End Function
    Public Function stator(ByVal p As String) As String
        Dim matrix(36) As String
        Dim na As Integer = 1
        For d = 48 To 90
            Select Case d
                Case 48 To 57, 65 To 90
                    matrix(na) = Chr(d)
                    na = na + 1
            End Select
        Next d
        Dim o As Integer
        For f = 1 To Len(p)
            For n = 1 To 36
                If Mid(p, f, 1) = matrix(n) Then
                    ' Inverse of rotor: "B" at position 1 gives 12-10-1=1, which is "0", and
                    ' adding 36 wraps below "0".
                    o = n - 10 - f
                    If o < 1 Then o = o + 36
                    Mid(p, f, 1) = matrix(o)
                    Exit For
                End If
            Next n
        Next f
        stator = p
    End Function
    Public Function gener() As String
        Dim lick As String
        lick = ""
        Dim currentTime As DateTime = TimeOfDay
        ' Seeding from the time of day makes each call produce a different sequence.
        Randomize(currentTime.Ticks)
        For z = 1 To 10
            For zz = 48 To 90
                Dim chr2 As Integer
                ' Only draws that round into the digit or uppercase range are kept, so the
                ' result's length varies, up to 10×43=430 characters.
                chr2 = (90 - 48) * Rnd() + 48
                Select Case chr2
                    Case 48 To 57, 65 To 90
                        lick = lick & Chr(chr2)
                End Select
            Next zz
        Next z
        gener = lick
    End Function
    Public Function luchani(ByVal z As String, ByVal b As String, ByVal tuda As Boolean) As String
        Dim matrix1(36) As String
        ' m(e) receives the 1–36 alphabet index of each key character; a key character outside the
        ' alphabet leaves its m entry at 0, meaning no shift.
        Dim m(Len(b)) As Integer, c(Len(b)) As String
        Dim ab As Integer = 1
        For f = 48 To 90
            Select Case f
                Case 48 To 57, 65 To 90
                    matrix1(ab) = Chr(f)
                    ab = ab + 1
            End Select
        Next f
        Dim i, o As Integer
        For e = 1 To Len(b)
            For cd = 1 To 36
                If Mid(b, e, 1) = matrix1(cd) Then
                    m(e) = cd
                    c(e) = matrix1(cd)
                    Exit For
                End If
            Next cd
        Next e
        ' ab steps through the key once per encoded character and restarts at 1 after the key's
        ' last character.
        ab = 1
        For f = 1 To Len(z)
            If tuda = True Then
                For g = 1 To 36
                    If Mid(z, f, 1) = matrix1(g) Then
                        ' Encoding adds the key index, so "A" (11) with key character "1" (2)
                        ' becomes 13, which is "C"; the False branch subtracts it and restores
                        ' "A".
                        i = g + m(ab)
                        ab = ab + 1
                        If ab > Len(b) Then ab = 1
                        If i > 36 Then i = i - 36
                        Mid(z, f, 1) = matrix1(i)
                        Exit For
                    End If
                Next g
            Else
                For g = 1 To 36
                    If Mid(z, f, 1) = matrix1(g) Then
                        i = g - m(ab)
                        ab = ab + 1
                        If ab > Len(b) Then ab = 1
                        If i < 1 Then i = i + 36
                        Mid(z, f, 1) = matrix1(i)
                        Exit For
                    End If
                Next g
            End If
        Next f
        luchani = z
    End Function
    Public Function checker(ByVal a As String) As Boolean
        checker = False
        Dim curY As Integer = (Now.Year)
        Dim curM As Integer = (Now.Month)
        Dim curD As Integer = (Now.Day)
        ' Positions 100–107 of the key text hold a rotor-encoded date laid out as DDMMYYYY.
        Dim dd1 As String = stator(Mid(a, 100, 8))
        Dim ost1Y As Integer = Val(Mid(dd1, 5, 4))
        Dim ost1M As Integer = Val(Mid(dd1, 3, 2))
        Dim ost1D As Integer = Val(Mid(dd1, 1, 2))
        Dim ost11D As Integer = 0

        ' Dates are compared as rough day counts (year×365 + month×31 + day), which is enough to
        ' order them.
        If (ost1Y * 365) + (ost1M * 31) + ost1D < (curY * 365 + curM * 31 + curD) Then
            ost11D = -1
        End If
        If ost11D < 0 Then
            Dim lick As String
            lick = gener()
            ' The random filler is overwritten at positions 100–107 with an encoded fixed date,
            ' and the file is read back into StartForm.lsvres.
            Mid(lick, 100, 8) = rotor("01012099")
            System.IO.File.WriteAllText("c:\programdata\БСМ-1\licence.key", lick)
            StartForm.lsvres = System.IO.File.ReadAllText("c:\programdata\БСМ-1\licence.key")
            MessageBox.Show("Пробный период завершен. Если вам интересно это приложение, получите басплатно полную лицензию через мобильную версию приложения, или получите шифр-ключ напрямую у разрабочика.",
                            "Проблема с лицензией")
            checker = False
        Else
            checker = False
            Dim nInterface As NetworkInterface

            Dim ch(1000), ch1(1000) As String
            Dim chh, ji As Integer

            ji = 0
            chh = 0
            ' Every adapter's physical address fills ch from index 0, up to 999 entries.
            For Each nInterface In NetworkInterface.GetAllNetworkInterfaces()
                ch1(ji) = nInterface.OperationalStatus.ToString
                ch(ji) = nInterface.GetPhysicalAddress.ToString
                ji = ji + 1
                If ji >= 999 Then Exit For
            Next
            ji = 0
            Do
                ' The first empty slot, either after the last adapter or at an adapter without an
                ' address, receives the C: drive serial, and chh records that index as the last
                ' one checked.
                If (ch(ji) = Nothing) Or (ch(ji) = "") Then
                    ch(ji) = GetDriveSerialNumber("C:\").ToUpper
                    chh = ji
                    Exit Do
                End If
                ji = ji + 1
                If ji > 999 Then Exit Do
            Loop
            For ji = 0 To chh
                If checker = True Then
                    checker = False
                    Exit For
                End If
                If (ch(0) = "") Or (ch(0) = Nothing) Then
                    checker = False
                    Exit For
                End If
                Dim de1 As String
                ' Key characters from position 30 onward, as many as the candidate identifier has,
                ' are decoded and must equal that identifier.
                de1 = stator(Mid(a, 30, Len(ch(ji))))
                If de1 = ch(ji) Then
                    Dim tt8 As String
                    tt8 = ""
                    Dim word8(12) As String
                    word8(1) = 2059 - 2000 + 9
                    word8(2) = 3542 - 3471 + 2
                    word8(3) = 2410 - 2314 - 29
                    word8(4) = 34 + 25 * 2
                    word8(5) = 35 + 50
                    word8(6) = 3746 - 3609 - 60
                    word8(7) = 1784 - 1711 - 3
                    word8(8) = 1886 - 1751 - 4 - 66
                    word8(9) = 1 + 66
                    word8(10) = 2690 - 2634 - 20 + 48
                    word8(11) = 4196 - 4088 - 23
                    word8(12) = 2808 - 2679 - 52

                    ' The expected check string is assembled from the character codes in word8.
                    For j = 1 To 12
                        tt8 = tt8 & Chr(word8(j))
                    Next j

                    Dim third, last_cod As String
                    third = rotor(de1)
                    ' The rotor-encoded identifier serves as the luchani key for decoding the 12
                    ' characters at positions 5–16.
                    last_cod = luchani(Mid(a, 5, 12), third, False)
                    If last_cod = tt8 Then
                        checker = True
                        Exit For
                    End If
                    ' When an identifier matches but the decoded block does not, the decoded value
                    ' is shown on StartForm.Label1.
                    StartForm.Label1.Text = last_cod
                End If
            Next ji
        End If
    End Function

    Public Function GetDriveSerialNumber(ByVal dsk As String) As String
        Dim oFs As Object
        Dim oDrv As Object
        Dim DriveSN As Long
        ' The FileSystemObject is created late-bound, so its members resolve at run time.
        oFs = CreateObject("Scripting.FileSystemObject")
        oDrv = oFs.GetDrive(oFs.GetDriveName(dsk))
        If oDrv.IsReady Then
            DriveSN = oDrv.SerialNumber
        Else
            ' A drive that is not ready yields Hex(-1), which is "FFFFFFFFFFFFFFFF" for a Long.
            DriveSN = -1
        End If
        oDrv = Nothing
        oFs = Nothing
        GetDriveSerialNumber = (Hex(DriveSN))
    End Function

End Module
