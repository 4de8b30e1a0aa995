Partial Class Main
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

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.StartPanel = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pObshiSpisok = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pKartaProcessa = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pKoeffPerekr = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pUserManual = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.LabelVerInfo = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StartPanel.SuspendLayout()
        Me.pObshiSpisok.SuspendLayout()
        Me.pKartaProcessa.SuspendLayout()
        Me.pKoeffPerekr.SuspendLayout()
        Me.pUserManual.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StartPanel
        '
        Me.StartPanel.BackColor = System.Drawing.Color.White
        Me.StartPanel.Controls.Add(Me.Label11)
        Me.StartPanel.Controls.Add(Me.pObshiSpisok)
        Me.StartPanel.Controls.Add(Me.pKartaProcessa)
        Me.StartPanel.Controls.Add(Me.pKoeffPerekr)
        Me.StartPanel.Controls.Add(Me.pUserManual)
        Me.StartPanel.Controls.Add(Me.PictureBox1)
        Me.StartPanel.Controls.Add(Me.PictureBox2)
        Me.StartPanel.Controls.Add(Me.PictureBox3)
        Me.StartPanel.Controls.Add(Me.PictureBox4)
        Me.StartPanel.Location = New System.Drawing.Point(0, 0)
        Me.StartPanel.Name = "StartPanel"
        Me.StartPanel.Size = New System.Drawing.Size(901, 600)
        Me.StartPanel.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label11.Location = New System.Drawing.Point(100, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(701, 60)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Базовая система микроэлементных нормативов времени (БСМ-1)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pObshiSpisok
        '
        Me.pObshiSpisok.BackColor = System.Drawing.Color.Green
        Me.pObshiSpisok.Controls.Add(Me.Label1)
        Me.pObshiSpisok.Controls.Add(Me.Label2)
        Me.pObshiSpisok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pObshiSpisok.Location = New System.Drawing.Point(20, 100)
        Me.pObshiSpisok.Name = "pObshiSpisok"
        Me.pObshiSpisok.Size = New System.Drawing.Size(420, 190)
        Me.pObshiSpisok.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(15, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(390, 60)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Общий список микроэлементов"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(15, 110)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(390, 40)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Нормативы времени на отдельные микроэлементы"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pKartaProcessa
        '
        Me.pKartaProcessa.BackColor = System.Drawing.Color.SeaGreen
        Me.pKartaProcessa.Controls.Add(Me.Label3)
        Me.pKartaProcessa.Controls.Add(Me.Label4)
        Me.pKartaProcessa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pKartaProcessa.Location = New System.Drawing.Point(461, 100)
        Me.pKartaProcessa.Name = "pKartaProcessa"
        Me.pKartaProcessa.Size = New System.Drawing.Size(420, 190)
        Me.pKartaProcessa.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(15, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(390, 60)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Карта трудового процесса"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(15, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(390, 40)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Расчет нормы времени на трудовой процесс"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pKoeffPerekr
        '
        Me.pKoeffPerekr.BackColor = System.Drawing.Color.SeaGreen
        Me.pKoeffPerekr.Controls.Add(Me.Label5)
        Me.pKoeffPerekr.Controls.Add(Me.Label6)
        Me.pKoeffPerekr.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pKoeffPerekr.Location = New System.Drawing.Point(20, 310)
        Me.pKoeffPerekr.Name = "pKoeffPerekr"
        Me.pKoeffPerekr.Size = New System.Drawing.Size(420, 190)
        Me.pKoeffPerekr.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(15, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(390, 60)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Коэффициенты совмещения"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(15, 110)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(390, 40)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Таблица коэффициентов для совмещения движений"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pUserManual
        '
        Me.pUserManual.BackColor = System.Drawing.Color.Green
        Me.pUserManual.Controls.Add(Me.Label7)
        Me.pUserManual.Controls.Add(Me.Label8)
        Me.pUserManual.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pUserManual.Location = New System.Drawing.Point(461, 310)
        Me.pUserManual.Name = "pUserManual"
        Me.pUserManual.Size = New System.Drawing.Size(420, 190)
        Me.pUserManual.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(15, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(390, 60)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Инструкция пользователя"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(15, 110)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(390, 40)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Как пользоваться приложением"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Gainsboro
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Location = New System.Drawing.Point(20, 520)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(60, 60)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Страница приложения на сайте разработчика")
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Gainsboro
        Me.PictureBox2.Location = New System.Drawing.Point(20, 20)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(60, 60)
        Me.PictureBox2.TabIndex = 6
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Gainsboro
        Me.PictureBox3.Location = New System.Drawing.Point(821, 20)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(60, 60)
        Me.PictureBox3.TabIndex = 7
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Gainsboro
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Location = New System.Drawing.Point(821, 520)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(60, 60)
        Me.PictureBox4.TabIndex = 8
        Me.PictureBox4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox4, "Выход из приложения")
        '
        'LabelVerInfo
        '
        Me.LabelVerInfo.AutoSize = True
        Me.LabelVerInfo.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.LabelVerInfo.Location = New System.Drawing.Point(0, 600)
        Me.LabelVerInfo.Name = "LabelVerInfo"
        Me.LabelVerInfo.TabIndex = 1
        Me.LabelVerInfo.Text = "Версия"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline)
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(700, 600)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Доступна новая версия приложения"
        '
        'Main
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(920, 640)
        Me.Controls.Add(Me.StartPanel)
        Me.Controls.Add(Me.LabelVerInfo)
        Me.Controls.Add(Me.Label9)
        Me.Name = "Main"
        Me.Text = "Главная"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StartPanel.ResumeLayout(False)
        Me.pObshiSpisok.ResumeLayout(False)
        Me.pKartaProcessa.ResumeLayout(False)
        Me.pKoeffPerekr.ResumeLayout(False)
        Me.pUserManual.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelVerInfo As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
