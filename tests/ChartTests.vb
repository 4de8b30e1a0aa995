''' <summary>
''' Tests of the chart form, each opened in test mode through Ui.OpenChart and run on the UI thread
''' by Ui.Run. Each test drives the form as a user would: through its context menu, through keys
''' raised via OnKeyDown, through the Examples menu or through a private method called by
''' reflection. Every expected message box is answered by button text queued in advance. The tests
''' then read the grid CLV, where a motion cell holds three lines (time, code, element name), column
''' 8 holds the row total and Lbl_Norma holds the norm.
''' </summary>
Public Class ChartTests
    <Fact>
    Public Sub MotionCellEditedThroughTheCalculatorGetsTheNormAndChangesTheTotals()
        Ui.Run(Sub()
                   Dim chart = Ui.OpenChart()
                   Dim calc = Ui.EditCell(chart, 4, 1)
                   Assert.True(calc.Visible)
                   calc.Spis.SelectedItem = "Взять предмет (В)"
                   ' Moving the chart's current cell while the calculator is open does not move
                   ' the result, which the assertions below still find in cell (4, 1).
                   chart.CLV.CurrentCell = chart.CLV(2, 5)
                   ' Closing the calculator asks a question, and the No is queued first because
                   ' the box is modal and only the timer in Ui can click it; the calculator stays
                   ' open and the cell stays empty.
                   Ui.Answer("No")
                   calc.Close()
                   Assert.True(calc.Visible)
                   Assert.Equal("", chart.CLV(4, 1).Value & "")
                   Ui.Answer("Yes")
                   Ui.Click(calc.Button1)
                   Ui.Click(Forms.Main.Label3)
                   ' The code line is written without the spaces shown in the calculator's Kod.
                   ' The norm of 1.921 thousandths of a minute is 1.921 × 60 / 1000 = 0.11526 s,
                   ' shown as 0.115.
                   Assert.Equal("1.921" & vbCrLf & "В (P1;l50) (ОС1;К1;У1;Т1)" & vbCrLf & "Взять предмет (В)", chart.CLV(4, 1).Value)
                   Assert.Equal("1.921 т.д.м.", chart.CLV(8, 1).Value)
                   Assert.Equal("Норматив времени = 0.115 сек. (1.921 т.д.м.)", chart.Lbl_Norma.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub OpensWithNineEmptyRowsAndTestModeShutsSaveOpenNewAndTheRowKeys()
        Ui.Run(Sub()
                   Dim chart = Ui.OpenChart()
                   Assert.Same(Forms.StartForm, chart.MdiParent)
                   ' Seen(0) is the licence prompt answered in OpenChart: its three buttons from
                   ' left to right, then its title.
                   Assert.StartsWith("Мобильный|Интернет|ТЕСТОВЫЙ: НУЖЕН ЛИЦЕНЗИОННЫЙ КЛЮЧ", Ui.Seen(0))
                   Assert.Equal(9, chart.CLV.Rows.Count)
                   Assert.Equal("9", chart.CLV(0, 8).Value)
                   Assert.Equal("Норматив времени = 0.000 сек. (0.000 т.д.м.)", chart.Lbl_Norma.Text)
                   Assert.True(chart.Label2.Visible)
                   ' In test mode the save, open and clear-table images are disabled and drawn
                   ' nearly transparent, with alpha at most 60 at pixel (5, 5).
                   For Each img In {chart.Img_Save, chart.Img_Open, chart.Img_ClearTable}
                       Assert.False(img.Enabled)
                       Assert.InRange(CType(img.Image, Bitmap).GetPixel(5, 5).A, 0, 60)
                   Next
                   chart.ActiveControl = chart.CLV
                   Dim open = Application.OpenForms.Count
                   ' Each of these keys must do nothing in test mode: the row count stays 9 and
                   ' the unchanged OpenForms count shows that no form opened.
                   For Each key In {Keys.Control Or Keys.S, Keys.Control Or Keys.L, Keys.Alt Or Keys.Insert, Keys.Control Or Keys.Insert, Keys.Control Or Keys.Delete}
                       Ui.Raise(chart, "OnKeyDown", New KeyEventArgs(key))
                   Next
                   Assert.Equal(9, chart.CLV.Rows.Count)
                   Assert.Equal(open, Application.OpenForms.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub RowsWithOneLineAreTallEnoughForTheirTextToBeDrawn()
        Ui.Run(Sub()
                   Dim chart = Ui.OpenChart()
                   chart.CLV(1, 0).Value = "Test op"
                   ' The grid is drawn to a bitmap, and each cell's rectangle must hold at least
                   ' one dark pixel (red below 100), which shows that its text was drawn and not
                   ' cut off by a short row.
                   Dim bmp As New Bitmap(chart.CLV.Width, chart.CLV.Height)
                   chart.CLV.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
                   For Each c In {chart.CLV(0, 0), chart.CLV(1, 0), chart.CLV(0, 8)}
                       Dim r = chart.CLV.GetCellDisplayRectangle(c.ColumnIndex, c.RowIndex, False)
                       Assert.Contains(Enumerable.Range(r.Left, r.Width).SelectMany(Function(x) Enumerable.Range(r.Top, r.Height).Select(Function(y) bmp.GetPixel(x, y).R)), Function(red) red < 100)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub TextColumnsAreEditedInPlace()
        Ui.Run(Sub()
                   Dim chart = Ui.OpenChart()
                   chart.CLV.CurrentCell = chart.CLV(1, 0)
                   ' On text column 1 the Edit item starts in-place editing instead of opening the
                   ' calculator.
                   Ui.MenuClick(chart.ContextMenuStrip1, chart.Menu_Edit)
                   Assert.True(chart.CLV.IsCurrentCellInEditMode)
                   chart.CLV.EditingControl.Text = "Подготовка"
                   chart.CLV.EndEdit()
                   Assert.Equal("Подготовка", chart.CLV(1, 0).Value)
                   Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(f) TypeOf f Is Elements_Layout)
               End Sub)
    End Sub

    <Fact>
    Public Sub MenuAddsRowsAboveAndBelowAndDeletesTheCurrentOne()
        Ui.Run(Sub()
                   Dim chart = Ui.OpenChart()
                   Ui.LoadExample(chart, 1)
                   chart.CLV.CurrentCell = chart.CLV(2, 1)
                   ' Add above on row 1 inserts an empty row, pushes «Взять вал» to row 2 and
                   ' renumbers column 0, so row 8 now reads "9".
                   Ui.MenuClick(chart.ContextMenuStrip1, chart.Menu_AddSverhu)
                   Assert.Equal(9, chart.CLV.Rows.Count)
                   Assert.Equal("", chart.CLV(2, 1).Value & "")
                   Assert.Equal("Взять вал", chart.CLV(2, 2).Value)
                   Assert.Equal("9", chart.CLV(0, 8).Value)
                   chart.CLV.CurrentCell = chart.CLV(2, 8)
                   Ui.MenuClick(chart.ContextMenuStrip1, chart.Menu_AddSnizu)
                   Assert.Equal(10, chart.CLV.Rows.Count)
                   Assert.Equal("10", chart.CLV(0, 9).Value)
                   chart.CLV.CurrentCell = chart.CLV(2, 0)
                   ' Add below on row 0 inserts at row 1, so «Взять вал» moves to row 3 and the
                   ' grid has 11 rows.
                   Ui.MenuClick(chart.ContextMenuStrip1, chart.Menu_AddSnizu)
                   Assert.Equal("", chart.CLV(2, 1).Value & "")
                   Assert.Equal("Взять вал", chart.CLV(2, 3).Value)

                   Dim norm = chart.Lbl_Norma.Text
                   chart.CLV.CurrentCell = chart.CLV(2, 3)
                   ' Delete asks for confirmation. After Yes the next row moves up, the numbers
                   ' close the gap, the count returns to 10, and the norm changes because the
                   ' deleted motion leaves the total.
                   Ui.Answer("Yes")
                   Ui.MenuClick(chart.ContextMenuStrip1, chart.Menu_DeleteStroku)
                   Assert.Equal(10, chart.CLV.Rows.Count)
                   Assert.Equal("Взять шестерню", chart.CLV(2, 3).Value)
                   Assert.Equal("4", chart.CLV(0, 3).Value)
                   Assert.NotEqual(norm, chart.Lbl_Norma.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub CellsAreClearedCopiedAndPastedByTheColumnRules()
        Ui.Run(Sub()
                   Dim chart = Ui.OpenChart()
                   Ui.LoadExample(chart, 1)
                   Dim copied As String = chart.CLV(3, 1).Value
                   chart.CLV.CurrentCell = chart.CLV(3, 1)
                   Ui.MenuClick(chart.ContextMenuStrip1, chart.Menu_CopyCell)

                   chart.CLV.CurrentCell = chart.CLV(4, 1)
                   ' Pasting makes the two hand cells of row 1 equal, so the recalculation marks
                   ' column 3 with reduction 0 and coefficient 1.0, as the overlap test does for 5
                   ' and 5.
                   Ui.MenuClick(chart.ContextMenuStrip1, chart.Menu_PasteCell)
                   Assert.Equal(copied, chart.CLV(4, 1).Value)
                   Assert.Equal("[0] {1.0} " & copied, chart.CLV(3, 1).Value)

                   ' Hand data pasted into column 6 is refused with a message answered OK, and the
                   ' cell stays empty.
                   Ui.Answer("OK")
                   chart.CLV.CurrentCell = chart.CLV(6, 1)
                   Ui.MenuClick(chart.ContextMenuStrip1, chart.Menu_PasteCell)
                   Assert.Equal("", chart.CLV(6, 1).Value & "")
                   Assert.Contains("Сюда нельзя вставить данные для рук!", Ui.Seen.Last())

                   Dim kept As String = chart.CLV(4, 2).Value
                   Ui.Answer("No")
                   chart.CLV.CurrentCell = chart.CLV(4, 2)
                   Ui.MenuClick(chart.ContextMenuStrip1, chart.Menu_PasteCell)
                   Assert.Equal(kept, chart.CLV(4, 2).Value)
                   Assert.Contains("Заменить данные", Ui.Seen.Last())

                   ' Clearing the partner motion makes the recalculation drop the prefix from (3,
                   ' 1), leaving the copied text; once both cells are cleared, the row total is
                   ' emptied too.
                   Ui.Answer("Yes")
                   chart.CLV.CurrentCell = chart.CLV(4, 1)
                   Ui.MenuClick(chart.ContextMenuStrip1, chart.Menu_ClearCell)
                   Assert.Equal("", chart.CLV(4, 1).Value & "")
                   Assert.Equal(copied, chart.CLV(3, 1).Value)
                   Ui.Answer("Yes")
                   chart.CLV.CurrentCell = chart.CLV(3, 1)
                   Ui.MenuClick(chart.ContextMenuStrip1, chart.Menu_ClearCell)
                   Assert.Equal("", chart.CLV(8, 1).Value & "")

                   chart.ActiveControl = chart.CLV
                   chart.CLV.CurrentCell = chart.CLV(6, 0)
                   Ui.Raise(chart, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.C))
                   chart.CLV.CurrentCell = chart.CLV(6, 2)
                   Ui.Raise(chart, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.V))
                   Assert.Equal(chart.CLV(6, 0).Value, chart.CLV(6, 2).Value)
                   ' Cell (4, 1) was cleared above, so this copies an empty cell. Ctrl+V then
                   ' leaves (6, 2) holding the trunk value, and no message box may appear, since
                   ' none is answered.
                   chart.CLV.CurrentCell = chart.CLV(4, 1)
                   Ui.MenuClick(chart.ContextMenuStrip1, chart.Menu_CopyCell)
                   chart.CLV.CurrentCell = chart.CLV(6, 2)
                   Ui.Raise(chart, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.V))
                   Assert.Equal(chart.CLV(6, 0).Value, chart.CLV(6, 2).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub EachExampleFillsTheChartAndItsNormShows()
        Ui.Run(Sub()
                   Dim chart = Ui.OpenChart()
                   ' Each pair is an example number and its row count, and the last row's number
                   ' equals the count. The pattern requires three decimals and a nonzero total.
                   For Each ex In {({1, 8}), ({2, 43}), ({3, 43}), ({4, 18}), ({5, 11})}
                       Ui.LoadExample(chart, ex(0))
                       Assert.Equal(ex(1), chart.CLV.Rows.Count)
                       Assert.Equal(CStr(ex(1)), chart.CLV(0, ex(1) - 1).Value)
                       Assert.Matches("^Норматив времени = \d+\.\d{3} сек\. \([1-9]\d*\.\d{3} т\.д\.м\.\)$", chart.Lbl_Norma.Text)
                   Next
                   ' Loading example 1 after the others restores its exact figures, so each load
                   ' replaces the table. 187.584 × 0.06 = 11.255 s, and the trunk motion 24.336
                   ' with coefficient 0.2 counts 24.336 × 0.8 = 19.469.
                   Ui.LoadExample(chart, 1)
                   Assert.Equal("Норматив времени = 11.255 сек. (187.584 т.д.м.)", chart.Lbl_Norma.Text)
                   Assert.Equal("58.877 т.д.м.", chart.CLV(8, 3).Value)
                   Assert.StartsWith("[19.469] {0.2} 24.336" & vbCrLf & "ПТ (P5;fi90)", chart.CLV(6, 3).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub OverlapReducesTheShorterMotionByTheTableCoefficientOnce()
        Ui.Run(Sub()
                   Dim chart = Ui.OpenChart()
                   Dim cell = Function(time As String, code As String) time & vbCrLf & code & " (Т3)" & vbCrLf & "name"
                   ' Each entry gives column, row, time and code. Columns 3 and 4 take hand codes,
                   ' 5 legs and 6 trunk; rows 3 and 7 stay empty.
                   Dim rows = {({3, 0, "3.36", "ПР (S50)"}), ({4, 0, "8.979", "ПР (S300)"}),
                               ({3, 1, "5", "ПР (S100)"}), ({4, 1, "5", "ПР (S100)"}),
                               ({5, 2, "13", "Х (S1;P1)"}), ({3, 2, "5", "П (S100;l50)"}),
                               ({5, 8, "13", "Х (S1;P10)"}), ({3, 8, "5", "П (S100;l50)"}),
                               ({6, 4, "10", "ПТ (P1;fi90)"}), ({3, 4, "5", "ПР (S100)"}),
                               ({6, 5, "10", "ПТ (P5;fi90)"}), ({3, 5, "5", "ПР (S100)"}),
                               ({6, 6, "10", "ПТ (P1;fi90)"}), ({3, 6, "5", "ПОТ (S100;P1;l50)"})}
                   For Each r In rows
                       chart.CLV(r(0), r(1)).Value = cell(r(2), r(3))
                   Next
                   ' A second CALC must give the same values, so the reduction is applied once and
                   ' the prefix never stacks.
                   For pass = 1 To 2
                       Ui.Call(chart, "CALC")
                       ' The shorter motion gets "[reduced] {coefficient}", where reduced = time ×
                       ' (1 − coefficient), here 3.36 × 0.3 = 1.008. The row total is 8.979 +
                       ' 1.008 = 9.987.
                       Assert.Equal("[1.008] {0.7} " & cell("3.36", "ПР (S50)"), chart.CLV(3, 0).Value)
                       Assert.Equal("9.987 т.д.м.", chart.CLV(8, 0).Value)
                       Assert.Equal("[0] {1.0} " & cell("5", "ПР (S100)"), chart.CLV(3, 1).Value)
                       Assert.Equal("5.000 т.д.м.", chart.CLV(8, 1).Value)
                       ' Walking with P1 beside П gives no prefix, while with P10 the hand motion
                       ' gets 0.5, so the total is 13 + 5 × 0.5 = 15.5.
                       Assert.Equal(cell("5", "П (S100;l50)"), chart.CLV(3, 2).Value)
                       Assert.Equal("[2.5] {0.5} " & cell("5", "П (S100;l50)"), chart.CLV(3, 8).Value)
                       Assert.Equal("15.500 т.д.м.", chart.CLV(8, 8).Value)
                       Assert.Equal("[1] {0.8} " & cell("5", "ПР (S100)"), chart.CLV(3, 4).Value)
                       Assert.Equal("[2.5] {0.5} " & cell("5", "ПР (S100)"), chart.CLV(3, 5).Value)
                       Assert.Equal(cell("5", "ПОТ (S100;P1;l50)"), chart.CLV(3, 6).Value)
                       ' Rows without a prefix add both motions in full: 9.987 + 5 + 18 + 15.5 +
                       ' 11 + 12.5 + 15 = 86.987, and 86.987 × 0.06 = 5.219 s.
                       Assert.Equal("Норматив времени = 5.219 сек. (86.987 т.д.м.)", chart.Lbl_Norma.Text)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub ExportWritesAnExcelXmlFileWithTheChartsRows()
        Ui.Run(Sub()
                   Dim chart = Ui.OpenChart()
                   Ui.LoadExample(chart, 1)
                   ' Quotes, an ampersand and angle brackets must come back unchanged from the
                   ' parsed file.
                   chart.CLV(1, 0).Value = "Узел ""A"" & <B>"
                   ' Save answers the file dialog, and the file is written to the temporary folder
                   ' that FreshStart made current.
                   Ui.Answer("Save")
                   Ui.Click(chart.Img_XLSFile)
                   Dim doc = XDocument.Load("Без имени.xml")
                   Dim ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
                   Dim rows = doc.Descendants(ss + "Row").Select(Function(r) r.Elements(ss + "Cell").Select(Function(c) c.Value).ToList()).ToList()
                   Assert.Equal("Карта Без имени", doc.Descendants(ss + "Worksheet").Single().Attribute(ss + "Name").Value)
                   Assert.Equal({"КАРТА ТРУДОВОГО ПРОЦЕССА"}, rows(0))
                   Assert.Equal("Левая рука", rows(1)(3))
                   ' The file holds a title row, a header row, the eight rows of example 1 and a
                   ' norm row.
                   Assert.Equal(2 + 8 + 1, rows.Count)
                   Assert.Equal({"1", "Узел ""A"" & <B>", "Протянуть руки"}, rows(2).Take(3))
                   ' An XML parser turns CR LF in text into LF, so the grid text is compared after
                   ' that change.
                   Assert.Equal(chart.CLV(3, 0).Value.Replace(vbCrLf, vbLf), rows(2)(3))
                   Assert.Equal("8", rows(9)(0))
                   Assert.Equal({chart.Lbl_Norma.Text}, rows(10))
               End Sub)
    End Sub

    <Fact>
    Public Sub ColumnWidthsAreKeptPerUserAndAMalformedFileIsIgnored()
        Ui.Run(Sub()
                   Dim chart = Ui.OpenChart()
                   chart.CLV.Columns(1).Width = 150
                   chart.CLV.Columns(6).Width = 120
                   ' Closing after Yes writes the widths to the per-user file as nine numbers,
                   ' each followed by ";", then "#".
                   Ui.Answer("Yes")
                   chart.Close()
                   Dim ini = "c:\programdata\БСМ-1\" & Environment.UserName & ".ini"
                   Assert.Matches("^(\d+;){9}#$", IO.File.ReadAllText(ini))

                   ' The chart is read again from My.Forms because reopening gives a fresh
                   ' instance, which takes its widths from the file; column 2 keeps its default of
                   ' 200.
                   Ui.Answer("ТЕСТОВЫЙ", "OK")
                   Ui.Click(Forms.Main.Label3)
                   chart = Forms.NewProcessTable_Activity
                   Assert.Equal({150, 200, 120}, {chart.CLV.Columns(1).Width, chart.CLV.Columns(2).Width, chart.CLV.Columns(6).Width})

                   Ui.Answer("Yes")
                   chart.Close()
                   ' A malformed file is ignored, and column 1 gets its default of 200 back.
                   IO.File.WriteAllText(ini, "25;150;x#")
                   Ui.Answer("ТЕСТОВЫЙ", "OK")
                   Ui.Click(Forms.Main.Label3)
                   Assert.Equal(200, Forms.NewProcessTable_Activity.CLV.Columns(1).Width)
               End Sub)
    End Sub
End Class
