''' <summary>
''' Lets the user pick one micro-element movement, enter its measured parameters and factor choices,
''' and computes a time norm. The norm is a base value times powers of the parameters times factor
''' coefficients. Load fills the list filtered by Main.eGruppa, copies the saved values from Main
''' into the inputs and calls Calc once. After that, each list or combo change, and each Enter or
''' focus loss in a parameter box, calls Calc again. Calc looks up the selected name in Main.NAM,
''' reads that row from Main.k and Main.a, stacks the visible panels, and writes the result, code
''' and name to Main.eVrem, Main.eCod and Main.eNAM. NowCalc is shared by Load and Calc so that
''' control events raised while filling or recalculating don't start a nested Calc; Activated
''' enables the parameter boxes only when the licence key check passes.
''' </summary>
Public Class Elements_Layout
#Region "ДЕЙСТВИЯ С ЭЛЕМЕНТАМИ УПРАВЛЕНИЯ ФОРМЫ"

#Region "Объявления переменных"
    Dim NowCalc As Boolean = False
    Dim levo As Integer
    Dim verh As Integer

#End Region

    ''' <summary>
    ''' Lays the form out from its client height, fills the movement list for the group in
    ''' Main.eGruppa, restores the saved inputs from Main and ends with the one Calc that produces
    ''' the first result.
    ''' </summary>
    Private Sub Elements_Layout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Координаты контролов
        Button2.Top = Me.ClientSize.Height - Button2.Height - SystemInformation.CaptionHeight * 2
        ' Button1 shares Button2's row, P_Res sits 5 pixels above it, and Panel1 stretches down to
        ' 10 pixels above P_Res; e.g. client height 600, button height 23 and caption height 23
        ' give Button2.Top = 600 − 23 − 46 = 531.
        Button1.Top = Button2.Top
        P_Res.Top = Button2.Top - P_Res.Height - 5
        P_Res.Left = Panel1.Left
        'Высота панели стоаниц
        Panel1.Height = P_Res.Top - Panel1.Top - 10
        'Координаты контролов
        Button1.Left = P_Res.Left + P_Res.Width - Button1.Width
        Button2.Left = P_Res.Left
        Label2.Top = Button2.Top
        'Коррекция размеров панели rich
        RichTextBox1.Top = Panel1.Top
        ' The rich text box fills the space right of Panel1 up to the client width of StartForm,
        ' and reaches down to Button2's bottom edge.
        RichTextBox1.Left = Panel1.Left + Panel1.Width + 2
        RichTextBox1.Width = StartForm.ClientSize.Width - RichTextBox1.Left
        RichTextBox1.Height = Button2.Top + Button2.Height - RichTextBox1.Top

        'Текст с описанием правил, вносящихся в панель
        RichTextBox1.Rtf = TextBox1.Text

        'Фиксируем кнопку ПРИНЯТЬ
        Button1.Visible = True

        'Подменям текст на кнопке
        Button2.Text = "Отмена"

        ' Raised so that the SelectedIndexChanged events fired by filling Spis and setting the
        ' combos below return from Calc at once; it is cleared just before the single explicit
        ' Calc.
        NowCalc = True
        Dim NewNam As New List(Of String)

        'Вставляем список видов движения
        Select Case Main.eGruppa
            ' Group 0 is browse-only: the accept button is hidden and Button2 becomes a back
            ' button. Cases 1–4 only change the caption, and any other value, −1 included, keeps
            ' the designer caption.
            Case 0
                Label1.Text = "Микроэлемент:"
                Button1.Visible = False
                Button2.Text = "Назад"
            Case 1
                Label1.Text = "Движения рук. Микроэлемент:"
            Case 2
                Label1.Text = "Движения туловища. Микроэлемент:"
            Case 3
                Label1.Text = "Движения ног. Микроэлемент:"
            Case 4
                Label1.Text = "Движения глаз. Микроэлемент:"
        End Select

        'Рука
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Протянуть руку (ПР)")
        ' Each movement is added when eGruppa equals its body-part group (1 hand, 2 torso, 3 leg,
        ' 4 eyes) or is 0 or −1; those two list all 42 entries in the order written here. Each
        ' text must match an entry of Main.NAM exactly, or Calc finds no row for it.
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Переместить в пространстве (Р < 1 кг) (П)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Переместить в пространстве (Р >= 1 кг) (П)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Переместить отбрасыванием (ПОТ)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Переместить по поверхности (ПП)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Переместить инструмент по обрабатываемой поверхности (ППИ)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Переместить по рольгангу (ПРГ)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Повернуть в пространстве (ПОП)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Повернуть вокруг оси (ПОО)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Повернуть на поверхности в горизонтальной плоскости (ПОГ)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Повернуть по поверхности в вертикальной плоскости (ПОВ)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Повернуть рукоятку (ПОР)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Вращать рукой (ВРР)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Вращать отверткой (ВРО)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Вращать гаечным ключом (ВРГ)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Вращать маховик (ВРМ)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Установить на плоскость (УП)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Установить на вал или отверстие (УО)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Разъединить (Р)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Взять предмет (В)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Взяться (ВЗ)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Взять с перехватом (ВП)")
        'Нога
        If Main.eGruppa = 3 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Ходить без груза или с грузом (Х)")
        If Main.eGruppa = 3 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Ходить с тележкой, тельфером (ХТ)")
        If Main.eGruppa = 3 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Ходить по лестнице (ХЛ)")
        'Туловище
        If Main.eGruppa = 2 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Повернуть туловище (ПТ)")
        'Глаза
        If Main.eGruppa = 4 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Перевести взгляд (ПВ)")
        'рука
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Отпустить (ОТ1)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Отпустить разжать пальцы (ОТ2)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Нажать рукой без усилия (НР)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Нажать рукой с усилием (НРУ)")
        If Main.eGruppa = 1 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Установить на размер (УР)")
        'нога
        If Main.eGruppa = 3 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Нажать ногой, отпустить без усилия (НН)")
        If Main.eGruppa = 3 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Нажать ногой, отпустить с усилием (ННУ)")
        If Main.eGruppa = 3 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Переместить ногу (ПН)")
        'туловище
        If Main.eGruppa = 2 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Нагнуться до колен (НК)")
        If Main.eGruppa = 2 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Нагнуться до пола (НП)")
        If Main.eGruppa = 2 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Выпрямиться от колен (ВНК)")
        If Main.eGruppa = 2 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Выпрямиться от пола (ВНП)")
        If Main.eGruppa = 2 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Сесть (С)")
        If Main.eGruppa = 2 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Встать (ВС)")
        'Глаза
        If Main.eGruppa = 4 Or Main.eGruppa = 0 Or Main.eGruppa = -1 Then NewNam.Add("Всмотреться (ФВ)")

        ' Rebuilt from scratch on each load; the change events raised here are ignored while
        ' NowCalc is True.
        Spis.Items.Clear()
        For i As Integer = 0 To NewNam.Count - 1
            Spis.Items.Add(NewNam(i))
        Next
        ' Defaults to the first entry; this needs at least one item, which every eGruppa from −1
        ' to 4 provides.
        Spis.SelectedIndex = 0

        'Выделяем тот вид, который был в главной форме
        For i As Integer = 0 To NewNam.Count - 1
            ' Restores the movement last chosen in Main by exact text; with no match the first
            ' entry stays selected.
            If NewNam(i) = Main.eNAM Then
                Spis.SelectedIndex = i
                Exit For
            End If
        Next
        'Переносим значения от главной  формы на эту
        et_S.Text = Main.eS
        ' The saved values go into the boxes as they are; they are clamped to their ranges only
        ' when Calc runs MaxMinFilter for the visible panels.
        et_P.Text = Main.eP
        et_Lmal.Text = Main.eLmal
        et_Fi.Text = Main.eFi
        et_Lbol.Text = Main.eLbol
        et_D.Text = Main.eD
        et_F.Text = Main.eF

        ' The stored indexes are used directly, so each must be −1 or a valid index of its combo.
        Ostor_CB.SelectedIndex = Main.eOstor
        Contr_CB.SelectedIndex = Main.eContr
        Orient_CB.SelectedIndex = Main.eOrient
        Udob_CB.SelectedIndex = Main.eUdob
        Plotn_CB.SelectedIndex = Main.ePlotn
        Stesn_CB.SelectedIndex = Main.eStesn
        Ser_CB.SelectedIndex = Main.eSer

        ' Focus starts on Button2, so no parameter box's LostFocus handler runs until the user
        ' enters and leaves one.
        Button2.Select()

        NowCalc = False
        Calc()
    End Sub

    ''' <summary>
    ''' Recomputes everything from the selected name: the row, formula text PO, code Kod and product
    ''' eNorma, both panel stacks, and the values stored in Main. It is guarded by NowCalc because
    ''' its own Stesn_CB changes raise SelectedIndexChanged, which calls it again.
    ''' </summary>
    Private Sub Calc()
        ' ii stays 0 when the name is not in Main.NAM, and then the If below skips all work.
        Dim ii As Integer
        If NowCalc = False Then
            NowCalc = True

            Dim MyOpis As String = Spis.SelectedItem
            For n As Integer = 0 To Main.NAM.Count - 1
                If Main.NAM(n) = MyOpis Then
                    ' Rows of Main.k and Main.a are numbered one above the list index in Main.NAM,
                    ' e.g. the name at Main.NAM(0) uses row 1.
                    ii = n + 1 'Индекс в строке таблицы
                    Exit For
                End If
            Next

            ' Any non-zero ii converts to True.
            If ii Then 'Элемент найден

                '*********** Расчет внешнего вида панели ***********
                '1. Отображение, спрятание элементов ввода
                Opis.Text = (Main.k(ii, 15) & " " & Main.k(ii, 16))

                'расчет высоты элемента Описание
                Dim xP As Graphics = Opis.CreateGraphics
                Dim HLab As Single
                ' Height the description needs at its current width, plus 10 pixels of margin;
                ' only the height is changed.
                HLab = xP.MeasureString(Opis.Text, Opis.Font, Opis.Width).Height + 10
                Opis.ClientSize = New Size(Opis.ClientRectangle.Width, HLab)

                'Изменения лейбл 3
                Select Case ii
                    ' Rows 23–25 label S as a distance in metres, row 27 as a gaze distance in
                    ' metres, and all other rows in millimetres; the comparison avoids reassigning
                    ' an unchanged text.
                    Case 23, 24, 25
                        If Label3.Text <> "Расстояние перехода, S, м  . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . ." Then Label3.Text = "Расстояние перехода, S, м  . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . ."
                    Case 27
                        If Label3.Text <> "Растояние между предметами при переводе взгляда, S, м  . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . ." Then Label3.Text = "Растояние между предметами при переводе взгляда, S, м  . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . ."
                    Case Else
                        If Label3.Text <> "Расстояние перемещения руки или предмета, S, мм . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . ." Then Label3.Text = "Расстояние перемещения руки или предмета, S, мм . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . . ."
                End Select

                'изначальный расчет
                Dim eNorma As Single = 0
                ' Column 6 is the base value. Quotes are stripped and Val reads the leading number
                ' with a dot decimal, giving 0 for empty or non-numeric text, which makes the
                ' whole product 0.
                eNorma = Val(Main.k(ii, 6).Replace("""", ""))
                ' Kod starts as the column 5 code followed by an open bracket for the parameter
                ' group.
                Kod.Text = Main.k(ii, 5).Replace("""", "") & " ("
                PO.Text = "Н = " & Main.k(ii, 6).Replace("""", "")

                'Панель 1
                If Main.k(ii, 7).Replace("""", "") <> "" Then
                    ' A panel is shown only when the row has an exponent in column 7. Its range
                    ' from column 17, such as "10-500", becomes "[ 10...500 ]", the form
                    ' MaxMinFilter parses, and the box is clamped to it before use.
                    If P1.Visible = False Then P1.Visible = True
                    Lab_P1.Text = "[ " & Main.k(ii, 17).Replace("-", "...").Replace("""", "") & " ]" 'А в панели должно быть число (Поле Фактор)
                    MaxMinFilter(Lab_P1, et_S)
                    'расчет 
                    eNorma *= (Val(et_S.Text) ^ Val(Main.k(ii, 7).Replace("""", "")))
                    ' PO records the same step as text; e.g. base 20, S = 30 and exponent 0.5 give
                    ' eNorma = 20 × 30^0.5 ≈ 109.54 and PO "Н = 20 * 30^0.5".
                    PO.Text = PO.Text & " * " & et_S.Text & "^" & Main.k(ii, 7).Replace("""", "")
                    ' In that example Kod gains "S30; ".
                    Kod.Text = Kod.Text & "S" & et_S.Text & "; "
                Else
                    P1.Visible = False
                End If

                'Панель 2
                If Main.k(ii, 8).Replace("""", "") <> "" Then
                    ' Panels 2–7 repeat the pattern with exponent columns 8–13, range columns
                    ' 18–23 and code letters P, l, fi, L, D and F.
                    If P2.Visible = False Then P2.Visible = True
                    Lab_P2.Text = "[ " & Main.k(ii, 18).Replace("-", "...").Replace("""", "") & " ]" 'А в панели должно быть число (Поле Фактор)
                    MaxMinFilter(Lab_P2, et_P)
                    'расчет 
                    eNorma *= (Val(et_P.Text) ^ Val(Main.k(ii, 8).Replace("""", "")))
                    Kod.Text = Kod.Text & "P" & et_P.Text & "; "
                    PO.Text = PO.Text & " * " & et_P.Text & "^" & Main.k(ii, 8).Replace("""", "")
                Else
                    P2.Visible = False
                End If

                'Панель 3
                If Main.k(ii, 9).Replace("""", "") <> "" Then
                    If P3.Visible = False Then P3.Visible = True
                    Lab_P3.Text = "[ " & Main.k(ii, 19).Replace("-", "...").Replace("""", "") & " ]" 'А в панели должно быть число (Поле Фактор)
                    MaxMinFilter(Lab_P3, et_Lmal)
                    'расчет 
                    eNorma *= (Val(et_Lmal.Text) ^ Val(Main.k(ii, 9).Replace("""", "")))
                    PO.Text = PO.Text & " * " & et_Lmal.Text & "^" & Main.k(ii, 9).Replace("""", "")
                    Kod.Text = Kod.Text & "l" & et_Lmal.Text & "; "
                Else
                    P3.Visible = False
                End If

                'Панель 4
                If Main.k(ii, 10).Replace("""", "") <> "" Then
                    If P4.Visible = False Then P4.Visible = True
                    Lab_P4.Text = "[ " & Main.k(ii, 20).Replace("-", "...").Replace("""", "") & " ]" 'А в панели должно быть число (Поле Фактор)
                    MaxMinFilter(Lab_P4, et_Fi)
                    'расчет 
                    eNorma *= (Val(et_Fi.Text) ^ Val(Main.k(ii, 10).Replace("""", "")))
                    PO.Text = PO.Text & " * " & et_Fi.Text & "^" & Main.k(ii, 10).Replace("""", "")
                    Kod.Text = Kod.Text & "fi" & et_Fi.Text & "; "
                Else
                    P4.Visible = False
                End If

                'Панель 5
                If Main.k(ii, 11).Replace("""", "") <> "" Then
                    If P5.Visible = False Then P5.Visible = True
                    Lab_P5.Text = "[ " & Main.k(ii, 21).Replace("-", "...").Replace("""", "") & " ]" 'А в панели должно быть число (Поле Фактор)
                    MaxMinFilter(Lab_P5, et_Lbol)
                    'расчет 
                    eNorma *= (Val(et_Lbol.Text) ^ Val(Main.k(ii, 11).Replace("""", "")))
                    PO.Text = PO.Text & " * " & et_Lbol.Text & "^" & Main.k(ii, 11).Replace("""", "")
                    Kod.Text = Kod.Text & "L" & et_Lbol.Text & "; "
                Else
                    P5.Visible = False
                End If

                'Панель 6
                If Main.k(ii, 12).Replace("""", "") <> "" Then
                    If P6.Visible = False Then P6.Visible = True
                    Lab_P6.Text = "[ " & Main.k(ii, 22).Replace("-", "...").Replace("""", "") & " ]" 'А в панели должно быть число (Поле Фактор)
                    MaxMinFilter(Lab_P6, et_D)
                    'расчет 

                    eNorma *= (Val(et_D.Text) ^ Val(Main.k(ii, 12).Replace("""", "")))
                    PO.Text = PO.Text & " * " & et_D.Text & "^" & Main.k(ii, 12).Replace("""", "")
                    Kod.Text = Kod.Text & "D" & et_D.Text & "; "
                Else
                    P6.Visible = False
                End If

                'Панель 7
                If Main.k(ii, 13).Replace("""", "") <> "" Then
                    P7.Visible = True
                    Lab_P7.Text = "[ " & Main.k(ii, 23).Replace("-", "...").Replace("""", "") & " ]" 'А в панели должно быть число (Поле Фактор)
                    MaxMinFilter(Lab_P7, et_F)
                    'расчет 
                    eNorma *= (Val(et_F.Text) ^ Val(Main.k(ii, 13).Replace("""", "")))
                    PO.Text = PO.Text & " * " & et_F.Text & "^" & Main.k(ii, 13).Replace("""", "")
                    Kod.Text = Kod.Text & "F" & et_F.Text & "; "
                Else
                    P7.Visible = False
                End If

                ' Closes the parameter group and drops the trailing separator: "ПР (S30; l5; )"
                ' becomes "ПР (S30; l5)", and with no parameter panels it stays "ПР ()". A second
                ' bracket then opens for the factors.
                Kod.Text = Kod.Text & ")"
                Kod.Text = Kod.Text.Replace("; )", ")")
                Kod.Text = Kod.Text & " ("

                '2. Перетасовка 7-и полей
                'метод пятнашек
                Dim YY(8) As Integer
                ' YY(0) holds the edge to stack from; YY(1..7) hold each parameter panel's new
                ' top, or −1 for a hidden panel.
                Dim jj As Integer
                For jj = 1 To 7
                    YY(jj) = -1
                Next
                Dim NN As Integer = 0

                YY(0) = Opis.Top + Opis.Height
                Dim i As Integer
                If P1.Visible = True Then YY(1) = 0
                If P2.Visible = True Then YY(2) = 0
                If P3.Visible = True Then YY(3) = 0
                If P4.Visible = True Then YY(4) = 0
                If P5.Visible = True Then YY(5) = 0
                If P6.Visible = True Then YY(6) = 0
                If P7.Visible = True Then YY(7) = 0
                i = 0
                ' Visible panels are stacked in order 1–7, the first 10 pixels below the
                ' description and each next one P1.Height + 5 below the previous, so every panel
                ' is taken as tall as P1. E.g. description bottom 120, P1 height 40 and only
                ' panels 1 and 3 visible give tops 130 and 175.
                For jj = 1 To 7
                    If YY(jj) <> -1 Then
                        i = i + 1
                        If i = 1 Then
                            YY(jj) = YY(NN) + 10
                        Else
                            YY(jj) = YY(NN) + 5 + P1.Height
                        End If
                        ' NN remembers the last placed panel, which the next one is measured from.
                        NN = jj
                    End If
                Next
                ' Panels left at −1 stay hidden and are moved to top −1 below.
                If YY(1) <= -1 Then P1.Visible = False
                If YY(2) <= -1 Then P2.Visible = False
                If YY(3) <= -1 Then P3.Visible = False
                If YY(4) <= -1 Then P4.Visible = False
                If YY(5) <= -1 Then P5.Visible = False
                If YY(6) <= -1 Then P6.Visible = False
                If YY(7) <= -1 Then P7.Visible = False

                'Перенос елементов на новою позицию
                'Панель 1
                If P1.Top <> YY(1) Then P1.Top = YY(1)
                'Панель 2
                If P2.Top <> YY(2) Then P2.Top = YY(2)
                'Панель 3
                If P3.Top <> YY(3) Then P3.Top = YY(3)
                'Панель 4
                If P4.Top <> YY(4) Then P4.Top = YY(4)
                'Панель 5
                If P5.Top <> YY(5) Then P5.Top = YY(5)
                'Панель 6
                If P6.Top <> YY(6) Then P6.Top = YY(6)
                'Панель 7
                If P7.Top <> YY(7) Then P7.Top = YY(7)

                ' MM(row, 1) holds a factor panel's visibility and then its top, and MM(row, 2)
                ' its height; rows 1–7 are the factor panels in display order and row 8 is P_Res.
                Dim MM(10, 3) As Integer
                'Панель Осторожности
                If Main.a(ii, 1, 1) <> "" Then
                    ' Main.a(ii, 1, c) holds a coefficient and Main.a(ii, 3, c) its description.
                    ' Only the first column of each factor is tested, and the combo index is added
                    ' to it, so Ostor starts at column 1, Contr at 3, Orient at 6, Udob at 9,
                    ' Plotn at 12 and Stesn at 15.
                    P_Ostor.Visible = True
                    'Панель заполняем
                    Ostor_LAB.Text = Main.a(ii, 3, 1 + Ostor_CB.SelectedIndex)
                    HLab = xP.MeasureString(Ostor_LAB.Text, Ostor_LAB.Font, Ostor_LAB.Width).Height + 5
                    Ostor_LAB.ClientSize = New Size(Ostor_LAB.ClientRectangle.Width, HLab)
                    ' The panel grows to fit a label taller than 31 pixels, but it is never shrunk
                    ' here, so a later shorter text leaves it tall.
                    If HLab + 25 > 56 Then P_Ostor.Height = HLab + 25
                    'расчет 
                    eNorma *= (Val(Main.a(ii, 1, 1 + Ostor_CB.SelectedIndex)))
                    ' E.g. Ostor_CB index 1 multiplies by Main.a(ii, 1, 2), appends that value to
                    ' PO and adds Main.na(2) to Kod.
                    PO.Text = PO.Text & " * " & Main.a(ii, 1, 1 + Ostor_CB.SelectedIndex)
                    Kod.Text = Kod.Text & Main.na(1 + Ostor_CB.SelectedIndex) & "; "
                Else
                    'Не было найдено поле V
                    P_Ostor.Visible = False
                End If
                'Панель Контроль
                If Main.a(ii, 1, 3) <> "" Then
                    P_Contr.Visible = True
                    'Панель заполняем
                    Contr_LAB.Text = Main.a(ii, 3, 3 + Contr_CB.SelectedIndex)
                    HLab = xP.MeasureString(Contr_LAB.Text, Contr_LAB.Font, Contr_LAB.Width).Height + 5
                    Contr_LAB.ClientSize = New Size(Contr_LAB.ClientRectangle.Width, HLab)

                    If HLab + 25 > 56 Then P_Contr.Height = HLab + 25
                    'расчет 
                    eNorma *= (Val(Main.a(ii, 1, 3 + Contr_CB.SelectedIndex)))
                    PO.Text = PO.Text & " * " & Main.a(ii, 1, 3 + Contr_CB.SelectedIndex)
                    Kod.Text = Kod.Text & Main.na(3 + Contr_CB.SelectedIndex) & "; "
                Else
                    'Не было найдено поле V
                    P_Contr.Visible = False
                End If
                'Панель Ориентирование при действии
                If Main.a(ii, 1, 6) <> "" Then
                    P_Orient.Visible = True
                    'Панель заполняем
                    Orient_LAB.Text = Main.a(ii, 3, 6 + Orient_CB.SelectedIndex)
                    HLab = xP.MeasureString(Orient_LAB.Text, Orient_LAB.Font, Orient_LAB.Width).Height + 5
                    Orient_LAB.ClientSize = New Size(Orient_LAB.ClientRectangle.Width, HLab)

                    If HLab + 25 > 56 Then P_Orient.Height = HLab + 25
                    'расчет 
                    eNorma *= (Val(Main.a(ii, 1, 6 + Orient_CB.SelectedIndex)))
                    PO.Text = PO.Text & " * " & Main.a(ii, 1, 6 + Orient_CB.SelectedIndex)
                    Kod.Text = Kod.Text & Main.na(6 + Orient_CB.SelectedIndex) & "; "
                Else
                    'Не было найдено поле V
                    P_Orient.Visible = False
                End If
                'Панель Удобство выполнения работы
                If Main.a(ii, 1, 9) <> "" Then
                    P_Udob.Visible = True
                    'Панель заполняем
                    Udob_LAB.Text = Main.a(ii, 3, 9 + Udob_CB.SelectedIndex)
                    HLab = xP.MeasureString(Udob_LAB.Text, Udob_LAB.Font, Udob_LAB.Width).Height + 5
                    Udob_LAB.ClientSize = New Size(Udob_LAB.ClientRectangle.Width, HLab)

                    ' Unlike the other factor panels, Udob grows only when the label is also
                    ' taller than the panel itself.
                    If HLab > P_Udob.Height Then If HLab + 25 > 56 Then P_Udob.Height = HLab + 25
                    'расчет 
                    eNorma *= (Val(Main.a(ii, 1, 9 + Udob_CB.SelectedIndex)))
                    PO.Text = PO.Text & " * " & Main.a(ii, 1, 9 + Udob_CB.SelectedIndex)
                    Kod.Text = Kod.Text & Main.na(9 + Udob_CB.SelectedIndex) & "; "
                Else
                    'Не было найдено поле V
                    P_Udob.Visible = False
                End If
                'Панель   Плотность соединения при действии
                If Main.a(ii, 1, 12) <> "" Then
                    P_Plotn.Visible = True
                    'Панель заполняем
                    Plotn_LAB.Text = Main.a(ii, 3, 12 + Plotn_CB.SelectedIndex)
                    HLab = xP.MeasureString(Plotn_LAB.Text, Plotn_LAB.Font, Plotn_LAB.Width).Height + 5
                    Plotn_LAB.ClientSize = New Size(Plotn_LAB.ClientRectangle.Width, HLab)

                    If HLab + 25 > 56 Then P_Plotn.Height = HLab + 25
                    'расчет 
                    eNorma *= (Val(Main.a(ii, 1, 12 + Plotn_CB.SelectedIndex)))
                    PO.Text = PO.Text & " * " & Main.a(ii, 1, 12 + Plotn_CB.SelectedIndex)
                    Kod.Text = Kod.Text & Main.na(12 + Plotn_CB.SelectedIndex) & "; "
                Else
                    'Не было найдено поле V
                    P_Plotn.Visible = False
                End If


                Dim Ind As Integer = Stesn_CB.SelectedIndex
                'Проверка был ли пользователь в микроэлементах ПОт или ППИ, чтобы выбрать последний (самый максимум) вариант
                If Main.eStesn > 0 Then
                    ' A positive Main.eStesn is consumed once and set to −1, so later runs take
                    ' the combo as the user leaves it.
                    Ind = Main.eStesn
                    Main.eStesn = -1
                ElseIf Ind < 0 Then
                    ' With no selection the first option is chosen; the change event this raises
                    ' is ignored while NowCalc is True.
                    Ind = 0
                    Stesn_CB.SelectedIndex = Ind
                End If

                Select Case ii
                    ' Rows 23–25 offer two options: a selection on the third is moved to the
                    ' second before the third is removed, so the combo never points past its end.
                    ' Other rows get the third option back when it is missing.
                    Case 23, 24, 25
                        If Stesn_CB.Items.Count = 3 And Stesn_CB.Items.Count > 0 Then
                            If Stesn_CB.SelectedIndex = 2 Then Stesn_CB.SelectedIndex = 1
                            Stesn_CB.Items.RemoveAt(2)
                        End If
                    Case Else
                        If Stesn_CB.Items.Count < 3 And Stesn_CB.Items.Count > 0 Then
                            Stesn_CB.Items.Add("очень стесненно")
                        End If
                End Select

                'Панель   Стесненность условий работы
                If Main.a(ii, 1, 15) <> "" And Stesn_CB.Items.Count > 0 Then
                    ' Shown only when column 15 has a coefficient and the combo has options.
                    P_Stesn.Visible = True
                    'Панель заполняем
                    Stesn_LAB.Text = Main.a(ii, 3, 15 + Stesn_CB.SelectedIndex)
                    ' This label gets 10 pixels of margin; the other factor labels get 5.
                    HLab = xP.MeasureString(Stesn_LAB.Text, Stesn_LAB.Font, Stesn_LAB.Width).Height + 10
                    Stesn_LAB.ClientSize = New Size(Stesn_LAB.ClientRectangle.Width, HLab)

                    If HLab + 25 > 56 Then P_Stesn.Height = HLab + 25
                    'расчет 
                    eNorma *= (Val(Main.a(ii, 1, 15 + Stesn_CB.SelectedIndex)))
                    PO.Text = PO.Text & " * " & Main.a(ii, 1, 15 + Stesn_CB.SelectedIndex)
                    Kod.Text = Kod.Text & Main.na(15 + Stesn_CB.SelectedIndex) & "; "
                Else
                    'Не было найдено поле V
                    P_Stesn.Visible = False
                End If

                'Панель   Серийность производства
                P_Ser.Visible = True
                ' Seriality is always shown and uses fixed multipliers rather than the table:
                ' indexes 0–3 multiply by 1, 1.1, 1.2 and 1.4 and close Kod with Т1 to Т4. Any
                ' other index adds no factor and leaves the second bracket open.
                Select Case Ser_CB.SelectedIndex
                Case 0
                    Ser_LAB.Text = "Коэффициент закрепления операций за рабочим местом: 1 в месяц."
                    'расчет 
                    eNorma *= 1
                    PO.Text = PO.Text & " * 1"
                    Kod.Text = Kod.Text & "Т1)"
                Case 1
                    Ser_LAB.Text = "Коэффициент закрепления операций за рабочим местом: 2-10 в месяц."
                    'расчет 
                    eNorma *= 1.1
                    PO.Text = PO.Text & " * 1.1"
                    Kod.Text = Kod.Text & "Т2)"
                Case 2
                    Ser_LAB.Text = "Коэффициент закрепления операций за рабочим местом: 11-20 в месяц."
                    'расчет 
                    eNorma *= 1.2
                    PO.Text = PO.Text & " * 1.2"
                    Kod.Text = Kod.Text & "Т3)"
                Case 3
                    Ser_LAB.Text = "Коэффициент закрепления операций за рабочим местом: 21-40 в месяц."
                    'расчет 
                    eNorma *= 1.4
                    PO.Text = PO.Text & " * 1.4"
                    Kod.Text = Kod.Text & "Т4)"
                End Select


                '3. Расчет итогового поля
                P_Res.Visible = True
                ' "0.###" keeps up to three decimals, so 12.34567 shows as 12.346 and 20 as 20.
                Norma.Text = "Н = " & Format(eNorma, "0.###") & " тыс.долей мин."

                ' Results go to Main on every successful Calc, not only on accept, which is why
                ' Button2 must clear eVrem and eNAM to discard them.
                Main.eVrem = eNorma
                ' The "; " separators are shortened to ";" in the stored code.
                Main.eCod = Kod.Text.Replace("; ", ";")
                Main.eNAM = Spis.SelectedItem

                'Вставка панели за подиум
                Dim Nach As Integer = (Opis.Top + Opis.Height)

                ' Factor panels start below the last visible parameter panel, or below the
                ' description when none is visible, because Nach then keeps its starting value.
                For jj = 7 To 1 Step -1
                    If YY(jj) <> -1 Then
                        Nach = YY(jj) + P1.Height
                        Exit For
                    End If
                Next

                ' Rows 1–7 start as −1 (hidden) and visible ones are set to 0; row 8 is never set
                ' to −1, so it always counts.
                For jj = 1 To 7
                    MM(jj, 1) = -1
                Next
                If P_Ostor.Visible Then MM(1, 1) = 0
                If P_Contr.Visible Then MM(2, 1) = 0
                If P_Orient.Visible Then MM(3, 1) = 0
                If P_Udob.Visible Then MM(4, 1) = 0
                If P_Plotn.Visible Then MM(5, 1) = 0
                If P_Stesn.Visible Then MM(6, 1) = 0
                If P_Ser.Visible Then MM(7, 1) = 0
                If P_Res.Visible Then MM(8, 1) = 0

                ' MM(8, 2) is left at 0.
                MM(1, 2) = P_Ostor.Height
                MM(2, 2) = P_Contr.Height
                MM(3, 2) = P_Orient.Height
                MM(4, 2) = P_Udob.Height
                MM(5, 2) = P_Plotn.Height
                MM(6, 2) = P_Stesn.Height
                MM(7, 2) = P_Ser.Height

                i = 0
                ' Each visible panel goes directly under the previous one with no gap, the first
                ' 10 pixels below Nach. E.g. Nach 215, P_Ostor 56 tall, P_Contr hidden and
                ' P_Orient visible give tops 225 and 281. NN is reset by the first placement, so
                ' its value from the parameter loop is not used.
                For jj = 1 To 8
                    If MM(jj, 1) <> -1 Then
                        i = i + 1
                        If i = 1 Then
                            MM(jj, 1) = Nach + 10
                        Else
                            MM(jj, 1) = MM(NN, 1) + MM(NN, 2)
                        End If
                        NN = jj
                    End If
                Next


                ' Hidden panels are moved to −1, and P_Res keeps the position set in Load.
                P_Ostor.Top = MM(1, 1)
                P_Contr.Top = MM(2, 1)
                P_Orient.Top = MM(3, 1)
                P_Udob.Top = MM(4, 1)
                P_Plotn.Top = MM(5, 1)
                P_Stesn.Top = MM(6, 1)
                P_Ser.Top = MM(7, 1)

                ' The graphics object made from Opis is released only on this path.
                xP.Dispose()
                NowCalc = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picking another movement reloads its row and layout; the boxes keep their text and are
    ''' clamped to the new row's ranges.
    ''' </summary>
    Private Sub Spis_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Spis.SelectedIndexChanged
        Calc()
    End Sub

    ''' <summary>
    ''' Parses the label's "[ Min...Max ]" text and rewrites the box with its number forced into
    ''' that range as a whole number. The label must contain "...", which Calc guarantees by
    ''' replacing "-" in the range column.
    ''' </summary>
    Private Sub MaxMinFilter(MaMiL As Label, TextBox As TextBox)
        'Лейбл должен иметь формат [Min...Max] и в поле может быть только число
        '1. Сравнить, присвоить поля 
        Dim a As String = MaMiL.Text
        Dim Max As Integer
        Dim Min As Integer
        Dim TX As Integer
        ' Removing brackets and spaces turns "[ 10...500 ]" into "10...500", so Min is the text
        ' before "..." and Max the text after it.
        a = Replace(a, "[", "")
        a = Replace(a, "]", "")
        a = Replace(a, " ", "")

        ' A comma is read as a decimal point. Val's Double is rounded to Integer half-to-even, so
        ' "12,6" becomes 13, and an empty box leaves TX at 0, which is then raised to Min.
        If TextBox.Text.Trim <> "" Then TX = Val(TextBox.Text.Replace(",", "."))
        Min = Mid(a, 1, InStr(a, "...") - 1)
        Max = Mid(a, InStr(a, "...") + 3, Len(a))
        ' With range 10...500, 7 becomes 10 and 800 becomes 500; the box ends up holding a whole
        ' number.
        If TX < Min Then TX = Min
        If TX > Max Then TX = Max

        TextBox.Text = TX
    End Sub

    Private Sub Ostor_CB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Ostor_CB.SelectedIndexChanged
        Calc()
    End Sub

    Private Sub Contr_CB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Contr_CB.SelectedIndexChanged
        Calc()
    End Sub

    Private Sub Orient_CB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Orient_CB.SelectedIndexChanged
        Calc()
    End Sub

    Private Sub Udob_CB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Udob_CB.SelectedIndexChanged
        Calc()
    End Sub

    Private Sub Plotn_CB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Plotn_CB.SelectedIndexChanged
        Calc()
    End Sub

    Private Sub Ser_CB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Ser_CB.SelectedIndexChanged
        Calc()
    End Sub

    Private Sub Stesn_CB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Stesn_CB.SelectedIndexChanged
        Calc()
    End Sub

    ''' <summary>
    ''' Keeps only digits and dots after turning commas into dots, so " 1,5 мм" becomes "1.5"; blank
    ''' text is left untouched. Extra dots are kept, so "1.2.3" stays as it is, and Val later reads
    ''' it as 1.2.
    ''' </summary>
    Public Sub TextBoxChistka(ByVal t As TextBox)
        'Очистка полей от лишних символов
        Dim Z As String = t.Text.Trim
        Dim s As String = ""
        If Z = "" Or Z = Nothing Then Exit Sub
        Z = Z.Replace(",", ".")
        For i As Integer = 1 To Len(Z)
            Select Case Mid(Z, i, 1)
                Case "1", "2", "3", "4", "5", "6", "7", "8", "9", "0", "."
                    s = s & Mid(Z, i, 1)
            End Select
        Next
        t.Text = s
    End Sub
    ''' <summary>
    ''' Only Enter is acted on: marking it handled keeps the key from reaching the box, then the
    ''' text is cleaned, clamped to the P1 range and recalculated. Other keys pass through. The
    ''' other six parameter boxes repeat this with their own range labels.
    ''' </summary>
    Private Sub et_S_KeyPress(sender As Object, e As KeyPressEventArgs) Handles et_S.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            TextBoxChistka(sender)
            MaxMinFilter(Lab_P1, sender)
            Calc()
        End If
    End Sub

    ''' <summary>
    ''' Leaving the box runs the same clean, clamp and recalculate steps, so a value typed without
    ''' pressing Enter still counts.
    ''' </summary>
    Private Sub et_S_LostFocus(sender As Object, e As EventArgs) Handles et_S.LostFocus
        TextBoxChistka(sender)
        MaxMinFilter(Lab_P1, sender)
        Calc()
    End Sub

    ''' <summary>
    ''' et_P is clamped by Lab_P2, the range shown on panel 2.
    ''' </summary>
    Private Sub et_P_KeyPress(sender As Object, e As KeyPressEventArgs) Handles et_P.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            TextBoxChistka(sender)
            MaxMinFilter(Lab_P2, sender)
            Calc()
        End If
    End Sub

    Private Sub et_P_LostFocus(sender As Object, e As EventArgs) Handles et_P.LostFocus
        TextBoxChistka(sender)
        MaxMinFilter(Lab_P2, sender)
        Calc()
    End Sub

    Private Sub et_Lmal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles et_Lmal.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            TextBoxChistka(sender)
            MaxMinFilter(Lab_P3, sender)
            Calc()
        End If
    End Sub

    Private Sub et_Lmal_LostFocus(sender As Object, e As EventArgs) Handles et_Lmal.LostFocus
        TextBoxChistka(sender)
        MaxMinFilter(Lab_P3, sender)
        Calc()
    End Sub

    Private Sub et_Fi_KeyPress(sender As Object, e As KeyPressEventArgs) Handles et_Fi.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            TextBoxChistka(sender)
            MaxMinFilter(Lab_P4, sender)
            Calc()
        End If
    End Sub

    Private Sub et_Fi_LostFocus(sender As Object, e As EventArgs) Handles et_Fi.LostFocus
        TextBoxChistka(sender)
        MaxMinFilter(Lab_P4, sender)
        Calc()
    End Sub

    Private Sub et_Lbol_KeyPress(sender As Object, e As KeyPressEventArgs) Handles et_Lbol.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            TextBoxChistka(sender)
            MaxMinFilter(Lab_P5, sender)
            Calc()
        End If
    End Sub

    Private Sub et_Lbol_LostFocus(sender As Object, e As EventArgs) Handles et_Lbol.LostFocus
        TextBoxChistka(sender)
        MaxMinFilter(Lab_P5, sender)
        Calc()
    End Sub

    Private Sub et_D_KeyPress(sender As Object, e As KeyPressEventArgs) Handles et_D.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            TextBoxChistka(sender)
            MaxMinFilter(Lab_P6, sender)
            Calc()
        End If
    End Sub

    Private Sub et_D_LostFocus(sender As Object, e As EventArgs) Handles et_D.LostFocus
        TextBoxChistka(sender)
        MaxMinFilter(Lab_P6, sender)
        Calc()
    End Sub

    Private Sub et_F_KeyPress(sender As Object, e As KeyPressEventArgs) Handles et_F.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            TextBoxChistka(sender)
            MaxMinFilter(Lab_P7, sender)
            Calc()
        End If
    End Sub

    Private Sub et_F_LostFocus(sender As Object, e As EventArgs) Handles et_F.LostFocus
        TextBoxChistka(sender)
        MaxMinFilter(Lab_P7, sender)
        Calc()
    End Sub

    ''' <summary>
    ''' Button2 acts as cancel when Button1 is visible and as back in browse mode (group 0), and
    ''' only cancel asks for confirmation. Hide comes before Close so the Closing handler sees the
    ''' form hidden and lets it close.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Me.Button1.Visible = True Then
            If MsgBox("Вы вернетесь в окно КАРТЫ ТРУДОВОГО ПРОЦЕССА, а все данные в ней останутся без изменений.", MsgBoxStyle.YesNo, "Внимание!") = MsgBoxResult.Yes Then
                ' Assigning Nothing sets eVrem to its type's default value, discarding the norm
                ' that Calc already stored.
                Main.eVrem = Nothing
                Main.eNAM = ""
                Me.Hide()
                Me.Close()
            End If
        Else
            Main.eVrem = Nothing
            Main.eNAM = ""
            Me.Hide()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Accepting writes nothing itself: the values the last Calc stored in Main are kept. Answering
    ''' No keeps the form open.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim go As MsgBoxResult
        Dim dvig As String = ""

        '1. Слова
        Select Case Main.eCol
            ' Main.eCol picks the body-part wording of the confirmation message.
            Case 3
                dvig = "движений левой рукой"
            Case 4
                dvig = "движений правой рукой"
            Case 5
                dvig = "движений ногами"
            Case 6
                dvig = "движений туловищем"
            Case 7
                dvig = "движений глазами"
        End Select

        ' eRow is zero-based, hence the + 1 in the message. An eCol outside 3–7 leaves the wording
        ' empty.
        go = MsgBox("Внести изменения для " & dvig & " в " & (Main.eRow + 1) & " строке КАРТЫ ТРУДОВОГО ПРОЦЕССА. Отменить эти изменения в этой версии приложения будет невозможно." & vbNewLine & vbNewLine & "Внести изменения?", MsgBoxStyle.YesNo, "Внимание!")
        ' vbYes compares equal to MsgBoxResult.Yes.
        If go = vbYes Then
            Me.Hide()
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' A close from the window's close box runs the cancel handler. Button1 and Button2 hide the
    ''' form before they close it, so an accepted result is kept, and the Close that Button2 calls
    ''' from here finds the form hidden and does nothing more. A No to the cancel question keeps the
    ''' form open, as it does from Button2.
    ''' </summary>
    Private Sub Elements_Layout_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Me.Visible Then Button2_Click(Button2, e)
        e.Cancel = Me.Visible
    End Sub
