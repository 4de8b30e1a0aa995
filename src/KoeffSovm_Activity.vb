' Shows a fixed table of coefficient texts in the DataGridView KT, with a rich-text note
' underneath. On load the form sizes its three controls from StartForm's client width and the
' screen's working area. It turns on the grid's protected double buffering through reflection
' (System.Reflection), then builds a string array in code. The array's first row becomes the
' column headings and its remaining rows become grid rows. Closing (CancelEventArgs from
' System.ComponentModel) hides the form before calling Close, which makes the re-entered handler
' return early.
Imports System.Reflection
Imports System.ComponentModel
Public Class KoeffSovm_Activity
    ''' <summary>
    ''' Layout runs before the data is loaded, and its order matters. KT's height is derived from
    ''' RichTextBox1.Top, which is only set from the working area a few lines earlier. Moving the KT
    ''' lines up would size the grid from the note's old position.
    ''' </summary>
    Private Sub KoeffSovm_Activity_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Double buffering draws the many cells of this wide grid off-screen first, which cuts
        ' flicker while it repaints or scrolls.
        EnableDoubleBuffered(KT, True)
        ' The width is taken from StartForm, not from this form. For example, a client width of
        ' 1000 px and a 2 px 3D border give 1000 - 2 * 2 = 996 px. The note and the grid copy this
        ' width and Label1's Left, so all three line up.
        Label1.Width = StartForm.ClientSize.Width - SystemInformation.Border3DSize.Width * 2
        RichTextBox1.Left = Label1.Left
        ' The note is pinned near the bottom of the working area of the monitor holding most of
        ' the form. For example, with a 1040 px working area, a 100 px note and a 23 px caption:
        ' Top = 1040 - 100 - 23 - 5 = 912.
        RichTextBox1.Top = Screen.FromRectangle(Bounds).WorkingArea.Size.Height - RichTextBox1.Height - SystemInformation.CaptionHeight - 5
        RichTextBox1.Width = Label1.Width
        ' TextBox1 holds RTF markup, not plain text. If that text is not valid RTF, setting Rtf
        ' throws ArgumentException and the rest of Load does not run.
        RichTextBox1.Rtf = TextBox1.Text
        KT.Width = Label1.Width
        ' The grid fills the space down to 5 px above the note. For example, with KT.Top at 40 and
        ' the note at 912, the height is 912 - 5 - 40 = 867.
        KT.Height = RichTextBox1.Top - 5 - KT.Top

        ' Upper bounds 21 and 23 give indexes 0..21 and 0..23. Index 0 in either dimension is
        ' never assigned and stays Nothing. Row 1 holds column headings, element 1 of every other
        ' row holds that row's label, and the rest are coefficient texts. An empty string marks a
        ' pair with no value and shows as a blank cell.
        Dim DataArray(21, 23) As String

        ' The corner cell is never read, because the heading loop below starts at column 2.
        DataArray(1, 1) = ""
        DataArray(1, 2) = "ПР"
        DataArray(1, 3) = "П"
        DataArray(1, 4) = "ПП"
        DataArray(1, 5) = "ПОР"
        DataArray(1, 6) = "ВРМ"
        DataArray(1, 7) = "УП"
        DataArray(1, 8) = "УО"
        DataArray(1, 9) = "Р"
        DataArray(1, 10) = "В"
        DataArray(1, 11) = "ВЗ"
        DataArray(1, 12) = "ОТ2"
        DataArray(1, 13) = "НР"
        DataArray(1, 14) = "НК"
        DataArray(1, 15) = "НП"
        DataArray(1, 16) = "Х (без груза)"
        DataArray(1, 17) = "Х (с грузом)"
        DataArray(1, 18) = "ПТ (без груза)"
        DataArray(1, 19) = "ПТ (с грузом)"
        ' Columns 20 and 21 carry the same heading texts as columns 14 and 15.
        DataArray(1, 20) = "НК"
        DataArray(1, 21) = "НП"
        DataArray(1, 22) = "ВНК"
        DataArray(1, 23) = "ВНП"

        ' Each block from here on becomes one grid row. Element 1 is the row label and elements
        ' 2..23 follow the heading order set in row 1.
        DataArray(2, 1) = "ПР"
        ' Coefficients are kept as text with a period separator and copied into cells as they are.
        ' Nothing here parses them, so the current culture does not change what is shown.
        DataArray(2, 2) = "0.7"
        DataArray(2, 3) = "0.5"
        DataArray(2, 4) = "0.5"
        DataArray(2, 5) = "0.5"
        DataArray(2, 6) = "0.3"
        DataArray(2, 7) = ""
        DataArray(2, 8) = ""
        DataArray(2, 9) = ""
        DataArray(2, 10) = ""
        DataArray(2, 11) = "1.0"
        DataArray(2, 12) = "1.0"
        DataArray(2, 13) = ""
        DataArray(2, 14) = ""
        DataArray(2, 15) = ""
        DataArray(2, 16) = "0.8"
        DataArray(2, 17) = "0.5"
        DataArray(2, 18) = "0.8"
        DataArray(2, 19) = "0.5"
        DataArray(2, 20) = "1.0"
        DataArray(2, 21) = "1.0"
        DataArray(2, 22) = "1.0"
        DataArray(2, 23) = "1.0"

        DataArray(3, 1) = "П"
        DataArray(3, 2) = "0.5"
        DataArray(3, 3) = "0.6"
        DataArray(3, 4) = "0.5"
        DataArray(3, 5) = "0.4"
        DataArray(3, 6) = "0.2"
        DataArray(3, 7) = ""
        DataArray(3, 8) = ""
        DataArray(3, 9) = ""
        DataArray(3, 10) = ""
        DataArray(3, 11) = "1.0"
        DataArray(3, 12) = "1.0"
        DataArray(3, 13) = ""
        DataArray(3, 14) = ""
        DataArray(3, 15) = ""
        DataArray(3, 16) = ""
        DataArray(3, 17) = ""
        DataArray(3, 18) = ""
        DataArray(3, 19) = "0.2"
        DataArray(3, 20) = ""
        DataArray(3, 21) = ""
        DataArray(3, 22) = "0.2"
        DataArray(3, 23) = "0.2"

        DataArray(4, 1) = "ПП"
        DataArray(4, 2) = "0.5"
        DataArray(4, 3) = "0.5"
        DataArray(4, 4) = "0.6"
        DataArray(4, 5) = ""
        DataArray(4, 6) = ""
        DataArray(4, 7) = ""
        DataArray(4, 8) = ""
        DataArray(4, 9) = ""
        DataArray(4, 10) = ""
        DataArray(4, 11) = "1.0"
        DataArray(4, 12) = "1.0"
        DataArray(4, 13) = ""
        DataArray(4, 14) = ""
        DataArray(4, 15) = ""
        DataArray(4, 16) = ""
        DataArray(4, 17) = ""
        DataArray(4, 18) = ""
        DataArray(4, 19) = ""
        DataArray(4, 20) = ""
        DataArray(4, 21) = ""
        DataArray(4, 22) = ""
        DataArray(4, 23) = ""

        DataArray(5, 1) = "ПОР"
        DataArray(5, 2) = "0.5"
        DataArray(5, 3) = "0.4"
        DataArray(5, 4) = ""
        DataArray(5, 5) = "0.7"
        DataArray(5, 6) = "0.5"
        DataArray(5, 7) = ""
        DataArray(5, 8) = ""
        DataArray(5, 9) = ""
        DataArray(5, 10) = ""
        DataArray(5, 11) = "1.0"
        DataArray(5, 12) = "1.0"
        DataArray(5, 13) = ""
        DataArray(5, 14) = ""
        DataArray(5, 15) = ""
        DataArray(5, 16) = ""
        DataArray(5, 17) = ""
        DataArray(5, 18) = ""
        DataArray(5, 19) = ""
        DataArray(5, 20) = ""
        DataArray(5, 21) = ""
        DataArray(5, 22) = ""
        DataArray(5, 23) = ""

        DataArray(6, 1) = "ВРМ"
        DataArray(6, 2) = "0.3"
        DataArray(6, 3) = "0.2"
        DataArray(6, 4) = ""
        DataArray(6, 5) = "0.5"
        DataArray(6, 6) = "0.7"
        DataArray(6, 7) = ""
        DataArray(6, 8) = ""
        DataArray(6, 9) = ""
        DataArray(6, 10) = ""
        DataArray(6, 11) = "1.0"
        DataArray(6, 12) = "1.0"
        DataArray(6, 13) = ""
        DataArray(6, 14) = ""
        DataArray(6, 15) = ""
        DataArray(6, 16) = ""
        DataArray(6, 17) = ""
        DataArray(6, 18) = ""
        DataArray(6, 19) = ""
        DataArray(6, 20) = ""
        DataArray(6, 21) = ""
        DataArray(6, 22) = ""
        DataArray(6, 23) = ""

        DataArray(7, 1) = "УП"
        DataArray(7, 2) = ""
        DataArray(7, 3) = ""
        DataArray(7, 4) = ""
        DataArray(7, 5) = ""
        DataArray(7, 6) = ""
        DataArray(7, 7) = "0.6"
        DataArray(7, 8) = ""
        DataArray(7, 9) = ""
        DataArray(7, 10) = ""
        DataArray(7, 11) = ""
        DataArray(7, 12) = "1.0"
        DataArray(7, 13) = ""
        DataArray(7, 14) = ""
        DataArray(7, 15) = ""
        DataArray(7, 16) = ""
        DataArray(7, 17) = ""
        DataArray(7, 18) = ""
        DataArray(7, 19) = ""
        DataArray(7, 20) = ""
        DataArray(7, 21) = ""
        DataArray(7, 22) = ""
        DataArray(7, 23) = ""

        DataArray(8, 1) = "УО"
        DataArray(8, 2) = ""
        DataArray(8, 3) = ""
        DataArray(8, 4) = ""
        DataArray(8, 5) = ""
        DataArray(8, 6) = ""
        DataArray(8, 7) = ""
        DataArray(8, 8) = "0.5"
        DataArray(8, 9) = ""
        DataArray(8, 10) = ""
        DataArray(8, 11) = ""
        DataArray(8, 12) = "1.0"
        DataArray(8, 13) = ""
        DataArray(8, 14) = ""
        DataArray(8, 15) = ""
        DataArray(8, 16) = ""
        DataArray(8, 17) = ""
        DataArray(8, 18) = ""
        DataArray(8, 19) = ""
        DataArray(8, 20) = ""
        DataArray(8, 21) = ""
        DataArray(8, 22) = ""
        DataArray(8, 23) = ""

        DataArray(9, 1) = "Р"
        DataArray(9, 2) = ""
        DataArray(9, 3) = ""
        DataArray(9, 4) = ""
        DataArray(9, 5) = ""
        DataArray(9, 6) = ""
        DataArray(9, 7) = ""
        DataArray(9, 8) = ""
        DataArray(9, 9) = "0.5"
        DataArray(9, 10) = ""
        DataArray(9, 11) = ""
        DataArray(9, 12) = "1.0"
        DataArray(9, 13) = ""
        DataArray(9, 14) = ""
        DataArray(9, 15) = ""
        DataArray(9, 16) = ""
        DataArray(9, 17) = ""
        DataArray(9, 18) = ""
        DataArray(9, 19) = ""
        DataArray(9, 20) = ""
        DataArray(9, 21) = ""
        DataArray(9, 22) = ""
        DataArray(9, 23) = ""

        DataArray(10, 1) = "В"
        DataArray(10, 2) = ""
        DataArray(10, 3) = ""
        DataArray(10, 4) = ""
        DataArray(10, 5) = ""
        DataArray(10, 6) = ""
        DataArray(10, 7) = ""
        DataArray(10, 8) = ""
        DataArray(10, 9) = ""
        DataArray(10, 10) = "0.6"
        DataArray(10, 11) = ""
        DataArray(10, 12) = ""
        DataArray(10, 13) = ""
        DataArray(10, 14) = ""
        DataArray(10, 15) = ""
        DataArray(10, 16) = ""
        DataArray(10, 17) = ""
        DataArray(10, 18) = ""
        DataArray(10, 19) = ""
        DataArray(10, 20) = ""
        DataArray(10, 21) = ""
        DataArray(10, 22) = ""
        DataArray(10, 23) = ""

        DataArray(11, 1) = "ВЗ"
        DataArray(11, 2) = "1.0"
        DataArray(11, 3) = "1.0"
        DataArray(11, 4) = "1.0"
        DataArray(11, 5) = "1.0"
        DataArray(11, 6) = "1.0"
        DataArray(11, 7) = ""
        DataArray(11, 8) = ""
        DataArray(11, 9) = ""
        DataArray(11, 10) = "1.0"
        DataArray(11, 11) = "1.0"
        DataArray(11, 12) = "1.0"
        DataArray(11, 13) = "1.0"
        DataArray(11, 14) = ""
        DataArray(11, 15) = ""
        DataArray(11, 16) = ""
        DataArray(11, 17) = ""
        DataArray(11, 18) = ""
        DataArray(11, 19) = ""
        DataArray(11, 20) = ""
        DataArray(11, 21) = ""
        DataArray(11, 22) = ""
        DataArray(11, 23) = ""

        DataArray(12, 1) = "ОТ2"
        DataArray(12, 2) = "1.0"
        DataArray(12, 3) = "1.0"
        DataArray(12, 4) = "1.0"
        DataArray(12, 5) = "1.0"
        DataArray(12, 6) = "1.0"
        DataArray(12, 7) = "1.0"
        DataArray(12, 8) = "1.0"
        DataArray(12, 9) = "1.0"
        DataArray(12, 10) = "1.0"
        DataArray(12, 11) = "1.0"
        DataArray(12, 12) = "1.0"
        DataArray(12, 13) = "1.0"
        DataArray(12, 14) = ""
        DataArray(12, 15) = ""
        DataArray(12, 16) = ""
        DataArray(12, 17) = ""
        DataArray(12, 18) = ""
        DataArray(12, 19) = ""
        DataArray(12, 20) = ""
        DataArray(12, 21) = ""
        DataArray(12, 22) = ""
        DataArray(12, 23) = ""

        DataArray(13, 1) = "НР"
        DataArray(13, 2) = ""
        DataArray(13, 3) = ""
        DataArray(13, 4) = ""
        DataArray(13, 5) = ""
        DataArray(13, 6) = ""
        DataArray(13, 7) = ""
        DataArray(13, 8) = ""
        DataArray(13, 9) = ""
        DataArray(13, 10) = ""
        DataArray(13, 11) = "1.0"
        DataArray(13, 12) = "1.0"
        DataArray(13, 13) = "1.0"
        DataArray(13, 14) = ""
        DataArray(13, 15) = ""
        DataArray(13, 16) = ""
        DataArray(13, 17) = ""
        DataArray(13, 18) = ""
        DataArray(13, 19) = ""
        DataArray(13, 20) = ""
        DataArray(13, 21) = ""
        DataArray(13, 22) = ""
        DataArray(13, 23) = ""

        ' The row labels skip the НК and НП pair that heads columns 14 and 15. From this row on, a
        ' row index and the same column index no longer carry the same label (row 14 is Х (без
        ' груза), column 14 is НК).
        DataArray(14, 1) = "Х (без груза)"
        DataArray(14, 2) = "0.8"
        DataArray(14, 3) = ""
        DataArray(14, 4) = ""
        DataArray(14, 5) = ""
        DataArray(14, 6) = ""
        DataArray(14, 7) = ""
        DataArray(14, 8) = ""
        DataArray(14, 9) = ""
        DataArray(14, 10) = ""
        DataArray(14, 11) = ""
        DataArray(14, 12) = ""
        DataArray(14, 13) = ""
        DataArray(14, 14) = ""
        DataArray(14, 15) = ""
        DataArray(14, 16) = ""
        DataArray(14, 17) = ""
        DataArray(14, 18) = ""
        DataArray(14, 19) = ""
        DataArray(14, 20) = ""
        DataArray(14, 21) = ""
        DataArray(14, 22) = ""
        DataArray(14, 23) = ""

        DataArray(15, 1) = "Х (с грузом)"
        DataArray(15, 2) = "0.5"
        DataArray(15, 3) = "0.5"
        DataArray(15, 4) = ""
        DataArray(15, 5) = ""
        DataArray(15, 6) = ""
        DataArray(15, 7) = ""
        DataArray(15, 8) = ""
        DataArray(15, 9) = ""
        DataArray(15, 10) = ""
        DataArray(15, 11) = ""
        DataArray(15, 12) = ""
        DataArray(15, 13) = ""
        DataArray(15, 14) = ""
        DataArray(15, 15) = ""
        DataArray(15, 16) = ""
        DataArray(15, 17) = ""
        DataArray(15, 18) = ""
        DataArray(15, 19) = ""
        DataArray(15, 20) = ""
        DataArray(15, 21) = ""
        DataArray(15, 22) = ""
        DataArray(15, 23) = ""

        DataArray(16, 1) = "ПТ (без груза)"
        DataArray(16, 2) = "0.8"
        DataArray(16, 3) = ""
        DataArray(16, 4) = ""
        DataArray(16, 5) = ""
        DataArray(16, 6) = ""
        DataArray(16, 7) = ""
        DataArray(16, 8) = ""
        DataArray(16, 9) = ""
        DataArray(16, 10) = ""
        DataArray(16, 11) = ""
        DataArray(16, 12) = ""
        DataArray(16, 13) = ""
        DataArray(16, 14) = "0.7"
        DataArray(16, 15) = "0.7"
        DataArray(16, 16) = ""
        DataArray(16, 17) = ""
        DataArray(16, 18) = ""
        DataArray(16, 19) = ""
        DataArray(16, 20) = ""
        DataArray(16, 21) = ""
        DataArray(16, 22) = ""
        DataArray(16, 23) = ""

        DataArray(17, 1) = "ПТ (с грузом)"
        DataArray(17, 2) = "0.5"
        DataArray(17, 3) = "0.2"
        DataArray(17, 4) = ""
        DataArray(17, 5) = ""
        DataArray(17, 6) = ""
        DataArray(17, 7) = ""
        DataArray(17, 8) = ""
        DataArray(17, 9) = ""
        DataArray(17, 10) = ""
        DataArray(17, 11) = ""
        DataArray(17, 12) = ""
        DataArray(17, 13) = ""
        DataArray(17, 14) = "0.5"
        DataArray(17, 15) = "0.5"
        DataArray(17, 16) = ""
        DataArray(17, 17) = ""
        DataArray(17, 18) = ""
        DataArray(17, 19) = ""
        DataArray(17, 20) = ""
        DataArray(17, 21) = ""
        DataArray(17, 22) = ""
        DataArray(17, 23) = ""

        ' НК and НП appear once each among the rows, here, but twice among the column headings.
        DataArray(18, 1) = "НК"
        DataArray(18, 2) = "0.8"
        DataArray(18, 3) = "0.7"
        DataArray(18, 4) = ""
        DataArray(18, 5) = ""
        DataArray(18, 6) = ""
        DataArray(18, 7) = ""
        DataArray(18, 8) = ""
        DataArray(18, 9) = ""
        DataArray(18, 10) = ""
        DataArray(18, 11) = ""
        DataArray(18, 12) = ""
        DataArray(18, 13) = ""
        DataArray(18, 14) = ""
        DataArray(18, 15) = ""
        DataArray(18, 16) = ""
        DataArray(18, 17) = ""
        DataArray(18, 18) = "0.5"
        DataArray(18, 19) = "0.3"
        DataArray(18, 20) = ""
        DataArray(18, 21) = ""
        DataArray(18, 22) = ""
        DataArray(18, 23) = ""

        DataArray(19, 1) = "НП"
        DataArray(19, 2) = "0.8"
        DataArray(19, 3) = "0.7"
        DataArray(19, 4) = ""
        DataArray(19, 5) = ""
        DataArray(19, 6) = ""
        DataArray(19, 7) = ""
        DataArray(19, 8) = ""
        DataArray(19, 9) = ""
        DataArray(19, 10) = ""
        DataArray(19, 11) = ""
        DataArray(19, 12) = ""
        DataArray(19, 13) = ""
        DataArray(19, 14) = ""
        DataArray(19, 15) = ""
        DataArray(19, 16) = ""
        DataArray(19, 17) = ""
        DataArray(19, 18) = "0.5"
        DataArray(19, 19) = "0.3"
        DataArray(19, 20) = ""
        DataArray(19, 21) = ""
        DataArray(19, 22) = ""
        DataArray(19, 23) = ""

        DataArray(20, 1) = "ВНК"
        DataArray(20, 2) = "0.5"
        DataArray(20, 3) = "0.2"
        DataArray(20, 4) = ""
        DataArray(20, 5) = ""
        DataArray(20, 6) = ""
        DataArray(20, 7) = ""
        DataArray(20, 8) = ""
        DataArray(20, 9) = ""
        DataArray(20, 10) = ""
        DataArray(20, 11) = ""
        DataArray(20, 12) = ""
        DataArray(20, 13) = ""
        DataArray(20, 14) = ""
        DataArray(20, 15) = ""
        DataArray(20, 16) = ""
        DataArray(20, 17) = ""
        DataArray(20, 18) = ""
        DataArray(20, 19) = ""
        DataArray(20, 20) = ""
        DataArray(20, 21) = ""
        DataArray(20, 22) = ""
        DataArray(20, 23) = ""

        DataArray(21, 1) = "ВНП"
        DataArray(21, 2) = "0.5"
        DataArray(21, 3) = "0.2"
        DataArray(21, 4) = ""
        DataArray(21, 5) = ""
        DataArray(21, 6) = ""
        DataArray(21, 7) = ""
        DataArray(21, 8) = ""
        DataArray(21, 9) = ""
        DataArray(21, 10) = ""
        DataArray(21, 11) = ""
        DataArray(21, 12) = ""
        DataArray(21, 13) = ""
        DataArray(21, 14) = ""
        DataArray(21, 15) = ""
        DataArray(21, 16) = ""
        DataArray(21, 17) = ""
        DataArray(21, 18) = ""
        DataArray(21, 19) = ""
        DataArray(21, 20) = ""
        DataArray(21, 21) = ""
        DataArray(21, 22) = ""
        DataArray(21, 23) = ""

        ' Adds one grid column for each heading in row 1. The first argument is the column name,
        ' built as "col" plus the source index, and the second is the heading text. Repeated
        ' heading texts do no harm because only the text repeats.
        For II = 2 To 23
            KT.Columns.Add("col" & II, DataArray(1, II))
        Next

        For II = 2 To 23
            KT.Columns(II - 1).Width = 60
        Next
        ' Column 0 is set wider than the 60 px coefficient columns so it can hold the row labels
        ' and the two-line legend below.
        KT.Columns(0).Width = 130
        ' The fill loop puts each row's label (element 1) into grid column 0. The heading that
        ' Columns.Add gave this column is therefore replaced by an axis legend, split over two
        ' lines by vbCrLf.
        KT.Columns(0).HeaderText = "Совмещаемый →" & vbCrLf & "Основной ↓"

        ' Adds 20 rows, one for each source row 2..21. The source row maps to grid row II - 2 and
        ' the source column to grid column JJ - 1, so source row 2 fills grid row 0, with its
        ' label in grid column 0.
        For II = 2 To 21
            KT.Rows.Add()
            For JJ = 1 To 23
                KT(JJ - 1, II - 2).Value = DataArray(II, JJ)
            Next
        Next

        ' The three controls are shown only after they are sized and the grid is filled.
        RichTextBox1.Visible = True
        KT.Visible = True
        Label1.Visible = True
    End Sub

    Private Sub KoeffSovm_Activity_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
    End Sub

    ''' <summary>
    ''' DoubleBuffered is a protected member of Control, so it cannot be set from outside the grid
    ''' directly. It is found by reflection with Instance Or NonPublic on the grid's runtime type,
    ''' which also reaches it on subclasses.
    ''' </summary>
    Public Sub EnableDoubleBuffered(ByVal dgv As DataGridView, ByVal setting As Boolean)
        Dim dgvType As Type = dgv.[GetType]()
        ' If no such property is found, GetProperty returns Nothing and the SetValue call below
        ' throws NullReferenceException. DataGridView inherits the property from Control, so a
        ' grid passed here has it.
        Dim pi As PropertyInfo = dgvType.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' The last argument is Nothing because DoubleBuffered is not an indexed property. The
        ' Boolean setting is boxed into the Object parameter.
        pi.SetValue(dgv, setting, Nothing)
    End Sub

    ''' <summary>
    ''' The Close called here raises Closing again; the form is hidden by then, so that call returns
    ''' at once.
    ''' </summary>
    Private Sub KoeffSovm_Activity_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' e.Cancel is never set, so every pass through this handler lets the close go ahead. This
        ' guard only stops the nested pass from calling Hide and Close again.
        If Me.Visible = False Then Exit Sub
        Me.Hide()
        Me.Close()
    End Sub

End Class
