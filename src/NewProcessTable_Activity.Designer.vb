<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewProcessTable_Activity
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

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Form
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NewProcessTable_Activity))
        Me.CLV = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menu_AddSverhu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_AddSnizu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_DeleteStroku = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ClearCell = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_CopyCell = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_PasteCell = New System.Windows.Forms.ToolStripMenuItem()
        Me.Niz_Panel = New System.Windows.Forms.Panel()
        Me.Img_Primer = New System.Windows.Forms.PictureBox()
        Me.Lbl_FileName = New System.Windows.Forms.Label()
        Me.Img_XLSFile = New System.Windows.Forms.PictureBox()
        Me.Img_ClearTable = New System.Windows.Forms.PictureBox()
        Me.Img_Open = New System.Windows.Forms.PictureBox()
        Me.Img_Save = New System.Windows.Forms.PictureBox()
        Me.Lbl_Norma = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Primer01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Primer0203 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Primer2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Primer3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Primer0405 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Primer4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Primer5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.CLV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Niz_Panel.SuspendLayout()
        CType(Me.Img_Primer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Img_XLSFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Img_ClearTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Img_Open, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Img_Save, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CLV
        '
        Me.CLV.AllowUserToAddRows = False
        Me.CLV.AllowUserToDeleteRows = False
        Me.CLV.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.CLV.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.CLV.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Green
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Green
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CLV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.CLV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CLV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 8.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Lavender
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CLV.DefaultCellStyle = DataGridViewCellStyle2
        Me.CLV.EnableHeadersVisualStyles = False
        Me.CLV.GridColor = System.Drawing.SystemColors.Control
        Me.CLV.Location = New System.Drawing.Point(0, 0)
        Me.CLV.Margin = New System.Windows.Forms.Padding(0)
        Me.CLV.MultiSelect = False
        Me.CLV.Name = "CLV"
        Me.CLV.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Green
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Green
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CLV.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.CLV.RowHeadersVisible = False
        Me.CLV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.CLV.Size = New System.Drawing.Size(724, 388)
        Me.CLV.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column1.Frozen = True
        Me.Column1.HeaderText = "№"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 25
        '
        'Column2
        '
        Me.Column2.HeaderText = "Название трудового приема"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column2.Width = 200
        '
        'Column3
        '
        Me.Column3.HeaderText = "Составляющие трудового приема"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column3.Width = 200
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column4.HeaderText = "Левая рука"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column4.Width = 200
        '
        'Column5
        '
        Me.Column5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column5.HeaderText = "Правая рука"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column5.Width = 200
        '
        'Column6
        '
        Me.Column6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column6.HeaderText = "Ноги"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column6.Width = 200
        '
        'Column7
        '
        Me.Column7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column7.HeaderText = "Туловище"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column7.Width = 200
        '
        'Column8
        '
        Me.Column8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column8.HeaderText = "Глаза"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column8.Width = 200
        '
        'Column9
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column9.HeaderText = "Итого по строке"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_AddSverhu, Me.Menu_Edit, Me.Menu_AddSnizu, Me.Menu_DeleteStroku, Me.Menu_ClearCell, Me.Menu_CopyCell, Me.Menu_PasteCell})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(286, 214)
        '
        'Menu_AddSverhu
        '
        Me.Menu_AddSverhu.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Menu_AddSverhu.Image = CType(resources.GetObject("Menu_AddSverhu.Image"), System.Drawing.Image)
        Me.Menu_AddSverhu.Name = "Menu_AddSverhu"
        Me.Menu_AddSverhu.ShortcutKeyDisplayString = "Alt+Ins"
        Me.Menu_AddSverhu.Size = New System.Drawing.Size(285, 30)
        Me.Menu_AddSverhu.Text = "добавить строку выше"
        '
        'Menu_Edit
        '
        Me.Menu_Edit.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Menu_Edit.Image = CType(resources.GetObject("Menu_Edit.Image"), System.Drawing.Image)
        Me.Menu_Edit.Name = "Menu_Edit"
        Me.Menu_Edit.ShortcutKeyDisplayString = "Ctrl+E"
        Me.Menu_Edit.Size = New System.Drawing.Size(285, 30)
        Me.Menu_Edit.Text = "редактировать"
        Me.Menu_Edit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Menu_AddSnizu
        '
        Me.Menu_AddSnizu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Menu_AddSnizu.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Menu_AddSnizu.Image = CType(resources.GetObject("Menu_AddSnizu.Image"), System.Drawing.Image)
        Me.Menu_AddSnizu.Name = "Menu_AddSnizu"
        Me.Menu_AddSnizu.ShortcutKeyDisplayString = "Ctrl+Ins"
        Me.Menu_AddSnizu.Size = New System.Drawing.Size(285, 30)
        Me.Menu_AddSnizu.Text = "добавить строку ниже"
        Me.Menu_AddSnizu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Menu_DeleteStroku
        '
        Me.Menu_DeleteStroku.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Menu_DeleteStroku.Image = CType(resources.GetObject("Menu_DeleteStroku.Image"), System.Drawing.Image)
        Me.Menu_DeleteStroku.Name = "Menu_DeleteStroku"
        Me.Menu_DeleteStroku.ShortcutKeyDisplayString = "Ctrl+Del"
        Me.Menu_DeleteStroku.Size = New System.Drawing.Size(285, 30)
        Me.Menu_DeleteStroku.Text = "удалить строку"
        Me.Menu_DeleteStroku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Menu_ClearCell
        '
        Me.Menu_ClearCell.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Menu_ClearCell.Image = CType(resources.GetObject("Menu_ClearCell.Image"), System.Drawing.Image)
        Me.Menu_ClearCell.Name = "Menu_ClearCell"
        Me.Menu_ClearCell.Size = New System.Drawing.Size(285, 30)
        Me.Menu_ClearCell.Text = "очистить ячейку"
        Me.Menu_ClearCell.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Menu_CopyCell
        '
        Me.Menu_CopyCell.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Menu_CopyCell.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Menu_CopyCell.Image = CType(resources.GetObject("Menu_CopyCell.Image"), System.Drawing.Image)
        Me.Menu_CopyCell.Name = "Menu_CopyCell"
        Me.Menu_CopyCell.ShortcutKeyDisplayString = "Ctrl+C"
        Me.Menu_CopyCell.Size = New System.Drawing.Size(285, 30)
        Me.Menu_CopyCell.Text = "копировать ячейку"
        Me.Menu_CopyCell.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Menu_PasteCell
        '
        Me.Menu_PasteCell.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Menu_PasteCell.Image = CType(resources.GetObject("Menu_PasteCell.Image"), System.Drawing.Image)
        Me.Menu_PasteCell.Name = "Menu_PasteCell"
        Me.Menu_PasteCell.ShortcutKeyDisplayString = "Ctrl+V"
        Me.Menu_PasteCell.Size = New System.Drawing.Size(285, 30)
        Me.Menu_PasteCell.Text = "вставить из памяти"
        Me.Menu_PasteCell.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Niz_Panel
        '
        Me.Niz_Panel.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Niz_Panel.Controls.Add(Me.Label2)
        Me.Niz_Panel.Controls.Add(Me.Img_Primer)
        Me.Niz_Panel.Controls.Add(Me.Lbl_FileName)
        Me.Niz_Panel.Controls.Add(Me.Img_XLSFile)
        Me.Niz_Panel.Controls.Add(Me.Img_ClearTable)
        Me.Niz_Panel.Controls.Add(Me.Img_Open)
        Me.Niz_Panel.Controls.Add(Me.Img_Save)
        Me.Niz_Panel.Controls.Add(Me.Lbl_Norma)
        Me.Niz_Panel.Location = New System.Drawing.Point(0, 432)
        Me.Niz_Panel.Name = "Niz_Panel"
        Me.Niz_Panel.Size = New System.Drawing.Size(724, 35)
        Me.Niz_Panel.TabIndex = 2
        Me.Niz_Panel.Visible = False
        '
        'Img_Primer
        '
        Me.Img_Primer.Image = CType(resources.GetObject("Img_Primer.Image"), System.Drawing.Image)
        Me.Img_Primer.Location = New System.Drawing.Point(552, 5)
        Me.Img_Primer.Name = "Img_Primer"
        Me.Img_Primer.Size = New System.Drawing.Size(25, 25)
        Me.Img_Primer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Img_Primer.TabIndex = 7
        Me.Img_Primer.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Img_Primer, "Пример Карты трудового процесса")
        '
        'Lbl_FileName
        '
        Me.Lbl_FileName.AutoEllipsis = True
        Me.Lbl_FileName.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_FileName.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_FileName.ForeColor = System.Drawing.Color.Gainsboro
        Me.Lbl_FileName.Location = New System.Drawing.Point(387, 5)
        Me.Lbl_FileName.Name = "Lbl_FileName"
        Me.Lbl_FileName.Padding = New System.Windows.Forms.Padding(5)
        Me.Lbl_FileName.Size = New System.Drawing.Size(159, 25)
        Me.Lbl_FileName.TabIndex = 6
        Me.Lbl_FileName.Text = "имя файла не задавалось"
        Me.Lbl_FileName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Img_XLSFile
        '
        Me.Img_XLSFile.Image = CType(resources.GetObject("Img_XLSFile.Image"), System.Drawing.Image)
        Me.Img_XLSFile.Location = New System.Drawing.Point(583, 5)
        Me.Img_XLSFile.Name = "Img_XLSFile"
        Me.Img_XLSFile.Size = New System.Drawing.Size(25, 25)
        Me.Img_XLSFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Img_XLSFile.TabIndex = 5
        Me.Img_XLSFile.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Img_XLSFile, "Экспорт в файл XML (для Excel, Calc и т.п.)")
        '
        'Img_ClearTable
        '
        Me.Img_ClearTable.Image = CType(resources.GetObject("Img_ClearTable.Image"), System.Drawing.Image)
        Me.Img_ClearTable.Location = New System.Drawing.Point(614, 5)
        Me.Img_ClearTable.Name = "Img_ClearTable"
        Me.Img_ClearTable.Size = New System.Drawing.Size(25, 25)
        Me.Img_ClearTable.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Img_ClearTable.TabIndex = 4
        Me.Img_ClearTable.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Img_ClearTable, "Создать новую пустую таблицу")
        '
        'Img_Open
        '
        Me.Img_Open.Image = CType(resources.GetObject("Img_Open.Image"), System.Drawing.Image)
        Me.Img_Open.Location = New System.Drawing.Point(645, 5)
        Me.Img_Open.Name = "Img_Open"
        Me.Img_Open.Size = New System.Drawing.Size(25, 25)
        Me.Img_Open.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Img_Open.TabIndex = 2
        Me.Img_Open.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Img_Open, "Открыть файл (Ctrl+L)")
        '
        'Img_Save
        '
        Me.Img_Save.Image = CType(resources.GetObject("Img_Save.Image"), System.Drawing.Image)
        Me.Img_Save.Location = New System.Drawing.Point(676, 5)
        Me.Img_Save.Name = "Img_Save"
        Me.Img_Save.Size = New System.Drawing.Size(25, 25)
        Me.Img_Save.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Img_Save.TabIndex = 1
        Me.Img_Save.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Img_Save, "Сохранить в файл (Ctrl+S)")
        '
        'Lbl_Norma
        '
        Me.Lbl_Norma.BackColor = System.Drawing.Color.White
        Me.Lbl_Norma.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Norma.Location = New System.Drawing.Point(5, 5)
        Me.Lbl_Norma.Name = "Lbl_Norma"
        Me.Lbl_Norma.Padding = New System.Windows.Forms.Padding(5)
        Me.Lbl_Norma.Size = New System.Drawing.Size(376, 25)
        Me.Lbl_Norma.TabIndex = 0
        Me.Lbl_Norma.Text = "Норма времени = 999.999 сек. (99999.999 т.д.м.)"
        Me.Lbl_Norma.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Primer01, Me.Primer0203, Me.Primer0405})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(463, 70)
        '
        'Primer01
        '
        Me.Primer01.Name = "Primer01"
        Me.Primer01.Size = New System.Drawing.Size(462, 22)
        Me.Primer01.Text = "Пример №1"
        '
        'Primer0203
        '
        Me.Primer0203.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Primer2, Me.Primer3})
        Me.Primer0203.Name = "Primer0203"
        Me.Primer0203.Size = New System.Drawing.Size(462, 22)
        Me.Primer0203.Text = "Фрезерование часовых отметок на циферблате для часов"
        '
        'Primer2
        '
        Me.Primer2.Name = "Primer2"
        Me.Primer2.Size = New System.Drawing.Size(504, 22)
        Me.Primer2.Text = "Пример №2. Исследуемый (существующий)  трудовой процесс"
        '
        'Primer3
        '
        Me.Primer3.Name = "Primer3"
        Me.Primer3.Size = New System.Drawing.Size(504, 22)
        Me.Primer3.Text = "Пример №3. Проектируемый (рациональный) трудовой процесс"
        '
        'Primer0405
        '
        Me.Primer0405.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Primer4, Me.Primer5})
        Me.Primer0405.Name = "Primer0405"
        Me.Primer0405.Size = New System.Drawing.Size(462, 22)
        Me.Primer0405.Text = "Сборка узла ""вал + шестерня"""
        '
        'Primer4
        '
        Me.Primer4.Name = "Primer4"
        Me.Primer4.Size = New System.Drawing.Size(504, 22)
        Me.Primer4.Text = "Пример №4. Исследуемый (существующий) трудовой процесс"
        '
        'Primer5
        '
        Me.Primer5.Name = "Primer5"
        Me.Primer5.Size = New System.Drawing.Size(504, 22)
        Me.Primer5.Text = "Пример №5. Проектируемый (рациональный) трудовой процесс"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(387, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 25)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Тестовый режим."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Visible = False
        '
        'NewProcessTable_Activity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.Niz_Panel)
        Me.Controls.Add(Me.CLV)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.Name = "NewProcessTable_Activity"
        Me.Padding = New System.Windows.Forms.Padding(0, 100, 0, 0)
        Me.Text = "Карта трудового процесса"
        CType(Me.CLV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Niz_Panel.ResumeLayout(False)
        CType(Me.Img_Primer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Img_XLSFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Img_ClearTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Img_Open, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Img_Save, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CLV As DataGridView
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents Menu_AddSverhu As ToolStripMenuItem
    Friend WithEvents Menu_Edit As ToolStripMenuItem
    Friend WithEvents Menu_AddSnizu As ToolStripMenuItem
    Friend WithEvents Menu_DeleteStroku As ToolStripMenuItem
    Friend WithEvents Menu_ClearCell As ToolStripMenuItem
    Friend WithEvents Menu_CopyCell As ToolStripMenuItem
    Friend WithEvents Menu_PasteCell As ToolStripMenuItem
    Friend WithEvents Niz_Panel As Panel
    Friend WithEvents Lbl_FileName As Label
    Friend WithEvents Img_XLSFile As PictureBox
    Friend WithEvents Img_ClearTable As PictureBox
    Friend WithEvents Img_Open As PictureBox
    Friend WithEvents Img_Save As PictureBox
    Friend WithEvents Lbl_Norma As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Img_Primer As PictureBox
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents Primer01 As ToolStripMenuItem
    Friend WithEvents Primer0203 As ToolStripMenuItem
    Friend WithEvents Primer2 As ToolStripMenuItem
    Friend WithEvents Primer3 As ToolStripMenuItem
    Friend WithEvents Primer0405 As ToolStripMenuItem
    Friend WithEvents Primer4 As ToolStripMenuItem
    Friend WithEvents Primer5 As ToolStripMenuItem
    Friend WithEvents Label2 As Label
End Class
