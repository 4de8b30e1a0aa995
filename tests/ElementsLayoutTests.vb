''' <summary>
''' Tests of the element calculator, opened either from Main's general list through OpenLookUp or
''' from a chart cell through Ui.EditCell. They check which elements each body part's list offers
''' and the norm and code shown for a chosen element and its factors. They also check how factor
''' input is clamped and cleaned, the crowding options, and what the calculator passes back to Main.
''' </summary>
Public Class ElementsLayoutTests
    ''' <summary>Opens the general list from Main and answers the licence prompt with «ТЕСТОВЫЙ».</summary>
    Private Shared Function OpenLookUp() As Elements_Layout
        ' The licence answer is queued before the click because the prompt is modal and appears
        ' during OnClick.
        Ui.FreshStart()
        Ui.Answer("ТЕСТОВЫЙ", "OK")
        Ui.Click(Forms.Main.Label1)
        Return Forms.Elements_Layout
    End Function

    <Fact>
    Public Sub LookUpFromMainPromptsForTheLicenceThenFollowsTheElementAndConditionsAndBackCloses()
        Ui.Run(Sub()
                   Dim calc = OpenLookUp()
                   Assert.Same(Forms.StartForm, calc.MdiParent)
                   Assert.StartsWith("Мобильный|Интернет|ТЕСТОВЫЙ: ", Ui.Seen(0))
                   ' Opened from Main there is no cell to fill, so Button1 is hidden and Button2
                   ' reads «Назад».
                   Assert.False(calc.et_S.Enabled)
                   Assert.True(calc.Label2.Visible)
                   Assert.False(calc.Button1.Visible)
                   Assert.Equal("Назад", calc.Button2.Text)
                   Assert.Equal(42, calc.Spis.Items.Count)

                   calc.Spis.SelectedItem = "Взять предмет (В)"
                   Assert.StartsWith(Forms.Main.k(20, 15), calc.Opis.Text)
                   Assert.Equal("Н = 1.921 тыс.долей мин.", calc.Norma.Text)
                   Assert.Equal("В (P1; l50) (ОС1; К1; У1; Т1)", calc.Kod.Text)
                   ' Ser_CB at index 3 multiplies the norm by 1.4: 1.921 × 1.4 = 2.689, and PO
                   ' ends with that factor.
                   calc.Ser_CB.SelectedIndex = 3
                   Assert.Equal("Н = 2.689 тыс.долей мин.", calc.Norma.Text)
                   Assert.EndsWith(" * 1.4", calc.PO.Text)

                   ' Back only hides the calculator and passes no time to Main, so eVrem stays 0.
                   Ui.Click(calc.Button2)
                   Assert.False(calc.Visible)
                   Assert.Equal(0.0!, Forms.Main.eVrem)
               End Sub)
    End Sub

    <Fact>
    Public Sub FactorsAreClampedToTheirRangeAndCleanedToDigits()
        Ui.Run(Sub()
                   Dim calc = OpenLookUp()
                   ' The range comes from this label's text, here 25 to 750.
                   calc.Lab_P1.Text = "[ 25...750 ]"
                   ' Each pair is input and result: below the range gives 25, above gives 750,
                   ' empty or blank gives the minimum, and the comma decimal 100,6 rounds to 101.
                   For Each c In {({"10", "25"}), ({"2500", "750"}), ({"", "25"}), ({"  ", "25"}), ({"100,6", "101"})}
                       calc.et_S.Text = c(0)
                       Ui.Call(calc, "MaxMinFilter", calc.Lab_P1, calc.et_S)
                       Assert.Equal(c(1), calc.et_S.Text)
                   Next
                   ' TextBoxChistka turns the comma into a point and drops the spaces and letters;
                   ' a blank entry is left as it is.
                   calc.et_S.Text = " 1,5 мм"
                   calc.TextBoxChistka(calc.et_S)
                   Assert.Equal("1.5", calc.et_S.Text)
                   calc.et_S.Text = "  "
                   calc.TextBoxChistka(calc.et_S)
                   Assert.Equal("  ", calc.et_S.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub WalkingOffersTwoCrowdingOptionsAndOtherElementsThree()
        Ui.Run(Sub()
                   Dim calc = OpenLookUp()
                   calc.Spis.SelectedItem = "Ходить без груза или с грузом (Х)"
                   ' Walking has two crowding options and shows their panel, the second putting
                   ' СТ2 in the code; ППИ offers three.
                   Assert.Equal(2, calc.Stesn_CB.Items.Count)
                   Assert.True(calc.P_Stesn.Visible)
                   calc.Stesn_CB.SelectedIndex = 1
                   Assert.Contains("СТ2", calc.Kod.Text)
                   calc.Spis.SelectedItem = "Переместить инструмент по обрабатываемой поверхности (ППИ)"
                   Assert.Equal(3, calc.Stesn_CB.Items.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub CrowdingIsCountedFromItsFirstOptionWhenTheListOpensAfterACrowdedCellWithNoSelection()
        Ui.Run(Sub()
                   Dim chart = Ui.OpenChart()
                   ' A crowded СТ2 cell is opened, and its editor is closed with Back and Yes
                   ' before the general list is opened.
                   chart.CLV(3, 0).Value = "5" & vbCrLf & "ВРР (S100) (СТ2;Т1)" & vbCrLf & "Вращать рукой (ВРР)"
                   Ui.Answer("Yes")
                   Ui.Click(Ui.EditCell(chart, 3, 0).Button2)
                   Ui.Click(Forms.Main.Label1)
                   Dim calc = Forms.Elements_Layout
                   calc.Spis.SelectedItem = "Вращать рукой (ВРР)"
                   ' Crowding starts again from its first option, СТ1, and is not carried over
                   ' from the cell.
                   Assert.Equal(0, calc.Stesn_CB.SelectedIndex)
                   Assert.Contains("СТ1; ", calc.Kod.Text)
               End Sub)
    End Sub
    <Fact>
    Public Sub EditFromAChartCellPresetsItsFactorsAndConditionsAndGivesTheCellsNormAndCode()
        Ui.Run(Sub()
                   Dim chart = Ui.OpenChart()
                   Ui.LoadExample(chart, 1)
                   Dim lines = Split(chart.CLV(3, 3).Value, vbCrLf)
                   Dim calc = Ui.EditCell(chart, 3, 3)
                   Assert.Equal("Движения рук. Микроэлемент:", calc.Label1.Text)
                   Assert.True(calc.Button1.Visible)
                   Assert.Equal(lines(2), calc.Spis.SelectedItem)
                   Assert.Equal({"700", "3", "330"}, {calc.et_S.Text, calc.et_P.Text, calc.et_Lmal.Text})
                   Assert.Equal({0, 1, 3}, {calc.Ostor_CB.SelectedIndex, calc.Contr_CB.SelectedIndex, calc.Ser_CB.SelectedIndex})
                   Assert.Equal("Н = " & lines(0) & " тыс.долей мин.", calc.Norma.Text)
                   Assert.Equal(lines(1), Forms.Main.eCod)
               End Sub)
    End Sub

    <Fact>
    Public Sub EachBodyPartColumnListsOnlyThatPartsElements()
        Ui.Run(Sub()
                   Dim chart = Ui.OpenChart()
                   ' Each entry gives column, heading, list size and first item for hands, legs,
                   ' trunk and eyes; 27 + 6 + 7 + 2 = 42, the size of the general list.
                   For Each g In {({"3", "Движения рук. Микроэлемент:", "27", "Протянуть руку (ПР)"}),
                                  ({"5", "Движения ног. Микроэлемент:", "6", "Ходить без груза или с грузом (Х)"}),
                                  ({"6", "Движения туловища. Микроэлемент:", "7", "Повернуть туловище (ПТ)"}),
                                  ({"7", "Движения глаз. Микроэлемент:", "2", "Перевести взгляд (ПВ)"})}
                       Dim calc = Ui.EditCell(chart, CInt(g(0)), 0)
                       Assert.Equal(g(1), calc.Label1.Text)
                       Assert.Equal(CInt(g(2)), calc.Spis.Items.Count)
                       Assert.Equal(g(3), calc.Spis.Items(0))
                       Assert.All(calc.Spis.Items.Cast(Of String)(), Sub(item) Assert.Contains(item, Forms.Main.NAM))
                       ' Each editor is closed with Back, answered Yes, before the next column is
                       ' opened.
                       Ui.Answer("Yes")
                       Ui.Click(calc.Button2)
                   Next
               End Sub)
    End Sub
End Class
