<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Elements_Layout
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Elements_Layout))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.P_Ser = New System.Windows.Forms.Panel()
        Me.Ser_CB = New System.Windows.Forms.ComboBox()
        Me.Ser_LAB = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.P_Stesn = New System.Windows.Forms.Panel()
        Me.Stesn_CB = New System.Windows.Forms.ComboBox()
        Me.Stesn_LAB = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.P_Plotn = New System.Windows.Forms.Panel()
        Me.Plotn_CB = New System.Windows.Forms.ComboBox()
        Me.Plotn_LAB = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.P_Udob = New System.Windows.Forms.Panel()
        Me.Udob_CB = New System.Windows.Forms.ComboBox()
        Me.Udob_LAB = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.P_Orient = New System.Windows.Forms.Panel()
        Me.Orient_CB = New System.Windows.Forms.ComboBox()
        Me.Orient_LAB = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.P_Contr = New System.Windows.Forms.Panel()
        Me.Contr_CB = New System.Windows.Forms.ComboBox()
        Me.Contr_LAB = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.P_Ostor = New System.Windows.Forms.Panel()
        Me.Ostor_CB = New System.Windows.Forms.ComboBox()
        Me.Ostor_LAB = New System.Windows.Forms.Label()
        Me.Ostor_Caption = New System.Windows.Forms.Label()
        Me.P7 = New System.Windows.Forms.Panel()
        Me.et_F = New System.Windows.Forms.TextBox()
        Me.Lab_P7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.P6 = New System.Windows.Forms.Panel()
        Me.et_D = New System.Windows.Forms.TextBox()
        Me.Lab_P6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.P5 = New System.Windows.Forms.Panel()
        Me.et_Lbol = New System.Windows.Forms.TextBox()
        Me.Lab_P5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.P4 = New System.Windows.Forms.Panel()
        Me.et_Fi = New System.Windows.Forms.TextBox()
        Me.Lab_P4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.P3 = New System.Windows.Forms.Panel()
        Me.et_Lmal = New System.Windows.Forms.TextBox()
        Me.Lab_P3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.P2 = New System.Windows.Forms.Panel()
        Me.et_P = New System.Windows.Forms.TextBox()
        Me.Lab_P2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.P1 = New System.Windows.Forms.Panel()
        Me.et_S = New System.Windows.Forms.TextBox()
        Me.Lab_P1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Opis = New System.Windows.Forms.Label()
        Me.Spis = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.P_Res = New System.Windows.Forms.Panel()
        Me.Kod = New System.Windows.Forms.Label()
        Me.Norma = New System.Windows.Forms.Label()
        Me.PO = New System.Windows.Forms.Label()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.P_Ser.SuspendLayout()
        Me.P_Stesn.SuspendLayout()
        Me.P_Plotn.SuspendLayout()
        Me.P_Udob.SuspendLayout()
        Me.P_Orient.SuspendLayout()
        Me.P_Contr.SuspendLayout()
        Me.P_Ostor.SuspendLayout()
        Me.P7.SuspendLayout()
        Me.P6.SuspendLayout()
        Me.P5.SuspendLayout()
        Me.P4.SuspendLayout()
        Me.P3.SuspendLayout()
        Me.P2.SuspendLayout()
        Me.P1.SuspendLayout()
        Me.P_Res.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.PapayaWhip
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.Controls.Add(Me.P_Ser)
        Me.Panel1.Controls.Add(Me.P_Stesn)
        Me.Panel1.Controls.Add(Me.P_Plotn)
        Me.Panel1.Controls.Add(Me.P_Udob)
        Me.Panel1.Controls.Add(Me.P_Orient)
        Me.Panel1.Controls.Add(Me.P_Contr)
        Me.Panel1.Controls.Add(Me.P_Ostor)
        Me.Panel1.Controls.Add(Me.P7)
        Me.Panel1.Controls.Add(Me.P6)
        Me.Panel1.Controls.Add(Me.P5)
        Me.Panel1.Controls.Add(Me.P4)
        Me.Panel1.Controls.Add(Me.P3)
        Me.Panel1.Controls.Add(Me.P2)
        Me.Panel1.Controls.Add(Me.P1)
        Me.Panel1.Controls.Add(Me.Opis)
        Me.Panel1.Controls.Add(Me.Spis)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(5, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(852, 351)
        Me.Panel1.TabIndex = 0
        '
        'P_Ser
        '
        Me.P_Ser.Controls.Add(Me.Ser_CB)
        Me.P_Ser.Controls.Add(Me.Ser_LAB)
        Me.P_Ser.Controls.Add(Me.Label15)
        Me.P_Ser.Location = New System.Drawing.Point(0, 716)
        Me.P_Ser.Name = "P_Ser"
        Me.P_Ser.Size = New System.Drawing.Size(832, 110)
        Me.P_Ser.TabIndex = 23
        '
        'Ser_CB
        '
        Me.Ser_CB.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.Ser_CB.FormattingEnabled = True
        Me.Ser_CB.Items.AddRange(New Object() {"массовое", "крупносерийное", "среднесерийное", "мелкосерийное"})
        Me.Ser_CB.Location = New System.Drawing.Point(5, 26)
        Me.Ser_CB.Name = "Ser_CB"
        Me.Ser_CB.Size = New System.Drawing.Size(402, 26)
        Me.Ser_CB.TabIndex = 9
        '
        'Ser_LAB
        '
        Me.Ser_LAB.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Italic)
        Me.Ser_LAB.Location = New System.Drawing.Point(413, 25)
        Me.Ser_LAB.Name = "Ser_LAB"
        Me.Ser_LAB.Size = New System.Drawing.Size(416, 47)
        Me.Ser_LAB.TabIndex = 4
        Me.Ser_LAB.Text = "Расстояние перемещения руки или предмета, S, мм .........................................." & _
    "................................................"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.Location = New System.Drawing.Point(1, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(457, 20)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Серийность производства:"
        '
        'P_Stesn
        '
        Me.P_Stesn.Controls.Add(Me.Stesn_CB)
        Me.P_Stesn.Controls.Add(Me.Stesn_LAB)
        Me.P_Stesn.Controls.Add(Me.Label14)
        Me.P_Stesn.Location = New System.Drawing.Point(0, 658)
        Me.P_Stesn.Name = "P_Stesn"
        Me.P_Stesn.Size = New System.Drawing.Size(832, 56)
        Me.P_Stesn.TabIndex = 22
        '
        'Stesn_CB
        '
        Me.Stesn_CB.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.Stesn_CB.FormattingEnabled = True
        Me.Stesn_CB.Items.AddRange(New Object() {"свободно", "стесненно", "очень стесненно"})
        Me.Stesn_CB.Location = New System.Drawing.Point(5, 26)
        Me.Stesn_CB.Name = "Stesn_CB"
        Me.Stesn_CB.Size = New System.Drawing.Size(402, 26)
        Me.Stesn_CB.TabIndex = 9
        '
        'Stesn_LAB
        '
        Me.Stesn_LAB.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Italic)
        Me.Stesn_LAB.Location = New System.Drawing.Point(413, 25)
        Me.Stesn_LAB.Name = "Stesn_LAB"
        Me.Stesn_LAB.Size = New System.Drawing.Size(416, 47)
        Me.Stesn_LAB.TabIndex = 4
        Me.Stesn_LAB.Text = "Расстояние перемещения руки или предмета, S, мм .........................................." & _
    "................................................"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label14.Location = New System.Drawing.Point(1, 3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(457, 20)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Стесненность:"
        '
        'P_Plotn
        '
        Me.P_Plotn.Controls.Add(Me.Plotn_CB)
        Me.P_Plotn.Controls.Add(Me.Plotn_LAB)
        Me.P_Plotn.Controls.Add(Me.Label13)
        Me.P_Plotn.Location = New System.Drawing.Point(0, 601)
        Me.P_Plotn.Name = "P_Plotn"
        Me.P_Plotn.Size = New System.Drawing.Size(832, 56)
        Me.P_Plotn.TabIndex = 21
        '
        'Plotn_CB
        '
        Me.Plotn_CB.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.Plotn_CB.FormattingEnabled = True
        Me.Plotn_CB.Items.AddRange(New Object() {"свободное", "плотное", "тугое"})
        Me.Plotn_CB.Location = New System.Drawing.Point(5, 26)
        Me.Plotn_CB.Name = "Plotn_CB"
        Me.Plotn_CB.Size = New System.Drawing.Size(402, 26)
        Me.Plotn_CB.TabIndex = 9
        '
        'Plotn_LAB
        '
        Me.Plotn_LAB.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Italic)
        Me.Plotn_LAB.Location = New System.Drawing.Point(413, 25)
        Me.Plotn_LAB.Name = "Plotn_LAB"
        Me.Plotn_LAB.Size = New System.Drawing.Size(416, 47)
        Me.Plotn_LAB.TabIndex = 4
        Me.Plotn_LAB.Text = "Расстояние перемещения руки или предмета, S, мм .........................................." & _
    "................................................"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.Location = New System.Drawing.Point(1, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(457, 20)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Плотность соединения:"
        '
        'P_Udob
        '
        Me.P_Udob.Controls.Add(Me.Udob_CB)
        Me.P_Udob.Controls.Add(Me.Udob_LAB)
        Me.P_Udob.Controls.Add(Me.Label12)
        Me.P_Udob.Location = New System.Drawing.Point(0, 543)
        Me.P_Udob.Name = "P_Udob"
        Me.P_Udob.Size = New System.Drawing.Size(832, 56)
        Me.P_Udob.TabIndex = 20
        '
        'Udob_CB
        '
        Me.Udob_CB.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.Udob_CB.FormattingEnabled = True
        Me.Udob_CB.Items.AddRange(New Object() {"удобно", "неудобно", "очень неудобно"})
        Me.Udob_CB.Location = New System.Drawing.Point(5, 26)
        Me.Udob_CB.Name = "Udob_CB"
        Me.Udob_CB.Size = New System.Drawing.Size(402, 26)
        Me.Udob_CB.TabIndex = 9
        '
        'Udob_LAB
        '
        Me.Udob_LAB.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Italic)
        Me.Udob_LAB.Location = New System.Drawing.Point(413, 25)
        Me.Udob_LAB.Name = "Udob_LAB"
        Me.Udob_LAB.Size = New System.Drawing.Size(416, 47)
        Me.Udob_LAB.TabIndex = 4
        Me.Udob_LAB.Text = "Расстояние перемещения руки или предмета, S, мм .........................................." & _
    "................................................"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(1, 3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(457, 20)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Удобство работы:"
        '
        'P_Orient
        '
        Me.P_Orient.Controls.Add(Me.Orient_CB)
        Me.P_Orient.Controls.Add(Me.Orient_LAB)
        Me.P_Orient.Controls.Add(Me.Label11)
        Me.P_Orient.Location = New System.Drawing.Point(0, 485)
        Me.P_Orient.Name = "P_Orient"
        Me.P_Orient.Size = New System.Drawing.Size(832, 56)
        Me.P_Orient.TabIndex = 19
        '
        'Orient_CB
        '
        Me.Orient_CB.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.Orient_CB.FormattingEnabled = True
        Me.Orient_CB.Items.AddRange(New Object() {"малая", "средняя", "большая"})
        Me.Orient_CB.Location = New System.Drawing.Point(5, 26)
        Me.Orient_CB.Name = "Orient_CB"
        Me.Orient_CB.Size = New System.Drawing.Size(402, 26)
        Me.Orient_CB.TabIndex = 9
        '
        'Orient_LAB
        '
        Me.Orient_LAB.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Italic)
        Me.Orient_LAB.Location = New System.Drawing.Point(413, 25)
        Me.Orient_LAB.Name = "Orient_LAB"
        Me.Orient_LAB.Size = New System.Drawing.Size(416, 47)
        Me.Orient_LAB.TabIndex = 4
        Me.Orient_LAB.Text = "Расстояние перемещения руки или предмета, S, мм .........................................." & _
    "................................................"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(1, 3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(457, 20)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Степень ориентирования:"
        '
        'P_Contr
        '
        Me.P_Contr.Controls.Add(Me.Contr_CB)
        Me.P_Contr.Controls.Add(Me.Contr_LAB)
        Me.P_Contr.Controls.Add(Me.Label10)
        Me.P_Contr.Location = New System.Drawing.Point(0, 427)
        Me.P_Contr.Name = "P_Contr"
        Me.P_Contr.Size = New System.Drawing.Size(832, 56)
        Me.P_Contr.TabIndex = 18
        '
        'Contr_CB
        '
        Me.Contr_CB.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.Contr_CB.FormattingEnabled = True
        Me.Contr_CB.Items.AddRange(New Object() {"малая", "средняя", "большая"})
        Me.Contr_CB.Location = New System.Drawing.Point(5, 26)
        Me.Contr_CB.Name = "Contr_CB"
        Me.Contr_CB.Size = New System.Drawing.Size(402, 26)
        Me.Contr_CB.TabIndex = 9
        '
        'Contr_LAB
        '
        Me.Contr_LAB.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Italic)
        Me.Contr_LAB.Location = New System.Drawing.Point(413, 25)
        Me.Contr_LAB.Name = "Contr_LAB"
        Me.Contr_LAB.Size = New System.Drawing.Size(416, 47)
        Me.Contr_LAB.TabIndex = 4
        Me.Contr_LAB.Text = "Расстояние перемещения руки или предмета, S, мм .........................................." & _
    "................................................"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(1, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(457, 20)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Степень контроля:"
        '
        'P_Ostor
        '
        Me.P_Ostor.Controls.Add(Me.Ostor_CB)
        Me.P_Ostor.Controls.Add(Me.Ostor_LAB)
        Me.P_Ostor.Controls.Add(Me.Ostor_Caption)
        Me.P_Ostor.Location = New System.Drawing.Point(0, 369)
        Me.P_Ostor.Name = "P_Ostor"
        Me.P_Ostor.Size = New System.Drawing.Size(832, 56)
        Me.P_Ostor.TabIndex = 17
        '
        'Ostor_CB
        '
        Me.Ostor_CB.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.Ostor_CB.FormattingEnabled = True
        Me.Ostor_CB.Items.AddRange(New Object() {"без осторожности", "с осторожностью"})
        Me.Ostor_CB.Location = New System.Drawing.Point(5, 26)
        Me.Ostor_CB.Name = "Ostor_CB"
        Me.Ostor_CB.Size = New System.Drawing.Size(402, 26)
        Me.Ostor_CB.TabIndex = 9
        '
        'Ostor_LAB
        '
        Me.Ostor_LAB.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Italic)
        Me.Ostor_LAB.Location = New System.Drawing.Point(413, 25)
        Me.Ostor_LAB.Name = "Ostor_LAB"
        Me.Ostor_LAB.Size = New System.Drawing.Size(416, 47)
        Me.Ostor_LAB.TabIndex = 4
        Me.Ostor_LAB.Text = "Расстояние перемещения руки или предмета, S, мм .........................................." & _
    "................................................"
        '
        'Ostor_Caption
        '
        Me.Ostor_Caption.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Ostor_Caption.Location = New System.Drawing.Point(1, 3)
        Me.Ostor_Caption.Name = "Ostor_Caption"
        Me.Ostor_Caption.Size = New System.Drawing.Size(457, 20)
        Me.Ostor_Caption.TabIndex = 3
        Me.Ostor_Caption.Text = "Наличие осторожности:"
        '
        'P7
        '
        Me.P7.Controls.Add(Me.et_F)
        Me.P7.Controls.Add(Me.Lab_P7)
        Me.P7.Controls.Add(Me.Label9)
        Me.P7.Location = New System.Drawing.Point(0, 339)
        Me.P7.Name = "P7"
        Me.P7.Size = New System.Drawing.Size(832, 30)
        Me.P7.TabIndex = 16
        '
        'et_F
        '
        Me.et_F.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.et_F.Location = New System.Drawing.Point(657, 0)
        Me.et_F.Name = "et_F"
        Me.et_F.Size = New System.Drawing.Size(89, 26)
        Me.et_F.TabIndex = 5
        Me.et_F.Text = "0"
        Me.et_F.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.et_F.WordWrap = False
        '
        'Lab_P7
        '
        Me.Lab_P7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Lab_P7.Location = New System.Drawing.Point(754, 7)
        Me.Lab_P7.Name = "Lab_P7"
        Me.Lab_P7.Size = New System.Drawing.Size(74, 20)
        Me.Lab_P7.TabIndex = 4
        Me.Lab_P7.Text = "(50...2000)"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(1, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(690, 20)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = resources.GetString("Label9.Text")
        '
        'P6
        '
        Me.P6.Controls.Add(Me.et_D)
        Me.P6.Controls.Add(Me.Lab_P6)
        Me.P6.Controls.Add(Me.Label8)
        Me.P6.Location = New System.Drawing.Point(0, 309)
        Me.P6.Name = "P6"
        Me.P6.Size = New System.Drawing.Size(832, 30)
        Me.P6.TabIndex = 15
        '
        'et_D
        '
        Me.et_D.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.et_D.Location = New System.Drawing.Point(657, 0)
        Me.et_D.Name = "et_D"
        Me.et_D.Size = New System.Drawing.Size(89, 26)
        Me.et_D.TabIndex = 5
        Me.et_D.Text = "0"
        Me.et_D.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.et_D.WordWrap = False
        '
        'Lab_P6
        '
        Me.Lab_P6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Lab_P6.Location = New System.Drawing.Point(754, 7)
        Me.Lab_P6.Name = "Lab_P6"
        Me.Lab_P6.Size = New System.Drawing.Size(74, 20)
        Me.Lab_P6.TabIndex = 4
        Me.Lab_P6.Text = "(50...2000)"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(1, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(690, 20)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = resources.GetString("Label8.Text")
        '
        'P5
        '
        Me.P5.Controls.Add(Me.et_Lbol)
        Me.P5.Controls.Add(Me.Lab_P5)
        Me.P5.Controls.Add(Me.Label7)
        Me.P5.Location = New System.Drawing.Point(0, 279)
        Me.P5.Name = "P5"
        Me.P5.Size = New System.Drawing.Size(832, 30)
        Me.P5.TabIndex = 14
        '
        'et_Lbol
        '
        Me.et_Lbol.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.et_Lbol.Location = New System.Drawing.Point(657, 0)
        Me.et_Lbol.Name = "et_Lbol"
        Me.et_Lbol.Size = New System.Drawing.Size(89, 26)
        Me.et_Lbol.TabIndex = 5
        Me.et_Lbol.Text = "0"
        Me.et_Lbol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.et_Lbol.WordWrap = False
        '
        'Lab_P5
        '
        Me.Lab_P5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Lab_P5.Location = New System.Drawing.Point(754, 7)
        Me.Lab_P5.Name = "Lab_P5"
        Me.Lab_P5.Size = New System.Drawing.Size(74, 20)
        Me.Lab_P5.TabIndex = 4
        Me.Lab_P5.Text = "(50...2000)"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(1, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(690, 20)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'P4
        '
        Me.P4.Controls.Add(Me.et_Fi)
        Me.P4.Controls.Add(Me.Lab_P4)
        Me.P4.Controls.Add(Me.Label6)
        Me.P4.Location = New System.Drawing.Point(0, 249)
        Me.P4.Name = "P4"
        Me.P4.Size = New System.Drawing.Size(832, 30)
        Me.P4.TabIndex = 13
        '
        'et_Fi
        '
        Me.et_Fi.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.et_Fi.Location = New System.Drawing.Point(657, 0)
        Me.et_Fi.Name = "et_Fi"
        Me.et_Fi.Size = New System.Drawing.Size(89, 26)
        Me.et_Fi.TabIndex = 5
        Me.et_Fi.Text = "0"
        Me.et_Fi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.et_Fi.WordWrap = False
        '
        'Lab_P4
        '
        Me.Lab_P4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Lab_P4.Location = New System.Drawing.Point(754, 7)
        Me.Lab_P4.Name = "Lab_P4"
        Me.Lab_P4.Size = New System.Drawing.Size(74, 20)
        Me.Lab_P4.TabIndex = 4
        Me.Lab_P4.Text = "(50...2000)"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(1, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(690, 20)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = resources.GetString("Label6.Text")
        '
        'P3
        '
        Me.P3.Controls.Add(Me.et_Lmal)
        Me.P3.Controls.Add(Me.Lab_P3)
        Me.P3.Controls.Add(Me.Label5)
        Me.P3.Location = New System.Drawing.Point(0, 219)
        Me.P3.Name = "P3"
        Me.P3.Size = New System.Drawing.Size(832, 30)
        Me.P3.TabIndex = 12
        '
        'et_Lmal
        '
        Me.et_Lmal.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.et_Lmal.Location = New System.Drawing.Point(657, 0)
        Me.et_Lmal.Name = "et_Lmal"
        Me.et_Lmal.Size = New System.Drawing.Size(89, 26)
        Me.et_Lmal.TabIndex = 5
        Me.et_Lmal.Text = "0"
        Me.et_Lmal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.et_Lmal.WordWrap = False
        '
        'Lab_P3
        '
        Me.Lab_P3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Lab_P3.Location = New System.Drawing.Point(754, 7)
        Me.Lab_P3.Name = "Lab_P3"
        Me.Lab_P3.Size = New System.Drawing.Size(74, 20)
        Me.Lab_P3.TabIndex = 4
        Me.Lab_P3.Text = "(50...2000)"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(1, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(690, 20)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'P2
        '
        Me.P2.Controls.Add(Me.et_P)
        Me.P2.Controls.Add(Me.Lab_P2)
        Me.P2.Controls.Add(Me.Label4)
        Me.P2.Location = New System.Drawing.Point(0, 189)
        Me.P2.Name = "P2"
        Me.P2.Size = New System.Drawing.Size(832, 30)
        Me.P2.TabIndex = 11
        '
        'et_P
        '
        Me.et_P.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.et_P.Location = New System.Drawing.Point(657, 0)
        Me.et_P.Name = "et_P"
        Me.et_P.Size = New System.Drawing.Size(89, 26)
        Me.et_P.TabIndex = 5
        Me.et_P.Text = "0"
        Me.et_P.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.et_P.WordWrap = False
        '
        'Lab_P2
        '
        Me.Lab_P2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Lab_P2.Location = New System.Drawing.Point(754, 7)
        Me.Lab_P2.Name = "Lab_P2"
        Me.Lab_P2.Size = New System.Drawing.Size(74, 20)
        Me.Lab_P2.TabIndex = 4
        Me.Lab_P2.Text = "(50...2000)"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(1, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(690, 20)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'P1
        '
        Me.P1.Controls.Add(Me.et_S)
        Me.P1.Controls.Add(Me.Lab_P1)
        Me.P1.Controls.Add(Me.Label3)
        Me.P1.Location = New System.Drawing.Point(0, 159)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(832, 30)
        Me.P1.TabIndex = 10
        '
        'et_S
        '
        Me.et_S.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.et_S.Location = New System.Drawing.Point(657, 0)
        Me.et_S.Name = "et_S"
        Me.et_S.Size = New System.Drawing.Size(89, 26)
        Me.et_S.TabIndex = 5
        Me.et_S.Text = "0"
        Me.et_S.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.et_S.WordWrap = False
        '
        'Lab_P1
        '
        Me.Lab_P1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Lab_P1.Location = New System.Drawing.Point(754, 7)
        Me.Lab_P1.Name = "Lab_P1"
        Me.Lab_P1.Size = New System.Drawing.Size(74, 20)
        Me.Lab_P1.TabIndex = 4
        Me.Lab_P1.Text = "(50...2000)"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(1, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(690, 20)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'Opis
        '
        Me.Opis.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Italic)
        Me.Opis.Location = New System.Drawing.Point(1, 71)
        Me.Opis.Name = "Opis"
        Me.Opis.Size = New System.Drawing.Size(831, 83)
        Me.Opis.TabIndex = 9
        Me.Opis.Text = "Описание микроэлемента....."
        '
        'Spis
        '
        Me.Spis.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.Spis.FormattingEnabled = True
        Me.Spis.Location = New System.Drawing.Point(1, 37)
        Me.Spis.Name = "Spis"
        Me.Spis.Size = New System.Drawing.Size(832, 26)
        Me.Spis.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(1, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(828, 19)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Микроэлемент:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Green
        Me.Button1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(677, 432)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(180, 30)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Принять и вписать"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Goldenrod
        Me.Button2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(15, 432)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(180, 30)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Отмена"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'P_Res
        '
        Me.P_Res.BackColor = System.Drawing.Color.WhiteSmoke
        Me.P_Res.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.P_Res.Controls.Add(Me.Kod)
        Me.P_Res.Controls.Add(Me.Norma)
        Me.P_Res.Location = New System.Drawing.Point(5, 382)
        Me.P_Res.Name = "P_Res"
        Me.P_Res.Size = New System.Drawing.Size(852, 35)
        Me.P_Res.TabIndex = 3
        '
        'Kod
        '
        Me.Kod.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Kod.Location = New System.Drawing.Point(399, -1)
        Me.Kod.Name = "Kod"
        Me.Kod.Size = New System.Drawing.Size(435, 34)
        Me.Kod.TabIndex = 5
        Me.Kod.Text = "Здесь будет код микроэлемента"
        Me.Kod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Norma
        '
        Me.Norma.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Norma.Location = New System.Drawing.Point(15, 0)
        Me.Norma.Name = "Norma"
        Me.Norma.Size = New System.Drawing.Size(370, 35)
        Me.Norma.TabIndex = 4
        Me.Norma.Text = "Здесь будет норма на микроэлемент"
        Me.Norma.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PO
        '
        Me.PO.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.PO.Location = New System.Drawing.Point(405, 410)
        Me.PO.Name = "PO"
        Me.PO.Size = New System.Drawing.Size(435, 20)
        Me.PO.TabIndex = 6
        Me.PO.Text = "Здесь будет формуда для расчета микроэлемента"
        Me.PO.Visible = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.PapayaWhip
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Location = New System.Drawing.Point(873, 3)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(159, 465)
        Me.RichTextBox1.TabIndex = 7
        Me.RichTextBox1.Text = ""
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(873, 12)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(282, 54)
        Me.TextBox1.TabIndex = 8
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        Me.TextBox1.Visible = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(195, 432)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(485, 30)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Приложение в тестовом режиме, часть функций ограничена."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Visible = False
        '
        'Elements_Layout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.PapayaWhip
        Me.ClientSize = New System.Drawing.Size(1035, 480)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PO)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.P_Res)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Elements_Layout"
        Me.Text = "Справочник нормативов времени на отдельные микроэлементы"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.P_Ser.ResumeLayout(False)
        Me.P_Stesn.ResumeLayout(False)
        Me.P_Plotn.ResumeLayout(False)
        Me.P_Udob.ResumeLayout(False)
        Me.P_Orient.ResumeLayout(False)
        Me.P_Contr.ResumeLayout(False)
        Me.P_Ostor.ResumeLayout(False)
        Me.P7.ResumeLayout(False)
        Me.P7.PerformLayout()
        Me.P6.ResumeLayout(False)
        Me.P6.PerformLayout()
        Me.P5.ResumeLayout(False)
        Me.P5.PerformLayout()
        Me.P4.ResumeLayout(False)
        Me.P4.PerformLayout()
        Me.P3.ResumeLayout(False)
        Me.P3.PerformLayout()
        Me.P2.ResumeLayout(False)
        Me.P2.PerformLayout()
        Me.P1.ResumeLayout(False)
        Me.P1.PerformLayout()
        Me.P_Res.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents P4 As System.Windows.Forms.Panel
    Friend WithEvents et_Fi As System.Windows.Forms.TextBox
    Friend WithEvents Lab_P4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents P3 As System.Windows.Forms.Panel
    Friend WithEvents et_Lmal As System.Windows.Forms.TextBox
    Friend WithEvents Lab_P3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents P2 As System.Windows.Forms.Panel
    Friend WithEvents et_P As System.Windows.Forms.TextBox
    Friend WithEvents Lab_P2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents P1 As System.Windows.Forms.Panel
    Friend WithEvents et_S As System.Windows.Forms.TextBox
    Friend WithEvents Lab_P1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Opis As System.Windows.Forms.Label
    Friend WithEvents Spis As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents P5 As System.Windows.Forms.Panel
    Friend WithEvents et_Lbol As System.Windows.Forms.TextBox
    Friend WithEvents Lab_P5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents P7 As System.Windows.Forms.Panel
    Friend WithEvents et_F As System.Windows.Forms.TextBox
    Friend WithEvents Lab_P7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents P6 As System.Windows.Forms.Panel
    Friend WithEvents et_D As System.Windows.Forms.TextBox
    Friend WithEvents Lab_P6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents P_Ostor As System.Windows.Forms.Panel
    Friend WithEvents Ostor_CB As System.Windows.Forms.ComboBox
    Friend WithEvents Ostor_LAB As System.Windows.Forms.Label
    Friend WithEvents Ostor_Caption As System.Windows.Forms.Label
    Friend WithEvents P_Contr As System.Windows.Forms.Panel
    Friend WithEvents Contr_CB As System.Windows.Forms.ComboBox
    Friend WithEvents Contr_LAB As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents P_Ser As System.Windows.Forms.Panel
    Friend WithEvents Ser_CB As System.Windows.Forms.ComboBox
    Friend WithEvents Ser_LAB As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents P_Stesn As System.Windows.Forms.Panel
    Friend WithEvents Stesn_CB As System.Windows.Forms.ComboBox
    Friend WithEvents Stesn_LAB As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents P_Plotn As System.Windows.Forms.Panel
    Friend WithEvents Plotn_CB As System.Windows.Forms.ComboBox
    Friend WithEvents Plotn_LAB As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents P_Udob As System.Windows.Forms.Panel
    Friend WithEvents Udob_CB As System.Windows.Forms.ComboBox
    Friend WithEvents Udob_LAB As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents P_Orient As System.Windows.Forms.Panel
    Friend WithEvents Orient_CB As System.Windows.Forms.ComboBox
    Friend WithEvents Orient_LAB As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents P_Res As System.Windows.Forms.Panel
    Friend WithEvents PO As System.Windows.Forms.Label
    Friend WithEvents Kod As System.Windows.Forms.Label
    Friend WithEvents Norma As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