#End Region

    ''' <summary>
    ''' Runs on every activation of the form. The parameter boxes are enabled only when checker
    ''' accepts the text of the key file; otherwise they are disabled and Label2 is shown.
    ''' </summary>
    Private Sub Elements_Layout_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Dim chk As Boolean = checker(IO.File.ReadAllText("c:\programdata\БСМ-1\licence.key"))

        ' The choice dialog is offered only when the key fails and Main.eCol is 0; in other cases
        ' a failed key just disables input.
        If chk = False And Main.eCol = 0 Then
            ' Nobugz.PatchMsgBox receives three captions before the Yes/No/Cancel box is shown.
            Nobugz.PatchMsgBox(New String() {"Мобильный", "Интернет", "ТЕСТОВЫЙ"})
            Dim Q As MsgBoxResult = MsgBox("Если вы купили полный доступ к мобильной версии данного приложения, то можете получить лицензионный ключ бесплатно прямо в нём. Если нет, то получите лицензионный ключ через интернет без привязки к мобильному приложению, но используя шифр-ключ." & vbNewLine &
                                           "Выбирайте, где хотите получить лицензионный ключ?" & vbNewLine &
                                           "Или попробуйте приложение в тестовом режиме." _
                    , vbYesNoCancel, "НУЖЕН ЛИЦЕНЗИОННЫЙ КЛЮЧ")
            ' Input is disabled before any dialog runs, so it stays disabled unless the recheck
            ' below passes.
            Me.et_S.Enabled = False
            Me.et_P.Enabled = False
            Me.et_Lmal.Enabled = False
            Me.et_Fi.Enabled = False
            Me.et_Lbol.Enabled = False
            Me.et_D.Enabled = False
            Me.et_F.Enabled = False
            Me.Label2.Visible = True

            ' Yes opens lsv_activity and No opens lsvInternet_activity, both modal over this form.
            ' Cancel reports test mode and returns with the inputs disabled.
            If Q = vbYes Then lsv_activity.ShowDialog(Me)
            If Q = vbNo Then lsvInternet_activity.ShowDialog(Me)
            If Q = vbCancel Then
                MessageBox.Show("Приложение работает в тестовом режиме.", "")
                Exit Sub
            End If
        End If

        ' The key file is read again, since a dialog may have changed it; a key that already
        ' passed is not rechecked.
        If chk = False Then chk = checker(IO.File.ReadAllText("c:\programdata\БСМ-1\licence.key"))
        If chk = True Then
            Me.et_S.Enabled = True
            Me.et_P.Enabled = True
            Me.et_Lmal.Enabled = True
            Me.et_Fi.Enabled = True
            Me.et_Lbol.Enabled = True
            Me.et_D.Enabled = True
            Me.et_F.Enabled = True
            Me.Label2.Visible = False
        Else
            ' The test-mode notice is shown only when Main.eCol is 0.
            If Main.eCol = 0 Then MessageBox.Show("Приложение работает в тестовом режиме.", "")
            Me.et_S.Enabled = False
            Me.et_P.Enabled = False
            Me.et_Lmal.Enabled = False
            Me.et_Fi.Enabled = False
            Me.et_Lbol.Enabled = False
            Me.et_D.Enabled = False
            Me.et_F.Enabled = False
            Me.Label2.Visible = True
        End If
    End Sub
End Class
