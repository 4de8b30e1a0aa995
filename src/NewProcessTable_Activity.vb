''' <summary>
''' Edits a chart in a grid of nine columns: row number, two free-text columns, five motion columns
''' (left hand, right hand, legs, torso and eyes, as the export headers name them) and a per-row
''' total. Each change to the motion cells runs CALC, which strips old "[time] {coefficient}"
''' prefixes, reduces the smaller times of a row by coefficients that KoeffSovm looks up in Main.s,
''' and then rewrites the cells, the totals and the norm label. A motion cell is edited through
''' Elements_Layout: editKartaCell copies the cell into the shared Main.e* fields, and the Activated
''' or Resize handler writes the returned Main.eVrem back, after which CALC sets it to 0. Charts are
''' saved and loaded as tab-separated text, exported as spreadsheet XML, or replaced by built-in
''' samples. Label2 shown by the licence check in Activated marks test mode, in which Save, Open and
''' Clear are disabled and the row and file shortcuts return early.
''' </summary>
Public Class NewProcessTable_Activity
    ''' <summary>
    ''' Full path of the last file loaded by openDATAFile; saving does not set it, and the Closing
    ''' handler compares it with an empty string.
    ''' </summary>
    Dim FilePathAndName = ""
    ''' <summary>
    ''' Text of the last copied cell, kept as a string, so later edits to the source cell do not
    ''' change what is pasted.
    ''' </summary>
    Dim CopyText As String = ""
    ''' <summary>
    ''' Column the copied text came from; 0 means nothing has been copied yet, which is what the
    ''' paste-enabling checks test with CopyCol &gt; 0.
    ''' </summary>
    Dim CopyCol As Integer = 0

    ''' <summary>
    ''' Lays out the grid and the bottom panel to fill the MDI parent, starts a blank chart of nine
    ''' rows, and then applies the column widths that the Closing handler saved for the current
    ''' Windows user.
    ''' </summary>
    Private Sub NewProcessTable_Activity_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        ' Cleared first, so the Activated handler, which runs after Load, finds no pending value
        ' and writes nothing left over from another chart into this new grid.
        Main.eVrem = 0.0
        ' Turns on the grid's protected DoubleBuffered property through reflection, because
        ' DataGridView does not expose it publicly; multi-line rows then repaint without flicker.
        EnableDoubleBuffered(CLV, True)
        ' The grid spans the parent's client width less two 3D borders, one on each side.
        CLV.Width = StartForm.ClientSize.Width - SystemInformation.Border3DSize.Width * 2
        ' The panel sits at the bottom of the working area of the screen that holds the form,
        ' raised by the caption and border heights; the grid then stretches down to one pixel
        ' above it.
        Niz_Panel.Top = Screen.FromRectangle(Me.Bounds).WorkingArea.Size.Height - Niz_Panel.Height - SystemInformation.Border3DSize.Height - SystemInformation.CaptionHeight
        Niz_Panel.Width = CLV.Width
        CLV.Height = (Niz_Panel.Top - CLV.Top) - 1
        ' The buttons are laid right to left in steps of Img_Save's width plus 10 px, so all five
        ' assume that width. Example: a panel 800 px wide and a button 32 px wide give lefts of
        ' 758, 716, 674, 632 and 590.
        Img_Save.Left = (Niz_Panel.Width) - (Img_Save.Width + 10) * 1
        Img_Open.Left = (Niz_Panel.Width) - (Img_Save.Width + 10) * 2
        Img_ClearTable.Left = (Niz_Panel.Width) - (Img_Save.Width + 10) * 3
        Img_XLSFile.Left = (Niz_Panel.Width) - (Img_Save.Width + 10) * 4
        Img_Primer.Left = (Niz_Panel.Width) - (Img_Save.Width + 10) * 5
        ' The file-name label fills the space between the norm label and the sample button and
        ' keeps a 10 px gap before the button.
        Lbl_FileName.Left = Lbl_Norma.Left + Lbl_Norma.Width
        Lbl_FileName.Width = Img_Primer.Left - Lbl_FileName.Left - 10
        '
        CLV.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        ' CellValueChanged measures text with each cell's inherited font, so row heights follow
        ' the regular font set here.
        CLV.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        '
        CLV.Rows.Clear()
        ' Nine empty rows form a blank chart; Img_ClearTable_Click builds the same start.
        For i = 1 To 9
            CLV.Rows.Add()
        Next
        ' CALC on empty rows empties the total column and sets the norm label to zero, and Renum
        ' then numbers the rows from 1.
        CALC()
        Renum()
        '
        Me.Cursor = Cursors.Default
        Niz_Panel.Visible = True
        '
        Dim StandartSystemColumsWidth As String = ""
        Dim SCount As Integer = 0
        '
        Dim Razdel As String = ""
        Dim SCW As Integer = 0
        '
        If System.IO.File.Exists("c:\programdata\БСМ-1\" + System.Environment.UserName + ".ini") Then
            ' Any read or parse error is swallowed, and the grid keeps the widths it already has.
            Try
                StandartSystemColumsWidth = System.IO.File.ReadAllText("c:\programdata\БСМ-1\" + System.Environment.UserName + ".ini")
                For iLen As Integer = 1 To Len(StandartSystemColumsWidth)
                    If Mid(StandartSystemColumsWidth, iLen, 1) = ";" Then SCount += 1
                Next
                ' The text is applied only when it holds exactly nine semicolons, one per column,
                ' so a file of any other shape is ignored as a whole.
                If SCount = 9 Then
                    ' Characters are gathered until a ";" closes a value, and "#" is skipped.
                    ' Example: "40;200;..." sets column 0 to 40 and column 1 to 200. A value whose
                    ' Val is not above zero is not applied, and SCW does not move on to the next
                    ' column.
                    For iLen As Integer = 1 To Len(StandartSystemColumsWidth)
                        '
                        If Mid(StandartSystemColumsWidth, iLen, 1) = ";" Then
                            If Val(Razdel) > 0 Then
                                CLV.Columns(SCW).Width = Val(Razdel)
                                SCW += 1
                                Razdel = ""
                            End If
                            Continue For
                        End If
                        If Mid(StandartSystemColumsWidth, iLen, 1) = "#" Then Continue For
                        Razdel += Mid(StandartSystemColumsWidth, iLen, 1)
                    Next
                End If

            Catch ex As Exception
            End Try
            '
        End If

    End Sub

    ''' <summary>
    ''' Does the same write-back as the Activated handler when Main.eVrem is positive, so a value
    ''' returned from Elements_Layout reaches the grid even when a resize comes first. CALC at the
    ''' end sets Main.eVrem to 0, so whichever of the two handlers runs later writes nothing.
    ''' </summary>
    Private Sub NewProcessTable_Activity_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Main.eVrem > 0 Then
            ' The three-line layout (time, code with its parameters, name) is what CALC reads with
            ' Val and what KoeffSovm splits at the first line break and the first "(".
            CLV(Main.eCol, Main.eRow).Value = Format(Main.eVrem, "0.###").Replace(",", ".") + vbCrLf + Main.eCod + vbCrLf + Main.eNAM
            Renum()
            CALC()
        End If
    End Sub

    ''' <summary>
    ''' Reaches the protected DoubleBuffered property of the grid's runtime type with Instance and
    ''' NonPublic binding flags and sets it to the given value.
    ''' </summary>
    Sub EnableDoubleBuffered(ByVal dgv As DataGridView, ByVal setting As Boolean)
        Dim dgvType As Type = dgv.[GetType]()
        Dim pi As Reflection.PropertyInfo = dgvType.GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        pi.SetValue(dgv, setting, Nothing)
    End Sub

    ''' <summary>
    ''' Right-clicking a data cell makes it current and shows the cell menu at the pointer. Every
    ''' item is enabled first, and then the items that do not fit the clicked column are disabled.
    ''' </summary>
    Private Sub CLV_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles CLV.CellMouseClick
        ' Header clicks have a RowIndex of -1 and are ignored.
        If e.RowIndex >= 0 Then
            If e.Button = MouseButtons.Right Then
                For i = 0 To ContextMenuStrip1.Items.Count - 1
                    ContextMenuStrip1.Items(i).Enabled = True
                Next
                ' Renum fills column 0 and CALC fills column 8, so editing, clearing, copying and
                ' pasting are disabled there.
                If e.ColumnIndex = 0 Or e.ColumnIndex = 8 Then
                    ContextMenuStrip1.Items("Menu_Edit").Enabled = False
                    ContextMenuStrip1.Items("Menu_ClearCell").Enabled = False
                    ContextMenuStrip1.Items("Menu_CopyCell").Enabled = False
                    ContextMenuStrip1.Items("Menu_PasteCell").Enabled = False
                End If
                ' Columns 1 and 2 keep Edit, which ItemClicked turns into inline editing, but lose
                ' the clear, copy and paste items.
                If e.ColumnIndex = 1 Or e.ColumnIndex = 2 Then
                    ContextMenuStrip1.Items("Menu_ClearCell").Enabled = False
                    ContextMenuStrip1.Items("Menu_CopyCell").Enabled = False
                    ContextMenuStrip1.Items("Menu_PasteCell").Enabled = False
                End If
                ' The cell becomes current before the menu opens, because every menu action works
                ' on CLV.CurrentCell.
                CLV.CurrentCell = CLV(e.ColumnIndex, e.RowIndex)
                CLV.CurrentCell.Selected = True
                ' Showing the menu raises its Opening event, which sets Menu_PasteCell again from
                ' CopyCol and so overrides the paste state set above.
                ContextMenuStrip1.Show(Cursor.Position)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a cell outside columns 1 and 2 opens the same menu. Those two columns return
    ''' at once and are left to the grid's own handling.
    ''' </summary>
    Private Sub CLV_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles CLV.CellMouseDoubleClick
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = 1 Or e.ColumnIndex = 2 Then
                Exit Sub
            End If
            For i = 0 To ContextMenuStrip1.Items.Count - 1
                ContextMenuStrip1.Items(i).Enabled = True
            Next
            ' Label2 visible marks test mode, which the Activated handler sets; this menu then
            ' offers no row insertion or deletion.
            If Label2.Visible = True Then
                ContextMenuStrip1.Items("Menu_AddSverhu").Enabled = False
            End If
            If Label2.Visible = True Then
                ContextMenuStrip1.Items("Menu_DeleteStroku").Enabled = False
            End If
            If Label2.Visible = True Then
                ContextMenuStrip1.Items("Menu_AddSnizu").Enabled = False
            End If
            ' Columns 0 and 8 follow the same rules as in the right-click handler.
            If e.ColumnIndex = 0 Or e.ColumnIndex = 8 Then

                ContextMenuStrip1.Items("Menu_Edit").Enabled = False
                ContextMenuStrip1.Items("Menu_ClearCell").Enabled = False
                ContextMenuStrip1.Items("Menu_CopyCell").Enabled = False
                ContextMenuStrip1.Items("Menu_PasteCell").Enabled = False
            End If
            ' Paste depends only on whether something has been copied; the Opening handler repeats
            ' this check when the menu shows.
            If CopyCol > 0 Then
                ContextMenuStrip1.Items("Menu_PasteCell").Enabled = True
            Else
                ContextMenuStrip1.Items("Menu_PasteCell").Enabled = False
            End If
            CLV.CurrentCell = CLV(e.ColumnIndex, e.RowIndex)      ' выделить ячейку по которой произошел клик. 
            CLV.CurrentCell.Selected = True
            ContextMenuStrip1.Show(Cursor.Position)
        End If
    End Sub

    ''' <summary>
    ''' Fills the grid with sample 1. Each entry is one row: cells 0 to 7 joined by tabs, with
    ''' "lsvCrLf" or "galnevanCrLf" wherever the cell has a line break. Index 0 of the array is not used.
    ''' </summary>
    Private Sub PrimerGenerate()
        Dim PrimerData(10) As String
        PrimerData(1) = "1" + vbTab +
                        "Переместить детали на рабочее место" + vbTab +
                        "Протянуть руки" + vbTab +
                        "[2.479] {0.8} 12.384lsvCrLfПР (S499) (ОС1;К2;Т4)galnevanCrLfПротянуть руку (ПР)" + vbTab +
                        "[2.479] {0.8} 12.397lsvCrLfПР (S500) (ОС1;К2;Т4)galnevanCrLfПротянуть руку (ПР)" + vbTab +
                        "" + vbTab +
                        "22.454lsvCrLfПТ (P1;fi90) (ОС1;Т4)galnevanCrLfПовернуть туловище (ПТ)" + vbTab
        PrimerData(2) = "2" + vbTab +
                        "" + vbTab +
                        "Взять вал" + vbTab +
                        "9.147lsvCrLfВ (P3;l330) (ОС2;К2;У1;Т4)galnevanCrLfВзять предмет (В)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab
        PrimerData(3) = "3" + vbTab +
                        "" + vbTab +
                        "Взять шестерню" + vbTab +
                        "" + vbTab +
                        "7.276lsvCrLfВ (P2;l170) (ОС2;К2;У1;Т4)galnevanCrLfВзять предмет (В)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(4) = "4" + vbTab +
                        "" + vbTab +
                        "Переместить детали" + vbTab +
                        "29.379lsvCrLfП (S700;P3;l330) (ОС1;К2;Т4)galnevanCrLfПереместить в пространстве (Р >= 1 кг) (П)" + vbTab +
                        "[10.029] {0.6} 25.073lsvCrLfП (S700;P2;l170) (ОС1;К2;Т4)galnevanCrLfПереместить в пространстве (Р >= 1 кг) (П)" + vbTab +
                        "" + vbTab +
                        "24.336lsvCrLfПТ (P5;fi90) (ОС1;Т4)galnevanCrLfПовернуть туловище (ПТ)" + vbTab
        PrimerData(5) = "5" + vbTab +
                        "Подсобрать узел" + vbTab +
                        "Уложить шестерню" + vbTab +
                        "" + vbTab +
                        "3.461lsvCrLfУП (P2;l170) (ОС1;ОР1;У1;Т4)galnevanCrLfУстановить на плоскость (УП)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(6) = "6" + vbTab +
                        "" + vbTab +
                        "Вставить вал в шестерню" + vbTab +
                        "44.021lsvCrLfУО (P3;L300) (ОС1;ОР3;У1;П2;Т4)galnevanCrLfУстановить на вал или отверстие (УО)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(7) = "7" + vbTab +
                        "Передать на следующую операцию" + vbTab +
                        "Передвинуть по верстаку" + vbTab +
                        "[8.884] {0.6} 22.211lsvCrLfПП (S500;P5;l330) (ОС1;Т4)galnevanCrLfПереместить по поверхности (ПП)" + vbTab +
                        "22.211lsvCrLfПП (S500;P5;l330) (ОС1;Т4)galnevanCrLfПереместить по поверхности (ПП)" + vbTab +
                        "" + vbTab +
                        "13.501lsvCrLfПТ (P5;fi45) (ОС1;Т4)galnevanCrLfПовернуть туловище (ПТ)" + vbTab
        PrimerData(8) = "8" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "[0] {1} 1.68lsvCrLfОТ2 () (Т4)galnevanCrLfОтпустить разжать пальцы (ОТ2)" + vbTab +
                        "1.68lsvCrLfОТ2 () (Т4)galnevanCrLfОтпустить разжать пальцы (ОТ2)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""

        ' The grid is rebuilt from scratch; Primer01_Click runs CALC and Renum afterwards.
        CLV.Rows.Clear()
        For c1 = 1 To 8
            Dim ColCount As Integer = 0     'текущий номер столбца ячейки
            Dim SimvPhrase As String = ""   'текущий символ фразы - временно
            CLV.Rows.Add()
            For iLen As Integer = 1 To Len(PrimerData(c1))
                If Mid(PrimerData(c1), iLen, 1) = vbTab Then
                    CLV.Item(ColCount, c1 - 1).Value = SimvPhrase.Replace("galnevanCrLf", vbCrLf).Replace("lsvCrLf", vbCrLf)
                    SimvPhrase = ""
                    ColCount += 1
                Else
                    SimvPhrase += Mid(PrimerData(c1), iLen, 1)
                End If
                ' Writing the partial phrase after every character is what fills the last field,
                ' which has no tab after it. A trailing tab leaves the next column holding an
                ' empty string. No entry here holds more than seven tabs, so ColCount stays within
                ' columns 0 to 7.
                CLV.Item(ColCount, c1 - 1).Value = SimvPhrase.Replace("galnevanCrLf", vbCrLf).Replace("lsvCrLf", vbCrLf)
            Next
        Next

    End Sub

    ''' <summary>
    ''' Dispatches the cell-menu commands by item name. Each command works on CLV.CurrentCell, which
    ''' the click handlers set before showing the menu.
    ''' </summary>
    Private Sub ContextMenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        Select Case e.ClickedItem.Name
            Case "Menu_AddSverhu"                       'Добавить строку выше
                ContextMenuStrip1.Hide()
                ' Inserting one empty row at the current index pushes the current row down. Renum
                ' renumbers column 0, and CALC is not needed because the new row carries no time.
                CLV.Rows.Insert(CLV.CurrentCell.RowIndex, 1)
                Renum()
            Case "Menu_Edit"                            'Редактировать ячейку
                ContextMenuStrip1.Hide()
                ' Columns 1 and 2 hold free text and are edited in place; every other column goes
                ' through editKartaCell and Elements_Layout.
                If CLV.CurrentCell.ColumnIndex = 1 Or CLV.CurrentCell.ColumnIndex = 2 Then
                    CLV.BeginEdit(False)
                Else
                    editKartaCell()
                End If
            Case "Menu_AddSnizu"                        'Добавить строку ниже
                ContextMenuStrip1.Hide()
                ' On the last row a plain Add appends the new row; otherwise it goes in directly
                ' below the current one.
                If CLV.CurrentCell.RowIndex = (CLV.Rows.Count - 1) Then
                    CLV.Rows.Add()
                    Renum()
                Else
                    CLV.Rows.Insert(CLV.CurrentCell.RowIndex + 1, 1)
                    Renum()
                End If
            Case "Menu_DeleteStroku"                    'Удалить текущую строку
                ContextMenuStrip1.Hide()
                ' The user sees rows numbered from 1, so the message shows the index plus 1.
                If MsgBox("Вы собираетесь удалить текущую строку (№" & CLV.CurrentCell.RowIndex + 1 & "). " +
                          "Отмена этого действия не предусмотрена в текущей версии приложения." & vbCrLf +
                          "Удалить текущую строку?",
                          vbYesNo, "Выжное решение") = vbYes Then
                    Try
                        ' Removing a row drops its times, so both the numbering and the totals are
                        ' rebuilt. Any exception is shown in a message box instead of leaving the
                        ' handler.
                        CLV.Rows.Remove(CLV.Rows(CLV.CurrentCell.RowIndex))
                        Renum()
                        CALC()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message,
                                "Ошибка",
                                MessageBoxButtons.OK)
                    End Try
                End If
            Case "Menu_ClearCell"                       'Очистить ячейку
                ContextMenuStrip1.Hide()
                If MsgBox("Вы собираетесь очистить текущую ячейку. " +
                   "Отмена этого действия не предусмотрена в текущей версии приложения." & vbCrLf +
                   "Очистить текущую ячейку?",
                   vbYesNo, "Выжное решение") = vbYes Then
                    ' CALC treats Nothing as an empty cell, so the row total and the norm update
                    ' at once.
                    CLV.CurrentCell.Value = Nothing
                    CALC()
                End If
            Case "Menu_CopyCell"                        'Копировать ячейку
                ContextMenuStrip1.Hide()
                ' Only the column and the text are kept. Concatenating with "" turns an empty cell
                ' into an empty string.
                CopyCol = CLV.CurrentCell.ColumnIndex
                CopyText = CLV.CurrentCell.Value & ""
            Case "Menu_PasteCell"                       'Вставить ячейку из буфера
                ContextMenuStrip1.Hide()
                ' The paste rules depend on the column. The two hand columns, 3 and 4, accept each
                ' other's text; every other column accepts only text copied from itself; column 8
                ' ignores paste. A non-empty target must be confirmed before it is overwritten,
                ' and CALC runs after each write so that prefixes and totals match the new text.
                Select Case CLV.CurrentCell.ColumnIndex
                    Case 3 To 4
                        If CopyCol = 3 Or CopyCol = 4 Then
                            ' Concatenating with "" makes a Nothing value compare as empty, so an
                            ' untouched cell takes the text without a question.
                            If (CLV.CurrentCell.Value & "") = "" Then
                                CLV.CurrentCell.Value = CopyText
                                CALC()
                            Else
                                If MsgBox("Текущая ячейка не пустая, отмена вставки в данной версии приложения не предусмотрена. Заменить данные в ячейке таблицы?",
                                   vbYesNo, "Важно") = vbYes Then
                                    CLV.CurrentCell.Value = CopyText
                                    CALC()
                                End If
                                Exit Select
                            End If
                        Else
                            ' The error names the body part of the source column, taken from
                            ' CopyCol; for a CopyCol outside 3 to 7 the word stays empty.
                            Dim iColumn As String = ""
                            Select Case CopyCol
                                Case 3 To 4
                                    iColumn = "рук!"
                                Case 5
                                    iColumn = "ног!"
                                Case 6
                                    iColumn = "туловища!"
                                Case 7
                                    iColumn = "глаз!"
                            End Select
                            MsgBox("Сюда нельзя вставить данные для " + iColumn, , "Ошибка")
                        End If
                    ' Column 8 holds the totals that CALC writes and takes no paste.
                    Case 8
                    Case Else
                        ' Columns 5 to 7, and any other column that reaches here, take only text
                        ' copied from the same column.
                        If CopyCol = CLV.CurrentCell.ColumnIndex Then
                            If (CLV.CurrentCell.Value & "") = "" Then
                                CLV.CurrentCell.Value = CopyText
                                CALC()
                            Else
                                If MsgBox("Текущая ячейка не пустая, отмена вставки в данной версии приложения не предусмотрена. Заменить данные в ячейке таблицы?",
                                   vbYesNo, "Важно") = vbYes Then
                                    CLV.CurrentCell.Value = CopyText
                                    CALC()
                                End If
                            End If
                        Else
                            Dim iColumn As String = ""
                            Select Case CopyCol
                                Case 3 To 4
                                    iColumn = "рук!"
                                Case 5
                                    iColumn = "ног!"
                                Case 6
                                    iColumn = "туловища!"
                                Case 7
                                    iColumn = "глаз!"
                            End Select
                            MsgBox("Сюда нельзя вставить данные для " + iColumn, , "Ошибка")
                        End If
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Writes 1-based row numbers into column 0 of every row, so the numbers follow inserts,
    ''' deletes, samples and loads whatever numbers a file held.
    ''' </summary>
    Private Sub Renum()
        For i = 0 To CLV.Rows.Count - 1
            CLV.Item(0, i).Value = Format(i + 1, "0")
        Next
    End Sub

    ''' <summary>
    ''' Under Mono, AutoSizeRowsMode leaves every row one line high, and the padded cells then show
    ''' no text, so the row is given the height of its tallest cell text here. Mono draws no line
    ''' that does not fit whole: with the padding it needs 4 px beyond the measured lines.
    ''' </summary>
    Private Sub CLV_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles CLV.CellValueChanged
        If e.RowIndex < 0 Then Exit Sub
        ' The template height is the floor, so a row never shrinks below the height of an empty
        ' row.
        Dim h As Integer = CLV.RowTemplate.Height
        For Each c As DataGridViewCell In CLV.Rows(e.RowIndex).Cells
            ' InheritedStyle gives the font and padding the cell actually uses, including column
            ' and grid defaults.
            Dim st As DataGridViewCellStyle = c.InheritedStyle
            ' Each cell starts from its vertical padding plus the 4 px margin and then adds one
            ' measured height per text line.
            Dim t As Integer = st.Padding.Vertical + 4
            ' Concatenating with "" turns a Nothing value into one empty line, which still adds a
            ' line height.
            For Each line As String In (c.Value & "").Split(vbLf)
                ' Limiting the width, together with WordBreak, makes a line longer than the column
                ' count as several wrapped lines. Example: 2 px padding at top and bottom and two
                ' lines of 15 px give 4 + 4 + 30 = 38 px.
                t += TextRenderer.MeasureText(line, st.Font, New Size(c.OwningColumn.Width - st.Padding.Horizontal, 0), TextFormatFlags.WordBreak).Height
            Next
            ' The tallest cell sets the row height.
            h = Math.Max(h, t)
        Next
        ' Changing a row height does not raise CellValueChanged, so setting it here does not
        ' re-enter this handler.
        CLV.Rows(e.RowIndex).Height = h
    End Sub

    ''' <summary>
    ''' Copies the current cell's parameters into the shared Main.e* fields and opens
    ''' Elements_Layout. Nothing is written back here. When Main.eVrem is above zero on the next
    ''' activation, the Activated handler writes it into the cell recorded here in Main.eCol and
    ''' Main.eRow.
    ''' </summary>
    Sub editKartaCell()
        Dim sValue As String      'текст нуждающийся в разборе @ для быстрого разбора по составляющим

        ' Every shared field is reset first, so a parameter missing from this cell reads as 0
        ' rather than as a value left from an earlier edit.
        Main.eRow = 0
        Main.eCol = 0
        Main.eS = 0
        Main.eP = 0
        Main.eLmal = 0
        Main.eFi = 0
        Main.eLbol = 0
        Main.eD = 0
        Main.eF = 0
        Main.eOstor = 0
        Main.eContr = 0
        Main.eOrient = 0
        Main.eUdob = 0
        Main.ePlotn = 0
        Main.eStesn = 0
        Main.eSer = 0
        Main.eNAM = ""
        Main.eVrem = 0
        Main.eGruppa = 0

        ' Main.eRow and Main.eCol mark the target of the write-back. The Activated handler also
        ' shows its licence prompts only while Main.eCol is 0, which stays false after an edit
        ' outside column 0 until the Closing handler resets it.
        Main.eRow = CLV.CurrentCell.RowIndex
        Main.eCol = CLV.CurrentCell.ColumnIndex
        '
        sValue = Trim(CLV.CurrentCell.Value)
        Dim SimvolRazdela As String = ""    'текущий символ по которому идёт разбор
        If sValue <> "" Then
            ' Drops the last character, which in a cell written back by the Activated handler is
            ' the ")" that closes the name; the replacement below therefore does not turn it into
            ' ";)", and it is added back afterwards. Example: a second line "В (P3;l330)
            ' (ОС2;К2;У1;Т4)" becomes "В (P3;l330;) (ОС2;К2;У1;Т4;)", so every value in a group
            ' ends at a ";".
            sValue = Mid(sValue, 1, Len(sValue) - 1)        'на тот случай если есть клавиша после нормы
            sValue = sValue.Replace(")", ";)")                  ' Для сделать код универсальным
            sValue += ")"
            ' Each numeric parameter is the text between its letter and the next ";". Example:
            ' "(P3;l330;)" gives Main.eP = 3 and Main.eLmal = 330. The searches are
            ' case-sensitive, so "l" and "L" are separate parameters, and each search takes the
            ' first occurrence of its letter anywhere in the text.
            If sValue.IndexOf("S") >= 0 Then
                SimvolRazdela = "S"
                Main.eS = Val(sValue.Substring(sValue.IndexOf(SimvolRazdela) + 1, sValue.IndexOf(";", sValue.IndexOf(SimvolRazdela)) - (sValue.IndexOf(SimvolRazdela) + 1)))
            End If
            If sValue.IndexOf("P") >= 0 Then
                SimvolRazdela = "P"
                Main.eP = Val(sValue.Substring(sValue.IndexOf(SimvolRazdela) + 1, sValue.IndexOf(";", sValue.IndexOf(SimvolRazdela)) - (sValue.IndexOf(SimvolRazdela) + 1)))
            End If
            If sValue.IndexOf("l") >= 0 Then
                SimvolRazdela = "l"
                Main.eLmal = Val(sValue.Substring(sValue.IndexOf(SimvolRazdela) + 1, sValue.IndexOf(";", sValue.IndexOf(SimvolRazdela)) - (sValue.IndexOf(SimvolRazdela) + 1)))
            End If
            ' "fi" has two letters, so its value starts two characters after the match: "fi90;"
            ' gives 90.
            If sValue.IndexOf("fi") >= 0 Then
                SimvolRazdela = "fi"
                Main.eFi = Val(sValue.Substring(sValue.IndexOf(SimvolRazdela) + 2, sValue.IndexOf(";", sValue.IndexOf(SimvolRazdela)) - (sValue.IndexOf(SimvolRazdela) + 2)))
            End If
            If sValue.IndexOf("L") >= 0 Then
                SimvolRazdela = "L"
                Main.eLbol = Val(sValue.Substring(sValue.IndexOf(SimvolRazdela) + 1, sValue.IndexOf(";", sValue.IndexOf(SimvolRazdela)) - (sValue.IndexOf(SimvolRazdela) + 1)))
            End If
            If sValue.IndexOf("D") >= 0 Then
                SimvolRazdela = "D"
                Main.eD = Val(sValue.Substring(sValue.IndexOf(SimvolRazdela) + 1, sValue.IndexOf(";", sValue.IndexOf(SimvolRazdela)) - (sValue.IndexOf(SimvolRazdela) + 1)))
            End If
            If sValue.IndexOf("F") >= 0 Then
                SimvolRazdela = "F"
                Main.eF = Val(sValue.Substring(sValue.IndexOf(SimvolRazdela) + 1, sValue.IndexOf(";", sValue.IndexOf(SimvolRazdela)) - (sValue.IndexOf(SimvolRazdela) + 1)))
            End If
            '
            If sValue.IndexOf("ОС1") >= 0 Then
                Main.eOstor = 0
            End If
            If sValue.IndexOf("ОС2") >= 0 Then
                Main.eOstor = 1
            End If
            '
            If sValue.IndexOf("К1") >= 0 Then
                Main.eContr = 0
            End If
            If sValue.IndexOf("К2") >= 0 Then
                Main.eContr = 1
            End If
            If sValue.IndexOf("К3") >= 0 Then
                Main.eContr = 2
            End If
            '
            If sValue.IndexOf("ОР1") >= 0 Then
                Main.eOrient = 0
            End If
            If sValue.IndexOf("ОР2") >= 0 Then
                Main.eOrient = 1
            End If
            If sValue.IndexOf("ОР3") >= 0 Then
                Main.eOrient = 2
            End If
            '
            If sValue.IndexOf("У1") >= 0 Then
                Main.eUdob = 0
            End If
            If sValue.IndexOf("У2") >= 0 Then
                Main.eUdob = 1
            End If
            If sValue.IndexOf("У3") >= 0 Then
                Main.eUdob = 2
            End If
            '
            If sValue.IndexOf("П1") >= 0 Then
                Main.ePlotn = 0
            End If
            If sValue.IndexOf("П2") >= 0 Then
                Main.ePlotn = 1
            End If
            If sValue.IndexOf("П3") >= 0 Then
                Main.ePlotn = 2
            End If
            '
            If sValue.IndexOf("СТ1") >= 0 Then
                Main.eStesn = 0
            End If
            If sValue.IndexOf("СТ2") >= 0 Then
                Main.eStesn = 1
            End If
            If sValue.IndexOf("СТ3") >= 0 Then
                Main.eStesn = 2
            End If
            '
            If sValue.IndexOf("Т1;)") >= 0 Then
                Main.eSer = 0
            End If
            If sValue.IndexOf("Т2;)") >= 0 Then
                Main.eSer = 1
            End If
            If sValue.IndexOf("Т3;)") >= 0 Then
                Main.eSer = 2
            End If
            If sValue.IndexOf("Т4;)") >= 0 Then
                Main.eSer = 3
            End If
            '
            Main.eNAM = sValue.Substring(sValue.LastIndexOf(vbCrLf)).Trim
            ' Undoes the ";)" insertion inside the name, so "Переместить в пространстве (Р >= 1
            ' кг;) (П)" reads again as it does on screen.
            Main.eNAM = Main.eNAM.Replace(";)", ")")
            '
        End If
        '
        Select Case CLV.CurrentCell.ColumnIndex
            Case 3 To 4         'Левая и правая руки вместе
                Main.eGruppa = 1
            Case 5                'Ноги
                Main.eGruppa = 3
            Case 6                'Туловище
                Main.eGruppa = 2
            Case 7          'Глаза
                Main.eGruppa = 4
        End Select
        ' The default instance of Elements_Layout is shown as a non-modal MDI child, so this
        ' method returns at once and the value comes back later through Main.eVrem.
        Elements_Layout.MdiParent = StartForm
        Elements_Layout.Show()
    End Sub

    Private Sub NewProcessTable_Activity_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus

    End Sub

    ''' <summary>
    ''' Asks for confirmation only when this form is the active MDI child. On Yes, it clears the
    ''' shared Main.e* fields, so the next chart does not start with this edit state, and it saves
    ''' the nine column widths. On No, the close is cancelled. The Close called on Yes finds the form
    ''' hidden and returns at once.
    ''' </summary>
    Private Sub NewProcessTable_Activity_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Me.Visible = False Then Exit Sub
        ' While another child is active, none of this runs, and the close goes ahead with no
        ' prompt, no reset and no width save.
        If StartForm.ActiveMdiChild.Name = Me.Name Then
            If MsgBox("Закрыть текущую Карту трудового процесса?", vbYesNo) = vbYes Then
                Main.eRow = 0
                Main.eCol = 0
                Main.eS = 0
                Main.eP = 0
                Main.eLmal = 0
                Main.eFi = 0
                Main.eLbol = 0
                Main.eD = 0
                Main.eF = 0
                Main.eOstor = 0
                Main.eContr = 0
                Main.eOrient = 0
                Main.eUdob = 0
                Main.ePlotn = 0
                Main.eStesn = 0
                Main.eSer = 0
                Main.eNAM = ""
                Main.eVrem = 0
                '
                Dim StandartSystemColumsWidth As String = "c:\programdata\БСМ-1\" + System.Environment.UserName + ".ini"
                Dim iRazdel As String = ""
                ' Writes nine widths, columns 0 to 8, each followed by ";", and then "#". The Load
                ' handler checks for exactly this shape by counting nine ";". Example:
                ' "40;200;200;150;150;150;150;150;90;#".
                For I As Integer = 0 To 8
                    iRazdel += CLV.Columns(I).Width.ToString & ";"
                Next
                If FilePathAndName <> "" Then
                    iRazdel += "#"
                Else
                    iRazdel += "#"
                End If
                ' Overwrites the per-user file in the folder that the Load handler reads from.
                System.IO.File.WriteAllText(StandartSystemColumsWidth, iRazdel)

                Me.Hide()
                Me.Close()
            Else
                ' Cancelling keeps the form open with its data as it was.
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escapes the three characters that break XML element text. "&amp;" goes first, so the "&amp;"
    ''' of the "&amp;lt;" and "&amp;gt;" produced afterwards is not escaped a second time. Quotes
    ''' are left unchanged.
    ''' </summary>
    Private Function EscapeXml(s As String) As String
        Return s.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;")
    End Function

    ''' <summary>
    ''' Builds the whole workbook as one string and then asks where to save it. The format is the
    ''' XML spreadsheet named by the mso-application instruction: document settings, seven styles,
    ''' and one worksheet with a title row, a header row, one row for each grid row and the norm
    ''' label as the last row.
    ''' </summary>
    Private Sub Img_XLSFile_Click(sender As Object, e As EventArgs) Handles Img_XLSFile.Click
        Dim sXML As String = ""

        'Шапка таблицы создания файла XML
        sXML = ("<?xml version=""1.0""?>" & vbCrLf)
        sXML += ("<?mso-application progid=""Excel.Sheet""?>" & vbCrLf)
        sXML += ("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet""" & vbCrLf)
        sXML += (" xmlns:o=""urn:schemas-microsoft-com:office:office""" & vbCrLf)
        sXML += (" xmlns:x=""urn:schemas-microsoft-com:office:excel""" & vbCrLf)
        sXML += (" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet""" & vbCrLf)
        sXML += (" xmlns:html=""http://www.w3.org/TR/REC-html40"">" & vbCrLf)
        sXML += (" <DocumentProperties xmlns=""urn:schemas-microsoft-com:office:office"">" & vbCrLf)
        sXML += ("  <Author>User</Author>" & vbCrLf)
        sXML += ("  <LastAuthor>User</LastAuthor>" & vbCrLf)
        sXML += ("  <Created>2023-09-09T18:39:38Z</Created>" & vbCrLf)
        sXML += ("  <Version>14.00</Version>" & vbCrLf)
        sXML += (" </DocumentProperties>" & vbCrLf)
        sXML += (" <OfficeDocumentSettings xmlns=""urn:schemas-microsoft-com:office:office"">" & vbCrLf)
        sXML += ("  <AllowPNG/>" & vbCrLf)
        sXML += (" </OfficeDocumentSettings>" & vbCrLf)
        sXML += (" <ExcelWorkbook xmlns=""urn:schemas-microsoft-com:office:excel"">" & vbCrLf)
        sXML += ("  <WindowHeight>9150</WindowHeight>" & vbCrLf)
        sXML += ("  <WindowWidth>14940</WindowWidth>" & vbCrLf)
        sXML += ("  <WindowTopX>360</WindowTopX>" & vbCrLf)
        sXML += ("  <WindowTopY>270</WindowTopY>" & vbCrLf)
        sXML += ("  <ProtectStructure>False</ProtectStructure>" & vbCrLf)
        sXML += ("  <ProtectWindows>False</ProtectWindows>" & vbCrLf)
        sXML += (" </ExcelWorkbook>" & vbCrLf)
        sXML += (" <Styles>" & vbCrLf)
        sXML += ("  <Style ss:ID=""Default"" ss:Name=""Normal"">" & vbCrLf)
        sXML += ("  </Style>" & vbCrLf)
        ' s15: plain Arial, used for the table and its columns.
        sXML += ("  <Style ss:ID=""s15"">" & vbCrLf)
        sXML += ("   <Alignment ss:Vertical=""Bottom""/>" & vbCrLf)
        sXML += ("   <Borders/>" & vbCrLf)
        sXML += ("   <Font ss:FontName=""Arial""/>" & vbCrLf)
        sXML += ("   <Interior/>" & vbCrLf)
        sXML += ("   <NumberFormat/>" & vbCrLf)
        sXML += ("  </Style>" & vbCrLf)
        ' s21: bold, left-aligned and without borders, for the title and the norm line.
        sXML += ("  <Style ss:ID=""s21"">" & vbCrLf)
        sXML += ("   <Alignment ss:Horizontal=""Left"" ss:Vertical=""Top""/>" & vbCrLf)
        sXML += ("   <Borders/>" & vbCrLf)
        sXML += ("   <Font ss:FontName=""Arial"" ss:Bold=""1""/>" & vbCrLf)
        sXML += ("   <Interior/>" & vbCrLf)
        sXML += ("   <NumberFormat/>" & vbCrLf)
        sXML += ("  </Style>" & vbCrLf)
        ' s22: bold, centred, wrapped and bordered on all four sides, for the header row.
        sXML += ("  <Style ss:ID=""s22"">" & vbCrLf)
        sXML += ("   <Alignment ss:Horizontal=""Center"" ss:Vertical=""Top"" ss:WrapText=""1""/>" & vbCrLf)
        sXML += ("   <Borders>" & vbCrLf)
        sXML += ("    <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""" & vbCrLf)
        sXML += ("     ss:Color=""#000000""/>" & vbCrLf)
        sXML += ("    <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""" & vbCrLf)
        sXML += ("     ss:Color=""#000000""/>" & vbCrLf)
        sXML += ("    <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""" & vbCrLf)
        sXML += ("     ss:Color=""#000000""/>" & vbCrLf)
        sXML += ("    <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""" & vbCrLf)
        sXML += ("     ss:Color=""#000000""/>" & vbCrLf)
        sXML += ("   </Borders>" & vbCrLf)
        sXML += ("   <Font ss:FontName=""Arial"" ss:Bold=""1""/>" & vbCrLf)
        sXML += ("   <Interior/>" & vbCrLf)
        sXML += ("   <NumberFormat/>" & vbCrLf)
        sXML += ("  </Style>" & vbCrLf)
        ' s23: like s22 but not bold, for the number cell and the first four motion columns.
        sXML += ("  <Style ss:ID=""s23"">" & vbCrLf)
        sXML += ("   <Alignment ss:Horizontal=""Center"" ss:Vertical=""Top"" ss:WrapText=""1""/>" & vbCrLf)
        sXML += ("   <Borders>" & vbCrLf)
        sXML += ("    <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""" & vbCrLf)
        sXML += ("     ss:Color=""#000000""/>" & vbCrLf)
        sXML += ("    <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""" & vbCrLf)
        sXML += ("     ss:Color=""#000000""/>" & vbCrLf)
        sXML += ("    <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""" & vbCrLf)
        sXML += ("     ss:Color=""#000000""/>" & vbCrLf)
        sXML += ("    <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""" & vbCrLf)
        sXML += ("     ss:Color=""#000000""/>" & vbCrLf)
        sXML += ("   </Borders>" & vbCrLf)
        sXML += ("   <Font ss:FontName=""Arial""/>" & vbCrLf)
        sXML += ("   <Interior/>" & vbCrLf)
        sXML += ("   <NumberFormat/>" & vbCrLf)
        sXML += ("  </Style>" & vbCrLf)
        ' s24: left-aligned, wrapped and bordered, for the two text columns.
        sXML += ("  <Style ss:ID=""s24"">" & vbCrLf)
        sXML += ("   <Alignment ss:Horizontal=""Left"" ss:Vertical=""Top"" ss:WrapText=""1""/>" & vbCrLf)
        sXML += ("   <Borders>" & vbCrLf)
        sXML += ("    <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""" & vbCrLf)
        sXML += ("     ss:Color=""#000000""/>" & vbCrLf)
        sXML += ("    <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""" & vbCrLf)
        sXML += ("     ss:Color=""#000000""/>" & vbCrLf)
        sXML += ("    <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""" & vbCrLf)
        sXML += ("     ss:Color=""#000000""/>" & vbCrLf)
        sXML += ("    <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""" & vbCrLf)
        sXML += ("     ss:Color=""#000000""/>" & vbCrLf)
        sXML += ("   </Borders>" & vbCrLf)
        sXML += ("   <Font ss:FontName=""Arial""/>" & vbCrLf)
        sXML += ("   <Interior/>" & vbCrLf)
        sXML += ("   <NumberFormat/>" & vbCrLf)
        sXML += ("  </Style>" & vbCrLf)
        ' s25: centred and bordered without wrapping, used for the last motion column.
        sXML += ("  <Style ss:ID=""s25"">" & vbCrLf)
        sXML += ("   <Alignment ss:Horizontal=""Center"" ss:Vertical=""Top""/>" & vbCrLf)
        sXML += ("   <Borders>" & vbCrLf)
        sXML += ("    <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""" & vbCrLf)
        sXML += ("     ss:Color=""#000000""/>" & vbCrLf)
        sXML += ("    <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""" & vbCrLf)
        sXML += ("     ss:Color=""#000000""/>" & vbCrLf)
        sXML += ("    <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""" & vbCrLf)
        sXML += ("     ss:Color=""#000000""/>" & vbCrLf)
        sXML += ("    <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""" & vbCrLf)
        sXML += ("     ss:Color=""#000000""/>" & vbCrLf)
        sXML += ("   </Borders>" & vbCrLf)
        sXML += ("   <Font ss:FontName=""Arial""/>" & vbCrLf)
        sXML += ("   <Interior/>" & vbCrLf)
        sXML += ("   <NumberFormat/>" & vbCrLf)
        sXML += ("  </Style>" & vbCrLf)
        sXML += (" </Styles>" & vbCrLf)
        'Названия подразделов в таблице
        Dim fn As String = ""
        ' The sheet name and the file name come from the file-name label. Its placeholder text
        ' marks a chart that was never saved or loaded, and such a chart gets a fixed name.
        ' Example: "Сборка.bsm" gives the sheet "Карта СБОРКА" and the suggested file
        ' "Сборка.xml".
        If Lbl_FileName.Text = "имя файла не задавалось" Then
            sXML += ("<Worksheet ss:Name=""Карта Без имени"" >" & vbCrLf)
            fn = "Без имени.xml"
        Else
            sXML += ("<Worksheet ss:Name=""Карта " + EscapeXml(UCase(Lbl_FileName.Text.Replace(".bsm", ""))) + """ >" & vbCrLf)
            fn = Lbl_FileName.Text
        End If
        sXML += ("<Table ss:StyleID=""s15"">" & vbCrLf)
        ' Column 1 is narrow for the row number. Span="6" gives the 136.5 width of the next column
        ' to six more columns after it, covering the seven text and motion columns.
        sXML += ("   <Column ss:StyleID=""s15"" ss:Width=""26.25""/> " & vbCrLf)
        sXML += ("   <Column ss:StyleID=""s15"" ss:Width=""136.5"" ss:Span=""6""/> " & vbCrLf)
        sXML += ("<Row>" & vbCrLf)
        sXML += ("<Cell ss:StyleID=""s21""><Data ss:Type=""String"">КАРТА ТРУДОВОГО ПРОЦЕССА</Data></Cell>" & vbCrLf)
        sXML += ("</Row>" & vbCrLf)
        ' ss:Index="3" skips row 2 and leaves one empty row between the title and the headers.
        sXML += ("<Row ss:Index=""3"">" & vbCrLf)
        sXML += ("<Cell ss:StyleID=""s22""><Data ss:Type=""String"">№</Data></Cell>" & vbCrLf)
        sXML += ("<Cell ss:StyleID=""s22""><Data ss:Type=""String"">Название трудового процесса</Data></Cell>" & vbCrLf)
        sXML += ("<Cell ss:StyleID=""s22""><Data ss:Type=""String"">Составляющие трудового процесса</Data></Cell>" & vbCrLf)
        sXML += ("<Cell ss:StyleID=""s22""><Data ss:Type=""String"">Левая рука</Data></Cell>" & vbCrLf)
        sXML += ("<Cell ss:StyleID=""s22""><Data ss:Type=""String"">Правая рука</Data></Cell>" & vbCrLf)
        sXML += ("<Cell ss:StyleID=""s22""><Data ss:Type=""String"">Ноги</Data></Cell>" & vbCrLf)
        sXML += ("<Cell ss:StyleID=""s22""><Data ss:Type=""String"">Туловище</Data></Cell>" & vbCrLf)
        sXML += ("<Cell ss:StyleID=""s22""><Data ss:Type=""String"">Глаза</Data></Cell>" & vbCrLf)
        sXML += ("</Row>" & vbCrLf)
        ' Only grid columns 0 to 7 are exported; the totals in column 8 are not written. Each
        ' value is read with & "" so that an empty cell becomes an empty string.
        For i = 0 To CLV.Rows.Count - 1
            Dim N_ As String = CLV.Item(0, i).Value & ""
            Dim Naim_ As String = CLV.Item(1, i).Value & ""
            Dim Sost_ As String = CLV.Item(2, i).Value & ""
            Dim Left_ As String = CLV.Item(3, i).Value & ""
            Dim Right_ As String = CLV.Item(4, i).Value & ""
            Dim Legs_ As String = CLV.Item(5, i).Value & ""
            Dim Torso_ As String = CLV.Item(6, i).Value & ""
            Dim Eye_ As String = CLV.Item(7, i).Value & ""
            sXML += ("  <Row>" & vbCrLf)
            ' The number goes in unescaped and typed as Number; Renum fills column 0 with digits
            ' only.
            sXML += ("    <Cell ss:StyleID=""s23""><Data ss:Type=""Number"">" & N_ & "</Data></Cell>" & vbCrLf)
            sXML += ("    <Cell ss:StyleID=""s24""><Data ss:Type=""String"">" & EscapeXml(Naim_) & "</Data></Cell>" & vbCrLf)
            sXML += ("    <Cell ss:StyleID=""s24""><Data ss:Type=""String"">" & EscapeXml(Sost_) & "</Data></Cell>" & vbCrLf)
            ' Line breaks become "&#xA;" after escaping. In the opposite order, the "&" of "&#xA;"
            ' would turn into "&amp;#xA;". The spreadsheet shows the break as a new line inside
            ' the cell.
            sXML += ("    <Cell ss:StyleID=""s23""><Data ss:Type=""String"">" & EscapeXml(Left_).Replace(vbCrLf, "&#xA;") & "</Data></Cell>" & vbCrLf)
            sXML += ("    <Cell ss:StyleID=""s23""><Data ss:Type=""String"">" & EscapeXml(Right_).Replace(vbCrLf, "&#xA;") & "</Data></Cell>" & vbCrLf)
            sXML += ("    <Cell ss:StyleID=""s23""><Data ss:Type=""String"">" & EscapeXml(Legs_).Replace(vbCrLf, "&#xA;") & "</Data></Cell>" & vbCrLf)
            sXML += ("    <Cell ss:StyleID=""s23""><Data ss:Type=""String"">" & EscapeXml(Torso_).Replace(vbCrLf, "&#xA;") & "</Data></Cell>" & vbCrLf)
            sXML += ("    <Cell ss:StyleID=""s25""><Data ss:Type=""String"">" & EscapeXml(Eye_).Replace(vbCrLf, "&#xA;") & "</Data></Cell>" & vbCrLf)
            sXML += ("   </Row>" & vbCrLf)
        Next
        ' The norm label becomes the last row, in the title style.
        sXML += ("<Row>" & vbCrLf)
        sXML += ("<Cell ss:StyleID=""s21""><Data ss:Type=""String"">" & EscapeXml(Lbl_Norma.Text) & "</Data></Cell>" & vbCrLf)
        sXML += ("</Row>" & vbCrLf)
        sXML += ("</Table>" & vbCrLf)
        sXML += ("</Worksheet>" & vbCrLf)
        sXML += ("</Workbook>" & vbCrLf)
        '
        Dim saveFileDialog_ As New SaveFileDialog()
        '
        saveFileDialog_.Filter = " XML файлы (*.xml)|*.xml|Все файлы (*.*)|*.*"
        saveFileDialog_.FilterIndex = 1
        saveFileDialog_.RestoreDirectory = True
        saveFileDialog_.FileName = fn.Replace(".bsm", ".xml")
        saveFileDialog_.Title = "Экспорт в XML"
        '
        If saveFileDialog_.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            fn = saveFileDialog_.FileName
            ' Сохраняем текст в файл
            Try
                ' WriteAllText with False replaces any existing file and writes UTF-8, which is
                ' what an XML declaration without an encoding attribute implies.
                My.Computer.FileSystem.WriteAllText(fn, sXML, False)
                Me.Cursor = Cursors.WaitCursor
                ' The wait cursor stays for one fixed second after the write, and the form does
                ' not respond during that time.
                System.Threading.Thread.Sleep(1000)
                Me.Cursor = Cursors.Default
            Catch Ex As Exception
                MessageBox.Show(Ex.Message,
                                "Ошибка",
                                MessageBoxButtons.OK)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Recomputes every motion cell, row total and the norm from the grid text alone. Prefixes from
    ''' an earlier run are stripped before new ones are added, so repeated runs on the same text and
    ''' the same Main.s give the same result.
    ''' </summary>
    Private Sub CALC()
        ' Indices 1 to 5 of the second dimension stand for grid columns 3 to 7, and index 0 is not
        ' used. Matrix_Base keeps each cell's text without a prefix, and Time_Base keeps its
        ' leading number.
        Dim Matrix_Base(CLV.Rows.Count, 8) As String          'Базовая матрица в составе которой находятся все приёмы  
        Dim Time_Base(CLV.Rows.Count, 8) As Single          'Базовая матрица в составе которой находятся все приёмы               
        Dim SummaZap As Single          'Сумма затраченного времени
        Dim SummaStr As Single          'Сумма в текущей строке
        '
        'считать базовую матрицу
        For i = 0 To CLV.Rows.Count - 1
            For c = 3 To 7
                ' The first line of each motion cell is its time. A "[reduced] {coefficient} "
                ' prefix from an earlier run ends at "}" and is cut off, which recovers the base
                ' time. Example: "[2] {0.8} 10" followed by the code lines gives Val 10.
                Dim S_ As String = CLV.Item(c, i).Value
                If S_ Is Nothing Then S_ = ""
                ' Blank cells get no entry, so their time is 0. A cell holding only spaces is then
                ' rewritten as Nothing in the write-back loop below.
                If S_.Trim <> "" Then
                    If S_.IndexOf("}") >= 0 Then
                        S_ = S_.Substring(S_.IndexOf("}") + 1).Trim()
                    End If
                    Matrix_Base(i, c - 2) = S_
                    ' Val reads the leading number and stops at the line break, so "9.147"
                    ' followed by the code lines gives 9.147; text with no leading number gives 0.
                    Time_Base(i, c - 2) = Val(S_)
                End If
            Next
        Next
        '
        'Расчёт совместимости по столбцам
        For Y = 0 To CLV.Rows.Count - 1
            ' Both hands being positive means at least two columns carry time, so the pass below
            ' always runs for such a row. Example: both hands at 21.641 and a torso entry turn the
            ' left-hand cell into "[0] {1.0} 21.641 ...", which adds nothing to the row total.
            Dim EffectDelete As Integer = 0     'Если левая и правая руки пока работают совместно, то левую не нужно уменьшать на Совмещение, так как в сумме по строке левая и правая руки нужно суммировать и будет "2" длинная рука.
            If Time_Base(Y, 1) > 0 And Time_Base(Y, 1) = Time_Base(Y, 2) Then
                EffectDelete = 1
            End If
            '
            Dim SummOfTimeMinus As Single = 0       'сумма рувления
            ' SummOfTimeMinus is set to 999 as a flag as soon as a second column with positive
            ' time is met. A row with one timed column, or none, keeps its times unchanged.
            For SH = 1 To 5
                If SummOfTimeMinus > 0 And Time_Base(Y, SH) > 0 Then
                    SummOfTimeMinus = 999
                    Exit For
                End If
                SummOfTimeMinus += Time_Base(Y, SH)
            Next
            '
            If SummOfTimeMinus = 999 Then
                ' The largest time of the row and its text become the base. On equal maxima the
                ' leftmost column wins, because the comparison is strict.
                Dim MaxValue As Single = 0
                Dim MaxAntiName As String = ""
                For SH = 1 To 5
                    If Time_Base(Y, SH) > MaxValue Then
                        MaxValue = Time_Base(Y, SH)
                        MaxAntiName = Matrix_Base(Y, SH)
                    End If
                Next
                '
                For SH = 1 To 5
                    Dim Effect As Single = 0
                    If SH = 1 And EffectDelete = 1 Then
                        EffectDelete = 0
                        Effect = 1
                        Time_Base(Y, SH) = Time_Base(Y, SH) * (1 - Effect)
                        Matrix_Base(Y, SH) = "[" + Format(Time_Base(Y, SH), "0.###").Replace(",", ".") + "] {" + Format(Effect, "0.0").Replace(",", ".") + "} " + Matrix_Base(Y, SH)
                    Else
                        If Time_Base(Y, SH) > 0 And Time_Base(Y, SH) < MaxValue Then
                            Effect = KoeffSovm(Matrix_Base(Y, SH), MaxAntiName)
                            ' A coefficient of 0, from a pair not found or from an empty entry,
                            ' leaves the cell without a prefix.
                            If Effect > 0 Then
                                Time_Base(Y, SH) = Time_Base(Y, SH) * (1 - Effect)
                                Matrix_Base(Y, SH) = "[" + Format(Time_Base(Y, SH), "0.###").Replace(",", ".") + "] {" + Format(Effect, "0.0").Replace(",", ".") + "} " + Matrix_Base(Y, SH)
                            End If
                        End If
                    End If
                Next
            End If
        Next
        '
        For Y = 0 To CLV.Rows.Count - 1
            For c = 3 To 7
                If CLV.Item(c, Y).Value <> Matrix_Base(Y, c - 2) Then
                    CLV.Item(c, Y).Value = Matrix_Base(Y, c - 2)
                End If
            Next
        Next
        '
        For Y = 0 To CLV.Rows.Count - 1
            SummaStr = 0
            For SH = 1 To 5
                SummaZap += Time_Base(Y, SH)
                SummaStr += Time_Base(Y, SH)
            Next
            ' Column 8 shows the total of a row with a positive total and is emptied otherwise. It
            ' is never saved to file and is rebuilt by every run.
            If SummaStr > 0 Then
                CLV.Item(8, Y).Value = Format(SummaStr, "0.000").Replace(",", ".") + " т.д.м."
            Else
                CLV.Item(8, Y).Value = Nothing
            End If
        Next

        ' Example: a chart total of 250 gives (250 / 1000) * 60 = 15.000, shown as "15.000 сек.
        ' (250.000 т.д.м.)". When loading a file, openDATAFile looks for "Норма" in the saved copy
        ' of this text.
        Lbl_Norma.Text = "Норматив времени = " + Format((SummaZap / 1000) * 60, "0.000").Replace(",", ".") + " сек. (" + Format(SummaZap, "0.000").Replace(",", ".") + " т.д.м.)"
        ' The Activated and Resize handlers write Main.eVrem into the edited cell whenever it is
        ' above zero, so this reset has to stay at the end of CALC.
        Main.eVrem = 0.0    'Сбросить переменную ввода чтобы не было дублирование при следующем застраивании таблицы
    End Sub

    ''' <summary>
    ''' Returns the reduction coefficient for the motion cell tek against the row's base cell basa.
    ''' Both are cell texts without a prefix. The motion code is the text between the first line
    ''' break and the first "(". Example: "9.147", a line break, then "В (P3;l330) ..." gives "В".
    ''' </summary>
    Private Function KoeffSovm(tek As String, basa As String) As Single
        Dim RezaltK As Single = 0.0
        Dim ZNAK As Integer = tek.IndexOf(vbCrLf)
        Dim ZNAK_Konec As Integer = tek.IndexOf("(")
        ' ZNAK points at the CR of the CRLF. Starting one character later leaves the LF, which
        ' Trim removes together with the space before "(". Each text needs a "(" after its first
        ' line break, as the three-line cell format has.
        Dim NAIM_tek As String = tek.Substring(ZNAK + 1, ZNAK_Konec - ZNAK - 1).Trim
        ZNAK = basa.IndexOf(vbCrLf)
        ZNAK_Konec = basa.IndexOf("(")
        Dim NAIM_base As String = basa.Substring(ZNAK + 1, ZNAK_Konec - ZNAK - 1).Trim
        '
        Dim iRow As Integer
        Dim iCol As Integer

        ' Two identical texts give a coefficient of 1.0.
        If NAIM_base = NAIM_tek And tek = basa Then
            RezaltK = 1.0
            Return RezaltK
        End If
        ' The code "Х" is split into two table entries by load. P1, P2 or P3 selects "(без)", and
        ' any other P, or none, selects "(груз)". For this code P follows another parameter, as in
        ' "(S1;P1)", and ends the group, hence the search for ";P1)".
        If NAIM_tek = "Х" Then
            If tek.IndexOf(";P1)") > 0 Or tek.IndexOf(";P2)") > 0 Or tek.IndexOf(";P3)") > 0 Then
                NAIM_tek = "Х(без)"
            Else
                NAIM_tek = "Х(груз)"
            End If
        End If
        '
        If NAIM_base = "Х" Then
            If basa.IndexOf(";P1)") > 0 Or basa.IndexOf(";P2)") > 0 Or basa.IndexOf(";P3)") > 0 Then
                NAIM_base = "Х(без)"
            Else
                NAIM_base = "Х(груз)"
            End If
        End If
        '
        If NAIM_tek = "ПТ" Then
            If tek.IndexOf("(P1;") > 0 Or tek.IndexOf("(P2;") > 0 Then
                NAIM_tek = "ПТ(без)"
            Else
                NAIM_tek = "ПТ(груз)"
            End If
        End If
        '
        If NAIM_base = "ПТ" Then
            If basa.IndexOf("(P1;") > 0 Or basa.IndexOf("(P2;") > 0 Then
                NAIM_base = "ПТ(без)"
            Else
                NAIM_base = "ПТ(груз)"
            End If
        End If
        '
        For I = 2 To 21
            If Main.s(I, 1) = NAIM_base Then
                iRow = I
                Exit For
            End If
        Next
        '
        For I = 2 To 23
            If Main.s(1, I) = NAIM_tek Then
                iCol = I
                Exit For
            End If
        Next
        '
        If iRow > 0 And iCol > 0 Then
            Dim S_ As String = Main.s(iRow, iCol).Trim
            If S_ <> "" Then
                RezaltK = Val(S_)
            Else
                RezaltK = 0
            End If
        End If
        Return RezaltK
    End Function

    ''' <summary>
    ''' Runs each time the menu opens, after the click handlers have set the item states. Paste
    ''' therefore depends only on CopyCol here: it is enabled once anything has been copied,
    ''' whatever the column clicked.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        If CopyCol > 0 Then
            ContextMenuStrip1.Items(ContextMenuStrip1.Items.IndexOf(Menu_PasteCell)).Enabled = True
        Else
            ContextMenuStrip1.Items(ContextMenuStrip1.Items.IndexOf(Menu_PasteCell)).Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' After an inline edit in columns 0 to 2 the numbers are rewritten, so a change typed into
    ''' column 0 does not stay.
    ''' </summary>
    Private Sub CLV_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles CLV.CellEndEdit
        If e.ColumnIndex < 3 Then
            Renum()
        End If
    End Sub

    ''' <summary>
    ''' Replaces the chart with nine empty rows, the same start as Load, and sets the file-name
    ''' label back to its placeholder, which the save and export handlers read as "no name yet".
    ''' CALC empties the totals and sets the norm to zero.
    ''' </summary>
    Private Sub Img_ClearTable_Click(sender As Object, e As EventArgs) Handles Img_ClearTable.Click
        If MsgBox("Вы собираетесь создать новую пустую Карту трудового процесса. " +
          "Данные текущей таблицы будут забыты. " +
          "Если текущая таблица важна, сохраните ее в файл, а потом создайте новую." & vbCrLf +
          "Удалить текущую карту и создать новую?", vbYesNo, "Важно") = MsgBoxResult.Yes Then
            CLV.Rows.Clear()
            For i = 1 To 9
                CLV.Rows.Add()
            Next
            Lbl_FileName.Text = "имя файла не задавалось"
            CALC()
            Renum()
        End If
    End Sub

    ''' <summary>
    ''' Writes one text line per grid row, with columns 0 to 7 joined by tabs, and the norm label
    ''' text as the last line without a final line break. A line break inside a cell is stored as
    ''' the literal "galnevanCrLf", so each row stays on one line. Motion cells are saved with their
    ''' "[..] {..}" prefixes.
    ''' </summary>
    Private Sub SaveDATAFile(f As String)
        ' The path is trimmed before it is used for both the write and the label.
        f = f.Trim
        Dim allText As String = ""
        '
        For r = 0 To CLV.Rows.Count - 1
            Dim Row_ As String = ""
            ' Columns 0 to Count - 2 leave out the totals column, which CALC rebuilds on load. The
            ' tab test assumes nine columns, so a tab follows only columns 0 to 6.
            For c = 0 To CLV.Columns.Count - 2
                Dim S_ As String = CLV(c, r).Value
                If S_ Is Nothing Then S_ = ""
                ' Each cell is trimmed, so leading and trailing spaces are not kept in the file.
                Row_ += S_.Trim
                If c < 7 Then Row_ += vbTab
            Next
            '
            allText += Row_.Replace(vbCrLf, "galnevanCrLf") + vbCrLf
        Next
        '
        allText += Lbl_Norma.Text
        '
        Try
            ' WriteAllText with False overwrites the file and writes UTF-8.
            My.Computer.FileSystem.WriteAllText(f, allText, False)
            '
            Dim SlashOfPosition As Integer = Len(f)
            For p = Len(f) To 1 Step -1         'Найти последний символ слеша и выделить название файла
                If Mid(f, p, 1) = "\" Then
                    SlashOfPosition = p
                    Exit For
                End If
            Next
            Lbl_FileName.Text = (Mid(f, SlashOfPosition + 1))
            '
        Catch ex As Exception
            MessageBox.Show(ex.Message,
                            "Ошибка",
                            MessageBoxButtons.OK)
        End Try

    End Sub

    ''' <summary>
    ''' Asks for a .bsm path, suggesting the current file name, or "Без имени.bsm" for a chart never
    ''' saved, and passes the choice to SaveDATAFile, which shows its own write errors.
    ''' </summary>
    Private Sub Img_Save_Click(sender As Object, e As EventArgs) Handles Img_Save.Click
        Dim saveFileDialog_ As New SaveFileDialog()
        '
        saveFileDialog_.Filter = " Файлы данных приложения БСМ-1 (*.bsm)|*.bsm"
        saveFileDialog_.FilterIndex = 1
        saveFileDialog_.RestoreDirectory = True
        '
        Dim fn As String = ""
        If Lbl_FileName.Text = "имя файла не задавалось" Then
            fn = "Без имени.bsm"
        Else
            fn = Lbl_FileName.Text
        End If
        saveFileDialog_.FileName = fn

        If saveFileDialog_.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            fn = saveFileDialog_.FileName
            Try
                SaveDATAFile(fn)
            Catch Ex As Exception
                MessageBox.Show(Ex.Message,
                                "Ошибка",
                                MessageBoxButtons.OK)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Asks for a .bsm file and loads it with openDATAFile under a wait cursor; openDATAFile shows
    ''' its own messages for read and parse failures.
    ''' </summary>
    Private Sub Img_Open_Click(sender As Object, e As EventArgs) Handles Img_Open.Click
        Dim openFileDialog_ As New OpenFileDialog()
        openFileDialog_.Filter = " Файлы данных приложения БСМ-1 (*.bsm)|*.bsm"
        openFileDialog_.FilterIndex = 1
        openFileDialog_.RestoreDirectory = True
        '
        Dim fn As String = ""
        If openFileDialog_.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            '
            fn = openFileDialog_.FileName
            Try
                openDATAFile(fn)
            Catch Ex As Exception
                MessageBox.Show(Ex.Message,
                                "Ошибка",
                                MessageBoxButtons.OK)
            End Try
            '
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Reads a file written by SaveDATAFile. Every line except the last is one grid row of eight
    ''' tab-separated fields, and the last line, the norm text, is skipped because CALC rebuilds it.
    ''' The grid is cleared only after every row has parsed, so a damaged file leaves the current
    ''' chart as it was.
    ''' </summary>
    Private Sub openDATAFile(f As String)
        Dim RezaltStr As New List(Of String)

        ' Прочитать список таблицы построчно в список RezaltStr.
        Try
            Dim sr As New System.IO.StreamReader(f)
            Dim rLine As String
            Do
                rLine = sr.ReadLine()
                ' Comparing with Nothing through <> treats an empty line as Nothing, so blank
                ' lines are dropped; the loop ends only at the real end of the file.
                If rLine <> Nothing Then
                    RezaltStr.Add(rLine)
                End If
            Loop Until rLine Is Nothing
            sr.Close()
        Catch Ex As Exception
            MessageBox.Show(Ex.Message,
                            "Ошибка",
                            MessageBoxButtons.OK)
            ' A read failure leaves the grid and the file name unchanged.
            Exit Sub
        End Try

        ' Вставить строки таблицы в представление на форме
        Try
            ' The row index runs up to RezaltStr.Count and the field index up to 8, one more of
            ' each than is used.
            Dim SRC_(RezaltStr.Count, 8) As String 'Описание таблицы массива-промежуточной переменной "Строки=Рассказываемый материал, 1-8" для приёма данных из CSV-формата таблицы
            '
            For Stroka_Of_Csv = 0 To RezaltStr.Count - 2
                Dim strLine As String = RezaltStr(Stroka_Of_Csv)           'Перекладка значения строки в промежуточную переменную
                strLine = strLine.Replace(vbTab, "|")   'Замена символа <Таб> для его устранения из последующей работы парсера
                Dim TabPosition(7) As Integer           'Массив -- описание <Табов> в строке CSV-формата
                ' Seven separator positions split a line into eight fields, columns 0 to 7, and
                ' the last field takes the rest of the line. Example: "3", a tab, a tab, "Взять
                ' вал" and five tabs give "3", "", "Взять вал" and five empty fields. With fewer
                ' than seven tabs a position is -1, a Substring length becomes negative, and the
                ' catch below reports the file as damaged.
                TabPosition(0) = strLine.IndexOf("|", 0)
                TabPosition(1) = strLine.IndexOf("|", TabPosition(0) + 1)
                TabPosition(2) = strLine.IndexOf("|", TabPosition(1) + 1)
                TabPosition(3) = strLine.IndexOf("|", TabPosition(2) + 1)
                TabPosition(4) = strLine.IndexOf("|", TabPosition(3) + 1)
                TabPosition(5) = strLine.IndexOf("|", TabPosition(4) + 1)
                TabPosition(6) = strLine.IndexOf("|", TabPosition(5) + 1)
                '
                SRC_(Stroka_Of_Csv, 0) = strLine.Substring(0, TabPosition(0)).Replace("galnevanCrLf", vbCrLf)
                SRC_(Stroka_Of_Csv, 1) = strLine.Substring(TabPosition(0) + 1, TabPosition(1) - TabPosition(0) - 1).Replace("galnevanCrLf", vbCrLf)
                SRC_(Stroka_Of_Csv, 2) = strLine.Substring(TabPosition(1) + 1, TabPosition(2) - TabPosition(1) - 1).Replace("galnevanCrLf", vbCrLf)
                SRC_(Stroka_Of_Csv, 3) = strLine.Substring(TabPosition(2) + 1, TabPosition(3) - TabPosition(2) - 1).Replace("galnevanCrLf", vbCrLf)
                SRC_(Stroka_Of_Csv, 4) = strLine.Substring(TabPosition(3) + 1, TabPosition(4) - TabPosition(3) - 1).Replace("galnevanCrLf", vbCrLf)
                SRC_(Stroka_Of_Csv, 5) = strLine.Substring(TabPosition(4) + 1, TabPosition(5) - TabPosition(4) - 1).Replace("galnevanCrLf", vbCrLf)
                SRC_(Stroka_Of_Csv, 6) = strLine.Substring(TabPosition(5) + 1, TabPosition(6) - TabPosition(5) - 1).Replace("galnevanCrLf", vbCrLf)
                SRC_(Stroka_Of_Csv, 7) = strLine.Substring(TabPosition(6) + 1).Replace("galnevanCrLf", vbCrLf)
            Next
            '
            ' Очистить все строки таблицы
            CLV.Rows.Clear()

            ' Вставить строки таблицы в представление на форме
            For RS = 0 To RezaltStr.Count - 2
                ' A row whose columns 1 to 7 are blank, directly before a line containing "Норма"
                ' (which the saved norm line contains), ends the load, so a blank last row of the
                ' saved chart is not restored. Example: a saved blank chart of nine rows loads as
                ' eight.
                If (SRC_(RS, 1) + SRC_(RS, 2) + SRC_(RS, 3) + SRC_(RS, 4) + SRC_(RS, 5) + SRC_(RS, 6) + SRC_(RS, 7)).Trim = "" And RezaltStr(RS + 1).IndexOf("Норма") >= 0 Then
                    Exit For
                End If
                ' Adding eight values fills columns 0 to 7 and leaves column 8 for CALC.
                CLV.Rows.Add(SRC_(RS, 0), SRC_(RS, 1), SRC_(RS, 2), SRC_(RS, 3), SRC_(RS, 4), SRC_(RS, 5), SRC_(RS, 6), SRC_(RS, 7))
            Next
            ' Renum rewrites the saved numbers, and CALC recomputes the prefixes, totals and norm,
            ' so nothing stored in those parts of the file is relied on.
            Renum()
            CALC()
            '
            Dim SlashOfPosition As Integer = Len(f)
            For p = Len(f) To 1 Step -1         'Найти последний символ слеша и выделить название файла
                If Mid(f, p, 1) = "\" Then
                    SlashOfPosition = p
                    Exit For
                End If
            Next
            Lbl_FileName.Text = (Mid(f, SlashOfPosition + 1))
            '
            FilePathAndName = f
            '
        Catch ex As Exception
            ' An error before Rows.Clear leaves the old chart in place; an error after it leaves
            ' the rows added so far.
            MessageBox.Show("Структура файла " + f + " нарушена. Данные прочитаны быть не могут. Никогда не пытайтесь редактировать файлы <*.bsm>.",
                    "Ошибка",
                    MessageBoxButtons.OK)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Shows the sample menu at the pointer; each of its items replaces the grid after a
    ''' confirmation.
    ''' </summary>
    Private Sub Img_Primer_Click(sender As Object, e As EventArgs) Handles Img_Primer.Click
        ContextMenuStrip2.Show()
        ContextMenuStrip2.Show(Cursor.Position)    'Показать меню на курсоре
    End Sub

    ''' <summary>
    ''' Each activation first writes back any value pending from Elements_Layout, then reads the
    ''' licence key file and sets the mode. In test mode Save, Open and Clear are disabled and
    ''' faded, and Label2 is shown as the flag that the menu and keyboard handlers test.
    ''' </summary>
    Private Sub NewProcessTable_Activity_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.Refresh()
        ' A positive Main.eVrem is written into the edited cell as three lines: the time with a
        ' period, Main.eCod, and Main.eNAM. Example: 12.3456 becomes "12.346". CALC must run after
        ' the write, because it resets Main.eVrem; that stops the same value being written again
        ' on the next activation.
        If Main.eVrem > 0 Then
            CLV(Main.eCol, Main.eRow).Value = Format(Main.eVrem, "0.###").Replace(",", ".") + vbCrLf + Main.eCod + vbCrLf + Main.eNAM
            Renum()
            CALC()
        End If
        '
        Dim iTest As Boolean = checker(System.IO.File.ReadAllText("c:\programdata\БСМ-1\licence.key"))
        If iTest = False Then
            ' The prompt appears only while Main.eCol is 0, so returning from an edit in columns 1
            ' to 8 does not bring it up again.
            If Main.eCol = 0 Then
                ' Three button texts are passed to Nobugz.PatchMsgBox just before the
                ' Yes/No/Cancel box is shown; the answer still arrives as Yes, No or Cancel.
                Nobugz.PatchMsgBox({"Мобильный", "Интернет", "ТЕСТОВЫЙ"})
                Dim nez As MsgBoxResult
                nez = MsgBox("Если вы купили полный доступ к мобильной версии данного приложения, то можете получить лицензионный ключ бесплатно прямо в нём. " +
                             "Если нет, то получите лицензионный ключ через интернет без привязки к мобильному приложению, но используя шифр-ключ." + vbCrLf +
                             "Выбирайте, где хотите получить лицензионный ключ?" + vbCrLf +
                             "Или попробуйте приложение в тестовом режиме.",
                             MsgBoxStyle.YesNoCancel, "НУЖЕН ЛИЦЕНЗИОННЫЙ КЛЮЧ")
                ' Test mode is applied before the dialogs, and the second check below lifts it if
                ' the key file then passes.
                Img_Save.Enabled = False
                Img_Save.Image = ChangeOpacity(Img_Save.Image, 0.2)
                Img_Open.Enabled = False
                Img_Open.Image = ChangeOpacity(Img_Open.Image, 0.2)
                Img_ClearTable.Enabled = False
                Img_ClearTable.Image = ChangeOpacity(Img_ClearTable.Image, 0.2)
                Label2.Visible = True
                ' Yes and No open modal dialogs owned by this form. Cancel shows a notice and
                ' leaves the form in test mode without the second check.
                If nez = MsgBoxResult.Yes Then
                    lsv_activity.ShowDialog(Me)
                End If
                If nez = MsgBoxResult.No Then
                    lsvInternet_activity.ShowDialog(Me)
                End If
                If nez = MsgBoxResult.Cancel Then
                    MessageBox.Show("Приложение работает в тестовом режиме.", "")
                    Exit Sub
                End If
            End If
        End If
        ' The key file is read a second time after the dialogs; when the first check passed, this
        ' line does nothing.
        If iTest = False Then iTest = checker(System.IO.File.ReadAllText("c:\programdata\БСМ-1\licence.key"))
        If iTest = True Then
            Img_Save.Enabled = True
            ' ChangeOpacity with 5 multiplies alpha by 5, which undoes a 0.2 fade: 255 × 0.2 = 51,
            ' and 51 × 5 = 255. Higher results are held at full opacity.
            Img_Save.Image = ChangeOpacity(Img_Save.Image, 5)
            Img_Open.Enabled = True
            Img_Open.Image = ChangeOpacity(Img_Open.Image, 5)
            Img_ClearTable.Enabled = True
            Img_ClearTable.Image = ChangeOpacity(Img_ClearTable.Image, 5)
            Label2.Visible = False
        Else
            ' The notice shows only while Main.eCol is 0, the same condition as the prompt above.
            If Main.eCol = 0 Then MessageBox.Show("Приложение работает в тестовом режиме.", "")
            Img_Save.Enabled = False
            Img_Save.Image = ChangeOpacity(Img_Save.Image, 0.2)
            Img_Open.Enabled = False
            Img_Open.Image = ChangeOpacity(Img_Open.Image, 0.2)
            Img_ClearTable.Enabled = False
            Img_ClearTable.Image = ChangeOpacity(Img_ClearTable.Image, 0.2)
            Label2.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Returns a new bitmap of the same size in which every pixel's alpha is multiplied by
    ''' opacityvalue. Colours are kept because a new ColorMatrix starts as the identity matrix.
    ''' </summary>
    Public Shared Function ChangeOpacity(img As Image, opacityvalue As Single) As Bitmap
        Dim bmp As New Bitmap(img.Width, img.Height)
        Dim graphicsHandle As Graphics = Graphics.FromImage(bmp)
        Dim colormatrix As New Imaging.ColorMatrix()
        ' Matrix33 is the alpha-to-alpha entry, so 0.2 keeps a fifth of each pixel's opacity.
        colormatrix.Matrix33 = opacityvalue
        Dim imgAttribute As New Imaging.ImageAttributes()
        imgAttribute.SetColorMatrix(colormatrix, Imaging.ColorMatrixFlag.[Default], Imaging.ColorAdjustType.Bitmap)
        graphicsHandle.DrawImage(img, New Rectangle(0, 0, bmp.Width, bmp.Height), 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, imgAttribute)
        graphicsHandle.Dispose()
        '
        Return bmp
    End Function

    ''' <summary>
    ''' Keyboard shortcuts that act only when the grid is the form's active control. Alt+Insert adds
    ''' a row above, Ctrl+Insert adds one below, Ctrl+Delete deletes, Ctrl+E edits, Ctrl+C and
    ''' Ctrl+V copy and paste, Ctrl+S saves and Ctrl+L opens. The modifiers must match exactly, so
    ''' Ctrl+Shift+C does nothing. Row changes, saving and opening return early in test mode.
    ''' </summary>
    Private Sub NewProcessTable_Activity_KeyDown(ByVal sender As Object,
                                         ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '
        If e.KeyCode = Keys.Insert And e.Modifiers = Keys.Alt Then              'Добавить строку
            If Label2.Visible = True Then Exit Sub
            If Me.ActiveControl.Name = CLV.Name Then
                CLV.Rows.Insert(CLV.CurrentCell.RowIndex, 1)
                Renum()
            End If
        End If
        '
        If e.KeyCode = Keys.E And e.Modifiers = Keys.Control Then          'Редактировать ячейку
            If Me.ActiveControl.Name = CLV.Name Then
                ' Same split as the menu's Edit: inline editing for the two text columns, and
                ' Elements_Layout for the rest.
                If CLV.CurrentCell.ColumnIndex = 1 Or CLV.CurrentCell.ColumnIndex = 2 Then
                    CLV.BeginEdit(False)
                Else
                    editKartaCell()
                End If
            End If
        End If
        '
        If e.KeyCode = Keys.Insert And e.Modifiers = Keys.Control Then              'Добавить строку ниже
            If Label2.Visible = True Then Exit Sub
            If Me.ActiveControl.Name = CLV.Name Then
                ' On the last row a plain Add appends; otherwise the new row goes directly below
                ' the current one.
                If CLV.CurrentCell.RowIndex = (CLV.Rows.Count - 1) Then
                    CLV.Rows.Add()
                    Renum()
                Else
                    CLV.Rows.Insert(CLV.CurrentCell.RowIndex + 1, 1)
                    Renum()
                End If
            End If
        End If
        '
        If e.KeyCode = Keys.Delete And e.Modifiers = Keys.Control Then              'Удалить строку
            If Label2.Visible = True Then Exit Sub
            If Me.ActiveControl.Name = CLV.Name Then
                If MsgBox("Вы собираетесь удалить текущую строку (№" & CLV.CurrentCell.RowIndex + 1 & "). " +
                          "Отмена этого действия не предусмотрена в текущей версии приложения." & vbCrLf +
                          "Удалить текущую строку?",
                          vbYesNo, "Выжное решение") = vbYes Then
                    Try
                        ' The same confirmation and rebuild as the menu's delete command.
                        CLV.Rows.Remove(CLV.Rows(CLV.CurrentCell.RowIndex))
                        Renum()
                        CALC()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message,
                                "Ошибка",
                                MessageBoxButtons.OK)
                    End Try
                End If
            End If
        End If
        '
        If e.KeyCode = Keys.C And e.Modifiers = Keys.Control Then                   'Копировать ячейку
            If Me.ActiveControl.Name = CLV.Name Then
                ' Unlike the menu, Ctrl+C copies only from a non-empty cell in column 3 or above,
                ' so an empty cell never replaces the buffer.
                If CLV.CurrentCell.ColumnIndex >= 3 Then
                    If (CLV.CurrentCell.Value & "") <> "" Then
                        CopyCol = CLV.CurrentCell.ColumnIndex
                        CopyText = CLV.CurrentCell.Value
                    End If
                End If
            End If
        End If
        '
        If e.KeyCode = Keys.V And e.Modifiers = Keys.Control Then       'Вставить ячейку из буфера
            If Me.ActiveControl.Name = CLV.Name Then
                ' Nothing is pasted while the buffer is blank; otherwise the same column rules as
                ' the menu's paste apply.
                If CopyText.Trim <> "" Then
                    Select Case CLV.CurrentCell.ColumnIndex
                        Case 3 To 4
                            If CopyCol = 3 Or CopyCol = 4 Then
                                If (CLV.CurrentCell.Value & "") = "" Then
                                    CLV.CurrentCell.Value = CopyText
                                    CALC()
                                Else
                                    If MsgBox("Текущая ячейка не пустая, отмена вставки в данной версии приложения не предусмотрена. Заменить данные в ячейке таблицы?",
                                              vbYesNo, "Важно") = vbYes Then
                                        CLV.CurrentCell.Value = CopyText
                                        CALC()
                                    End If
                                End If
                            Else
                                Dim iColumn As String = ""
                                Select Case CopyCol
                                    Case 3 To 4
                                        iColumn = "рук!"
                                    Case 5
                                        iColumn = "ног!"
                                    Case 6
                                        iColumn = "туловища!"
                                    Case 7
                                        iColumn = "глаз!"
                                End Select
                                MsgBox("Сюда нельзя вставить данные для " + iColumn, , "Ошибка")
                            End If
                        Case 8
                        Case Else
                            If CopyCol = CLV.CurrentCell.ColumnIndex Then
                                If (CLV.CurrentCell.Value & "") = "" Then
                                    CLV.CurrentCell.Value = CopyText
                                    CALC()
                                Else
                                    If MsgBox("Текущая ячейка не пустая, отмена вставки в данной версии приложения не предусмотрена. Заменить данные в ячейке таблицы?",
                                              vbYesNo, "Важно") = vbYes Then
                                        CLV.CurrentCell.Value = CopyText
                                        CALC()
                                    End If
                                End If
                            Else
                                Dim iColumn As String = ""
                                Select Case CopyCol
                                    Case 3 To 4
                                        iColumn = "рук!"
                                    Case 5
                                        iColumn = "ног!"
                                    Case 6
                                        iColumn = "туловища!"
                                    Case 7
                                        iColumn = "глаз!"
                                End Select
                                MsgBox("Сюда нельзя вставить данные для " + iColumn, , "Ошибка")
                            End If
                    End Select
                End If
            End If
        End If
        '
        If e.KeyCode = Keys.S And e.Modifiers = Keys.Control Then       'Сохраняем в файл
            If Label2.Visible = True Then Exit Sub
            ' The button handlers are called directly with the key event as their EventArgs;
            ' neither handler reads its arguments.
            Img_Save_Click(Img_Save, e)
        End If
        '
        If e.KeyCode = Keys.L And e.Modifiers = Keys.Control Then       'Открываем файл в приложение
            If Label2.Visible = True Then Exit Sub
            Img_Open_Click(Img_Open, e)
        End If
        '
    End Sub

    ''' <summary>
    ''' Loads sample 2 in the same tab-separated form and with the same splitting as PrimerGenerate:
    ''' 43 rows, with times only in the two hand columns. Slot 0 and slots 44 to 50 are not used.
    ''' </summary>
    Private Sub PrimerGenerate2()
        Dim PrimerData(50) As String
        PrimerData(1) = "1" + vbTab +
                        "Переместить деталь к станку" + vbTab +
                        "Взять циферблат и перенести к подставке" + vbTab +
                        "8.197lsvCrLfПР (S250) (ОС1;К3;Т3)galnevanCrLfПротянуть руку (ПР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(2) = "2" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "2.766lsvCrLfВ (P1;l50) (ОС1;К2;У1;Т3)galnevanCrLfВзять предмет (В)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(3) = "3" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "11.278lsvCrLfП (S450;l50) (ОС1;К3;Т3)galnevanCrLfПереместить в пространстве (Р < 1 кг) (П)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(4) = "4" + vbTab +
                        "Установить деталь на станке" + vbTab +
                        "Установить циферблат на станке" + vbTab +
                        "5.919lsvCrLfУП (P1;l50) (ОС1;ОР3;У1;Т3)galnevanCrLfУстановить на плоскость (УП)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(5) = "5" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "1.44lsvCrLfОТ2 () (Т3)galnevanCrLfОтпустить разжать пальцы (ОТ2)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(6) = "6" + vbTab +
                        "Фрезеровать 11 знаков" + vbTab +
                        "Протянуть руки к рукоятке и кнопке шпинделя" + vbTab +
                        "[1.008] {0.7} 3.36lsvCrLfПР (S50) (ОС1;К2;Т3)galnevanCrLfПротянуть руку (ПР)" + vbTab +
                        "8.979lsvCrLfПР (S300) (ОС1;К3;Т3)galnevanCrLfПротянуть руку (ПР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(7) = "7" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "2.4lsvCrLfВЗ () (Т3)galnevanCrLfВзяться (ВЗ)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab
        PrimerData(8) = "8" + vbTab +
                        "" + vbTab +
                        "Включить шпиндель" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(9) = "9" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "1.44lsvCrLfОТ2 () (Т3)galnevanCrLfОтпустить разжать пальцы (ОТ2)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(10) = "10" + vbTab +
                        "" + vbTab +
                        "Взяться за ручку управления" + vbTab +
                        "" + vbTab +
                        "5.82lsvCrLfПР (S150) (ОС1;К2;Т3)galnevanCrLfПротянуть руку (ПР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(11) = "11" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "2.4lsvCrLfВЗ () (Т3)galnevanCrLfВзяться (ВЗ)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(12) = "12" + vbTab +
                        "" + vbTab +
                        "Фрезеровать 11 знаков: нажать ручку управления 11 раз для обработки, повернуть рукоятку 11 раз для перехода к следующему знаку" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(13) = "13" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.74lsvCrLfПОР (l200;fi30;F1) (Т3)galnevanCrLfПовернуть рукоятку (ПОР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(14) = "14" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(15) = "15" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.74lsvCrLfПОР (l200;fi30;F1) (Т3)galnevanCrLfПовернуть рукоятку (ПОР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(16) = "16" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(17) = "17" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.74lsvCrLfПОР (l200;fi30;F1) (Т3)galnevanCrLfПовернуть рукоятку (ПОР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(18) = "18" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(19) = "19" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.74lsvCrLfПОР (l200;fi30;F1) (Т3)galnevanCrLfПовернуть рукоятку (ПОР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(20) = "20" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(21) = "21" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.74lsvCrLfПОР (l200;fi30;F1) (Т3)galnevanCrLfПовернуть рукоятку (ПОР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(22) = "22" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(23) = "23" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.74lsvCrLfПОР (l200;fi30;F1) (Т3)galnevanCrLfПовернуть рукоятку (ПОР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(24) = "24" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(25) = "25" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.74lsvCrLfПОР (l200;fi30;F1) (Т3)galnevanCrLfПовернуть рукоятку (ПОР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(26) = "26" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(27) = "27" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.74lsvCrLfПОР (l200;fi30;F1) (Т3)galnevanCrLfПовернуть рукоятку (ПОР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(28) = "28" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(29) = "29" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.74lsvCrLfПОР (l200;fi30;F1) (Т3)galnevanCrLfПовернуть рукоятку (ПОР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(30) = "30" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(31) = "31" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.74lsvCrLfПОР (l200;fi30;F1) (Т3)galnevanCrLfПовернуть рукоятку (ПОР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(32) = "32" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(33) = "33" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.74lsvCrLfПОР (l200;fi30;F1) (Т3)galnevanCrLfПовернуть рукоятку (ПОР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(34) = "34" + vbTab +
                        "" + vbTab +
                        "Отпустить" + vbTab +
                        "" + vbTab +
                        "1.44lsvCrLfОТ2 () (Т3)galnevanCrLfОтпустить разжать пальцы (ОТ2)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(35) = "35" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "1.44lsvCrLfОТ2 () (Т3)galnevanCrLfОтпустить разжать пальцы (ОТ2)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(36) = "36" + vbTab +
                        "" + vbTab +
                        "Выключить шпиндель" + vbTab +
                        "" + vbTab +
                        "6.349lsvCrLfПР (S150) (ОС1;К3;Т3)galnevanCrLfПротянуть руку (ПР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(37) = "37" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(38) = "38" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "1.44lsvCrLfОТ2 () (Т3)galnevanCrLfОтпустить разжать пальцы (ОТ2)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(39) = "39" + vbTab +
                        "" + vbTab +
                        "Отложить обработанный циферблат в тару" + vbTab +
                        "" + vbTab +
                        "8.197lsvCrLfПР (S250) (ОС1;К3;Т3)galnevanCrLfПротянуть руку (ПР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(40) = "40" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "2.766lsvCrLfВ (P1;l50) (ОС1;К2;У1;Т3)galnevanCrLfВзять предмет (В)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(41) = "41" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "10.339lsvCrLfП (S450;l50) (ОС1;К2;Т3)galnevanCrLfПереместить в пространстве (Р < 1 кг) (П)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(42) = "42" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.919lsvCrLfУП (P1;l50) (ОС1;ОР3;У1;Т3)galnevanCrLfУстановить на плоскость (УП)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(43) = "43" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "1.44lsvCrLfОТ2 () (Т3)galnevanCrLfОтпустить разжать пальцы (ОТ2)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""

        CLV.Rows.Clear()
        For c1 = 1 To 43
            Dim ColCount As Integer = 0     'текущий номер столбца ячейки
            Dim SimvPhrase As String = ""   'текущий символ фразы - временно
            CLV.Rows.Add()
            For iLen As Integer = 1 To Len(PrimerData(c1))
                If Mid(PrimerData(c1), iLen, 1) = vbTab Then
                    CLV.Item(ColCount, c1 - 1).Value = SimvPhrase.Replace("galnevanCrLf", vbCrLf).Replace("lsvCrLf", vbCrLf)
                    SimvPhrase = ""
                    ColCount += 1
                Else
                    SimvPhrase += Mid(PrimerData(c1), iLen, 1)
                End If
                ' Writing after every character fills the last field, as in PrimerGenerate.
                CLV.Item(ColCount, c1 - 1).Value = SimvPhrase.Replace("galnevanCrLf", vbCrLf).Replace("lsvCrLf", vbCrLf)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Loads sample 3: the same 43 rows as sample 2, with shorter moves in rows 1, 3 and 41 (S100
    ''' and S200 instead of S250 and S450) and their times.
    ''' </summary>
    Private Sub PrimerGenerate3()
        Dim PrimerData(100) As String
        PrimerData(1) = "1" + vbTab +
                        "Переместить деталь к станку" + vbTab +
                        "Взять циферблат и перенести к подставке" + vbTab +
                        "5.184lsvCrLfПР (S100) (ОС1;К3;Т3)galnevanCrLfПротянуть руку (ПР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(2) = "2" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "2.766lsvCrLfВ (P1;l50) (ОС1;К2;У1;Т3)galnevanCrLfВзять предмет (В)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(3) = "3" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "7.519lsvCrLfП (S200;l50) (ОС1;К3;Т3)galnevanCrLfПереместить в пространстве (Р < 1 кг) (П)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(4) = "4" + vbTab +
                        "Установить деталь на станке" + vbTab +
                        "Установить циферблат на станке" + vbTab +
                        "5.919lsvCrLfУП (P1;l50) (ОС1;ОР3;У1;Т3)galnevanCrLfУстановить на плоскость (УП)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(5) = "5" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "1.44lsvCrLfОТ2 () (Т3)galnevanCrLfОтпустить разжать пальцы (ОТ2)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(6) = "6" + vbTab +
                        "Фрезеровать 11 знаков" + vbTab +
                        "Протянуть руки к рукоятке и кнопке шпинделя" + vbTab +
                        "[1.008] {0.7} 3.36lsvCrLfПР (S50) (ОС1;К2;Т3)galnevanCrLfПротянуть руку (ПР)" + vbTab +
                        "8.979lsvCrLfПР (S300) (ОС1;К3;Т3)galnevanCrLfПротянуть руку (ПР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(7) = "7" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "2.4lsvCrLfВЗ () (Т3)galnevanCrLfВзяться (ВЗ)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab
        PrimerData(8) = "8" + vbTab +
                        "" + vbTab +
                        "Включить шпиндель" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(9) = "9" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "1.44lsvCrLfОТ2 () (Т3)galnevanCrLfОтпустить разжать пальцы (ОТ2)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(10) = "10" + vbTab +
                        "" + vbTab +
                        "Взяться за ручку управления" + vbTab +
                        "" + vbTab +
                        "5.82lsvCrLfПР (S150) (ОС1;К2;Т3)galnevanCrLfПротянуть руку (ПР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(11) = "11" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "2.4lsvCrLfВЗ () (Т3)galnevanCrLfВзяться (ВЗ)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(12) = "12" + vbTab +
                        "" + vbTab +
                        "Фрезеровать 11 знаков: нажать ручку управления 11 раз для обработки, повернуть рукоятку 11 раз для перехода к следующему знаку" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(13) = "13" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.74lsvCrLfПОР (l200;fi30;F1) (Т3)galnevanCrLfПовернуть рукоятку (ПОР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(14) = "14" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(15) = "15" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.74lsvCrLfПОР (l200;fi30;F1) (Т3)galnevanCrLfПовернуть рукоятку (ПОР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(16) = "16" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(17) = "17" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.74lsvCrLfПОР (l200;fi30;F1) (Т3)galnevanCrLfПовернуть рукоятку (ПОР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(18) = "18" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(19) = "19" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.74lsvCrLfПОР (l200;fi30;F1) (Т3)galnevanCrLfПовернуть рукоятку (ПОР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(20) = "20" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(21) = "21" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.74lsvCrLfПОР (l200;fi30;F1) (Т3)galnevanCrLfПовернуть рукоятку (ПОР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(22) = "22" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(23) = "23" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.74lsvCrLfПОР (l200;fi30;F1) (Т3)galnevanCrLfПовернуть рукоятку (ПОР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(24) = "24" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(25) = "25" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.74lsvCrLfПОР (l200;fi30;F1) (Т3)galnevanCrLfПовернуть рукоятку (ПОР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(26) = "26" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(27) = "27" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.74lsvCrLfПОР (l200;fi30;F1) (Т3)galnevanCrLfПовернуть рукоятку (ПОР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(28) = "28" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(29) = "29" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.74lsvCrLfПОР (l200;fi30;F1) (Т3)galnevanCrLfПовернуть рукоятку (ПОР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(30) = "30" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(31) = "31" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.74lsvCrLfПОР (l200;fi30;F1) (Т3)galnevanCrLfПовернуть рукоятку (ПОР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(32) = "32" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(33) = "33" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.74lsvCrLfПОР (l200;fi30;F1) (Т3)galnevanCrLfПовернуть рукоятку (ПОР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(34) = "34" + vbTab +
                        "" + vbTab +
                        "Отпустить" + vbTab +
                        "" + vbTab +
                        "1.44lsvCrLfОТ2 () (Т3)galnevanCrLfОтпустить разжать пальцы (ОТ2)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(35) = "35" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "1.44lsvCrLfОТ2 () (Т3)galnevanCrLfОтпустить разжать пальцы (ОТ2)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(36) = "36" + vbTab +
                        "" + vbTab +
                        "Выключить шпиндель" + vbTab +
                        "" + vbTab +
                        "6.349lsvCrLfПР (S150) (ОС1;К3;Т3)galnevanCrLfПротянуть руку (ПР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(37) = "37" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "3.6lsvCrLfНР () (Т3)galnevanCrLfНажать рукой без усилия (НР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(38) = "38" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "1.44lsvCrLfОТ2 () (Т3)galnevanCrLfОтпустить разжать пальцы (ОТ2)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(39) = "39" + vbTab +
                        "" + vbTab +
                        "Отложить обработанный циферблат в тару" + vbTab +
                        "" + vbTab +
                        "8.197lsvCrLfПР (S250) (ОС1;К3;Т3)galnevanCrLfПротянуть руку (ПР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(40) = "40" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "2.766lsvCrLfВ (P1;l50) (ОС1;К2;У1;Т3)galnevanCrLfВзять предмет (В)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(41) = "41" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "6.892lsvCrLfП (S200;l50) (ОС1;К2;Т3)galnevanCrLfПереместить в пространстве (Р < 1 кг) (П)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(42) = "42" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "5.919lsvCrLfУП (P1;l50) (ОС1;ОР3;У1;Т3)galnevanCrLfУстановить на плоскость (УП)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(43) = "43" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "1.44lsvCrLfОТ2 () (Т3)galnevanCrLfОтпустить разжать пальцы (ОТ2)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""

        CLV.Rows.Clear()
        For c1 = 1 To 43
            Dim ColCount As Integer = 0     'текущий номер столбца ячейки
            Dim SimvPhrase As String = ""   'текущий символ фразы - временно
            CLV.Rows.Add()
            For iLen As Integer = 1 To Len(PrimerData(c1))
                If Mid(PrimerData(c1), iLen, 1) = vbTab Then
                    CLV.Item(ColCount, c1 - 1).Value = SimvPhrase.Replace("galnevanCrLf", vbCrLf).Replace("lsvCrLf", vbCrLf)
                    SimvPhrase = ""
                    ColCount += 1
                Else
                    SimvPhrase += Mid(PrimerData(c1), iLen, 1)
                End If
                ' Writing after every character fills the last field, as in PrimerGenerate.
                CLV.Item(ColCount, c1 - 1).Value = SimvPhrase.Replace("galnevanCrLf", vbCrLf).Replace("lsvCrLf", vbCrLf)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Loads sample 4: 18 rows that use the leg and torso columns as well as the hands. Its "Х"
    ''' entries put P after S, as in "(S1;P1)", which is the form that KoeffSovm's ";P" search
    ''' expects.
    ''' </summary>
    Private Sub PrimerGenerate4()
        Dim PrimerData(20) As String
        PrimerData(1) = "1" + vbTab +
                        "Принести вал вторичный к месту сборки" + vbTab +
                        "Повернуться к контейнеру с валами" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "14.3lsvCrLfХ (S1;P1) (ОС1;СТ1;Т2)galnevanCrLfХодить без груза или с грузом (Х)" + vbTab +
                        "31.801lsvCrLfПТ (P1;fi180) (ОС1;Т2)galnevanCrLfПовернуть туловище (ПТ)" + vbTab
        PrimerData(2) = "2" + vbTab +
                        "" + vbTab +
                        "Взять вал" + vbTab +
                        "[0.871] {0.8} 4.356lsvCrLfПР (S100) (ОС1;К2;Т2)galnevanCrLfПротянуть руку (ПР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "16.5lsvCrLfНП () (Т2)galnevanCrLfНагнуться до пола (НП)" + vbTab
        PrimerData(3) = "3" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "7.187lsvCrLfВ (P3;l330) (ОС2;К2;У1;Т2)galnevanCrLfВзять предмет (В)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(4) = "4" + vbTab +
                        "" + vbTab +
                        "Перенести вал к месту сборки" + vbTab +
                        "[9.353] {0.2} 11.691lsvCrLfП (S150;P3;l330) (ОС2;К2;Т2)galnevanCrLfПереместить в пространстве (Р >= 1 кг) (П)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "18.7lsvCrLfВНП () (Т2)galnevanCrLfВыпрямиться от пола (ВНП)" + vbTab +
                        ""
        PrimerData(5) = "5" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "40.316lsvCrLfПТ (P3;fi180) (ОС2;Т2)galnevanCrLfПовернуть туловище (ПТ)" + vbTab +
                        ""
        PrimerData(6) = "6" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "11.691lsvCrLfП (S150;P3;l330) (ОС2;К2;Т2)galnevanCrLfПереместить в пространстве (Р >= 1 кг) (П)" + vbTab +
                        "" + vbTab +
                        "15.961lsvCrLfХ (S1;P3) (ОС1;СТ1;Т2)galnevanCrLfХодить без груза или с грузом (Х)" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(7) = "7" + vbTab +
                        "" + vbTab +
                        "Положить вал на стол" + vbTab +
                        "6.008lsvCrLfУП (P3;l330) (ОС2;ОР1;У1;Т2)galnevanCrLfУстановить на плоскость (УП)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(8) = "8" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "1.32lsvCrLfОТ2 () (Т2)galnevanCrLfОтпустить разжать пальцы (ОТ2)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(9) = "9" + vbTab +
                        "Установить шестерню на стол" + vbTab +
                        "Взять шестерню" + vbTab +
                        "5.227lsvCrLfПР (S100) (ОС2;К2;Т2)galnevanCrLfПротянуть руку (ПР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(10) = "10" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "6.378lsvCrLfВ (P3;l170) (ОС2;К2;У1;Т2)galnevanCrLfВзять предмет (В)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(11) = "11" + vbTab +
                        "" + vbTab +
                        "Перенести к месту сборки" + vbTab +
                        "14.758lsvCrLfП (S250;P3;l170) (ОС2;К2;Т2)galnevanCrLfПереместить в пространстве (Р >= 1 кг) (П)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(12) = "12" + vbTab +
                        "" + vbTab +
                        "Уложить на рабочий стол" + vbTab +
                        "9.401lsvCrLfУП (P3;l170) (ОС2;ОР2;У1;Т2)galnevanCrLfУстановить на плоскость (УП)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(13) = "13" + vbTab +
                        "Установить вал в отверстие шестерни" + vbTab +
                        "Взять и поднести вал к шестерне" + vbTab +
                        "" + vbTab +
                        "5.227lsvCrLfПР (S100) (ОС2;К2;Т2)galnevanCrLfПротянуть руку (ПР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(14) = "14" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "7.187lsvCrLfВ (P3;l330) (ОС2;К2;У1;Т2)galnevanCrLfВзять предмет (В)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(15) = "15" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "9.316lsvCrLfП (S100;P3;l330) (ОС2;К2;Т2)galnevanCrLfПереместить в пространстве (Р >= 1 кг) (П)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(16) = "16" + vbTab +
                        "" + vbTab +
                        "Установить вал в отверстие шестерни" + vbTab +
                        "" + vbTab +
                        "37.073lsvCrLfУО (P3;L110) (ОС2;ОР2;У1;П3;Т2)galnevanCrLfУстановить на вал или отверстие (УО)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(17) = "17" + vbTab +
                        "Переместить подсобранный вал к следующему рабочему месту" + vbTab +
                        "Передвинуть по столу двумя руками" + vbTab +
                        "[0] {1.0} 21.641lsvCrLfПП (S500;P6;l330) (ОС2;Т2)galnevanCrLfПереместить по поверхности (ПП)" + vbTab +
                        "21.641lsvCrLfПП (S500;P6;l330) (ОС2;Т2)galnevanCrLfПереместить по поверхности (ПП)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(18) = "18" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "[0] {1.0} 1.32lsvCrLfОТ2 () (Т2)galnevanCrLfОтпустить разжать пальцы (ОТ2)" + vbTab +
                        "1.32lsvCrLfОТ2 () (Т2)galnevanCrLfОтпустить разжать пальцы (ОТ2)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""

        CLV.Rows.Clear()
        For c1 = 1 To 18
            Dim ColCount As Integer = 0     'текущий номер столбца ячейки
            Dim SimvPhrase As String = ""   'текущий символ фразы - временно
            CLV.Rows.Add()
            For iLen As Integer = 1 To Len(PrimerData(c1))
                If Mid(PrimerData(c1), iLen, 1) = vbTab Then
                    CLV.Item(ColCount, c1 - 1).Value = SimvPhrase.Replace("galnevanCrLf", vbCrLf).Replace("lsvCrLf", vbCrLf)
                    SimvPhrase = ""
                    ColCount += 1
                Else
                    SimvPhrase += Mid(PrimerData(c1), iLen, 1)
                End If
                ' Writing after every character fills the last field, as in PrimerGenerate.
                CLV.Item(ColCount, c1 - 1).Value = SimvPhrase.Replace("galnevanCrLf", vbCrLf).Replace("lsvCrLf", vbCrLf)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Loads sample 5: 11 rows, split into cells in the same way as the other samples.
    ''' </summary>
    Private Sub PrimerGenerate5()
        Dim PrimerData(20) As String
        PrimerData(1) = "1" + vbTab +
                        "Принести вал вторичный и шестерню к месту сборки" + vbTab +
                        "Повернуться к контейнеру с валами и взять вал" + vbTab +
                        "[0.871] {0.8} 4.356lsvCrLfПР (S100) (ОС1;К2;Т2)galnevanCrLfПротянуть руку (ПР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "31.801lsvCrLfПТ (P1;fi180) (ОС1;Т2)galnevanCrLfПовернуть туловище (ПТ)" + vbTab
        PrimerData(2) = "2" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "7.187lsvCrLfВ (P3;l330) (ОС2;К2;У1;Т2)galnevanCrLfВзять предмет (В)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(3) = "3" + vbTab +
                        "" + vbTab +
                        "Взять шестерню" + vbTab +
                        "" + vbTab +
                        "5.227lsvCrLfПР (S100) (ОС2;К2;Т2)galnevanCrLfПротянуть руку (ПР)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(4) = "4" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "6.378lsvCrLfВ (P3;l170) (ОС2;К2;У1;Т2)galnevanCrLfВзять предмет (В)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(5) = "5" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "8.834lsvCrLfП (S100;P3;l170) (ОС2;К2;Т2)galnevanCrLfПереместить в пространстве (Р >= 1 кг) (П)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(6) = "6" + vbTab +
                        "" + vbTab +
                        "Перенести шестерню и вал к месту сборки" + vbTab +
                        "[13.788] {0.2} 17.235lsvCrLfП (S300;P3;l330) (ОС2;К2;Т2)galnevanCrLfПереместить в пространстве (Р >= 1 кг) (П)" + vbTab +
                        "[13.075] {0.2} 16.344lsvCrLfП (S300;P3;l170) (ОС2;К2;Т2)galnevanCrLfПереместить в пространстве (Р >= 1 кг) (П)" + vbTab +
                        "" + vbTab +
                        "23.156lsvCrLfПТ (P6;fi90) (ОС2;Т2)galnevanCrLfПовернуть туловище (ПТ)" + vbTab +
                        ""
        PrimerData(7) = "7" + vbTab +
                        "" + vbTab +
                        "Уложить шестерню на стол не отпуская руку" + vbTab +
                        "" + vbTab +
                        "9.401lsvCrLfУП (P3;l170) (ОС2;ОР2;У1;Т2)galnevanCrLfУстановить на плоскость (УП)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(8) = "8" + vbTab +
                        "Установить вал в отверствие шестерни" + vbTab +
                        "Подсобрать узел" + vbTab +
                        "13.734lsvCrLfП (S200;P3;l330) (ОС2;К2;Т2)galnevanCrLfПереместить в пространстве (Р >= 1 кг) (П)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(9) = "9" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "37.073lsvCrLfУО (P3;L110) (ОС2;ОР2;У1;П3;Т2)galnevanCrLfУстановить на вал или отверстие (УО)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(10) = "10" + vbTab +
                        "Передать на следующее рабочее место" + vbTab +
                        "" + vbTab +
                        "[0] {1.0} 19.099lsvCrLfПП (S400;P6;l330) (ОС2;Т2)galnevanCrLfПереместить по поверхности (ПП)" + vbTab +
                        "19.099lsvCrLfПП (S400;P6;l330) (ОС2;Т2)galnevanCrLfПереместить по поверхности (ПП)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""
        PrimerData(11) = "11" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        "[0] {1.0} 1.32lsvCrLfОТ2 () (Т2)galnevanCrLfОтпустить разжать пальцы (ОТ2)" + vbTab +
                        "1.32lsvCrLfОТ2 () (Т2)galnevanCrLfОтпустить разжать пальцы (ОТ2)" + vbTab +
                        "" + vbTab +
                        "" + vbTab +
                        ""

        CLV.Rows.Clear()
        For c1 = 1 To 11
            Dim ColCount As Integer = 0     'текущий номер столбца ячейки
            Dim SimvPhrase As String = ""   'текущий символ фразы - временно
            CLV.Rows.Add()
            For iLen As Integer = 1 To Len(PrimerData(c1))
                If Mid(PrimerData(c1), iLen, 1) = vbTab Then
                    CLV.Item(ColCount, c1 - 1).Value = SimvPhrase.Replace("galnevanCrLf", vbCrLf).Replace("lsvCrLf", vbCrLf)
                    SimvPhrase = ""
                    ColCount += 1
                Else
                    SimvPhrase += Mid(PrimerData(c1), iLen, 1)
                End If
                ' Writing after every character fills the last field, as in PrimerGenerate.
                CLV.Item(ColCount, c1 - 1).Value = SimvPhrase.Replace("galnevanCrLf", vbCrLf).Replace("lsvCrLf", vbCrLf)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Each sample item asks for confirmation, loads its sample, runs CALC and Renum, and sets the
    ''' file-name label back to its placeholder, so a later save suggests "Без имени.bsm".
    ''' </summary>
    Private Sub Primer01_Click(sender As Object, e As EventArgs) Handles Primer01.Click
        ContextMenuStrip2.Hide()
        '
        If MsgBox("Текущие данные будут замены стандартным примером №1 Карты трудового процесса. Описание стандартных примеров с необходимыми пояснениями приведены в соответствующем разделе инструкций." + vbCrLf +
                  "Вы уверены, что хотите продолжить?",
                  vbYesNo, "Осторожно") = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            PrimerGenerate()
            ' CALC replaces the prefixes written into the sample texts with newly computed ones,
            ' because it first strips everything up to "}".
            CALC()
            Renum()
            Lbl_FileName.Text = "имя файла не задавалось"
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Same steps as Primer01_Click, with sample 2.
    ''' </summary>
    Private Sub Primer2_Click(sender As Object, e As EventArgs) Handles Primer2.Click
        '
        ContextMenuStrip2.Hide()
        '
        If MsgBox("Текущие данные будут замены стандартным примером №2 Карты трудового процесса. Описание стандартных примеров с необходимыми пояснениями приведены в соответствующем разделе инструкций." + vbCrLf +
                  "Вы уверены, что хотите продолжить?",
                  vbYesNo, "Осторожно") = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            PrimerGenerate2()
            CALC()
            Renum()
            Lbl_FileName.Text = "имя файла не задавалось"
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Same steps as Primer01_Click, with sample 3.
    ''' </summary>
    Private Sub Primer3_Click(sender As Object, e As EventArgs) Handles Primer3.Click
        '
        ContextMenuStrip2.Hide()
        '
        If MsgBox("Текущие данные будут замены стандартным примером №3 Карты трудового процесса. Описание стандартных примеров с необходимыми пояснениями приведены в соответствующем разделе инструкций." + vbCrLf +
                  "Вы уверены, что хотите продолжить?",
                  vbYesNo, "Осторожно") = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            PrimerGenerate3()
            CALC()
            Renum()
            Lbl_FileName.Text = "имя файла не задавалось"
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Same steps as Primer01_Click, with sample 4.
    ''' </summary>
    Private Sub Primer4_Click(sender As Object, e As EventArgs) Handles Primer4.Click
        '
        ContextMenuStrip2.Hide()
        '
        If MsgBox("Текущие данные будут замены стандартным примером №4 Карты трудового процесса. Описание стандартных примеров с необходимыми пояснениями приведены в соответствующем разделе инструкций." + vbCrLf +
                  "Вы уверены, что хотите продолжить?",
                  vbYesNo, "Осторожно") = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            PrimerGenerate4()
            CALC()
            Renum()
            Lbl_FileName.Text = "имя файла не задавалось"
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Same steps as Primer01_Click, with sample 5.
    ''' </summary>
    Private Sub Primer5_Click(sender As Object, e As EventArgs) Handles Primer5.Click
        '
        ContextMenuStrip2.Hide()
        '
        If MsgBox("Текущие данные будут замены стандартным примером №5 Карты трудового процесса. Описание стандартных примеров с необходимыми пояснениями приведены в соответствующем разделе инструкций." + vbCrLf +
                  "Вы уверены, что хотите продолжить?",
                  vbYesNo, "Осторожно") = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            PrimerGenerate5()
            CALC()
            Renum()
            Lbl_FileName.Text = "имя файла не задавалось"
            Me.Cursor = Cursors.Default
        End If
    End Sub

End Class
