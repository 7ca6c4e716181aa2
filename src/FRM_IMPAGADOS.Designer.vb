<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_IMPAGADOS
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_IMPAGADOS))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TXT_BUSCAR = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.GRID_GASTOS = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CODIGO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FECHA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NOMBRE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CONCEPTO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TIPO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IMP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PAG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PEN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.REC = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ENTR = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.COMP = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.T = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.F = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TXT_PENDIENTE = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_VIDEO = New System.Windows.Forms.ToolStripButton()
        Me.CMD_NUEVO = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.CMD_HISTORICO = New System.Windows.Forms.ToolStripSplitButton()
        Me.TodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompletadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PendienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMD_FACTURAS = New System.Windows.Forms.ToolStripButton()
        Me.TXT_PAGADO = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TXT_TOTAL = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CMB_AÑO = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CMB_MES = New System.Windows.Forms.ComboBox()
        Me.TXT_FACTURADO = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TXT_POR_FACTURAR = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        CType(Me.GRID_GASTOS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TST_BOTONERA.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TXT_BUSCAR
        '
        Me.TXT_BUSCAR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_BUSCAR.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_BUSCAR.Location = New System.Drawing.Point(122, 137)
        Me.TXT_BUSCAR.Name = "TXT_BUSCAR"
        Me.TXT_BUSCAR.Size = New System.Drawing.Size(369, 24)
        Me.TXT_BUSCAR.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(9, 141)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 17)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Buscar cliente:"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(5, 53)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(915, 77)
        Me.TextBox2.TabIndex = 18
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        '
        'GRID_GASTOS
        '
        Me.GRID_GASTOS.AllowUserToAddRows = False
        Me.GRID_GASTOS.AllowUserToDeleteRows = False
        Me.GRID_GASTOS.AllowUserToResizeColumns = False
        Me.GRID_GASTOS.AllowUserToResizeRows = False
        Me.GRID_GASTOS.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_GASTOS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GRID_GASTOS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_GASTOS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.CODIGO, Me.FECHA, Me.NOMBRE, Me.CONCEPTO, Me.TIPO, Me.IMP, Me.PAG, Me.PEN, Me.REC, Me.ENTR, Me.COMP, Me.T, Me.F})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_GASTOS.DefaultCellStyle = DataGridViewCellStyle2
        Me.GRID_GASTOS.Location = New System.Drawing.Point(10, 174)
        Me.GRID_GASTOS.Name = "GRID_GASTOS"
        Me.GRID_GASTOS.ReadOnly = True
        Me.GRID_GASTOS.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_GASTOS.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.GRID_GASTOS.RowHeadersVisible = False
        Me.GRID_GASTOS.RowHeadersWidth = 25
        Me.GRID_GASTOS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GRID_GASTOS.Size = New System.Drawing.Size(910, 436)
        Me.GRID_GASTOS.TabIndex = 587
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'CODIGO
        '
        Me.CODIGO.FillWeight = 60.0!
        Me.CODIGO.HeaderText = "CODIGO"
        Me.CODIGO.Name = "CODIGO"
        Me.CODIGO.ReadOnly = True
        Me.CODIGO.Width = 90
        '
        'FECHA
        '
        Me.FECHA.FillWeight = 70.0!
        Me.FECHA.HeaderText = "FECHA"
        Me.FECHA.Name = "FECHA"
        Me.FECHA.ReadOnly = True
        '
        'NOMBRE
        '
        Me.NOMBRE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NOMBRE.HeaderText = "NOMBRE"
        Me.NOMBRE.Name = "NOMBRE"
        Me.NOMBRE.ReadOnly = True
        '
        'CONCEPTO
        '
        Me.CONCEPTO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.CONCEPTO.HeaderText = "CONCEPTO"
        Me.CONCEPTO.Name = "CONCEPTO"
        Me.CONCEPTO.ReadOnly = True
        '
        'TIPO
        '
        Me.TIPO.FillWeight = 80.0!
        Me.TIPO.HeaderText = "TIPO"
        Me.TIPO.Name = "TIPO"
        Me.TIPO.ReadOnly = True
        Me.TIPO.Width = 90
        '
        'IMP
        '
        Me.IMP.FillWeight = 60.0!
        Me.IMP.HeaderText = "IMP"
        Me.IMP.Name = "IMP"
        Me.IMP.ReadOnly = True
        Me.IMP.Width = 70
        '
        'PAG
        '
        Me.PAG.FillWeight = 60.0!
        Me.PAG.HeaderText = "PAG"
        Me.PAG.Name = "PAG"
        Me.PAG.ReadOnly = True
        Me.PAG.Width = 70
        '
        'PEN
        '
        Me.PEN.FillWeight = 60.0!
        Me.PEN.HeaderText = "PEN"
        Me.PEN.Name = "PEN"
        Me.PEN.ReadOnly = True
        Me.PEN.Width = 70
        '
        'REC
        '
        Me.REC.FillWeight = 40.0!
        Me.REC.HeaderText = "REC"
        Me.REC.Name = "REC"
        Me.REC.ReadOnly = True
        Me.REC.Width = 50
        '
        'ENTR
        '
        Me.ENTR.FillWeight = 40.0!
        Me.ENTR.HeaderText = "ENTR"
        Me.ENTR.Name = "ENTR"
        Me.ENTR.ReadOnly = True
        Me.ENTR.Width = 50
        '
        'COMP
        '
        Me.COMP.FillWeight = 45.0!
        Me.COMP.HeaderText = "COMP"
        Me.COMP.Name = "COMP"
        Me.COMP.ReadOnly = True
        Me.COMP.Width = 55
        '
        'T
        '
        Me.T.FillWeight = 30.0!
        Me.T.HeaderText = "T"
        Me.T.Name = "T"
        Me.T.ReadOnly = True
        Me.T.Width = 30
        '
        'F
        '
        Me.F.FillWeight = 30.0!
        Me.F.HeaderText = "F"
        Me.F.Name = "F"
        Me.F.ReadOnly = True
        Me.F.Width = 30
        '
        'TXT_PENDIENTE
        '
        Me.TXT_PENDIENTE.AcceptsTab = True
        Me.TXT_PENDIENTE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PENDIENTE.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_PENDIENTE.Location = New System.Drawing.Point(665, 618)
        Me.TXT_PENDIENTE.MaxLength = 8
        Me.TXT_PENDIENTE.Name = "TXT_PENDIENTE"
        Me.TXT_PENDIENTE.Size = New System.Drawing.Size(101, 24)
        Me.TXT_PENDIENTE.TabIndex = 588
        Me.TXT_PENDIENTE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(585, 620)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 17)
        Me.Label1.TabIndex = 589
        Me.Label1.Text = "Pendiente"
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_VIDEO, Me.CMD_NUEVO, Me.ToolStripLabel4, Me.CMD_HISTORICO, Me.CMD_FACTURAS})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(929, 43)
        Me.TST_BOTONERA.TabIndex = 13
        '
        'CMD_SALIR
        '
        Me.CMD_SALIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_SALIR.Image = My.Resources.Iconos._37_Salir
        Me.CMD_SALIR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_SALIR.Name = "CMD_SALIR"
        Me.CMD_SALIR.Size = New System.Drawing.Size(73, 40)
        Me.CMD_SALIR.Text = "Salir"
        '
        'CMD_VIDEO
        '
        Me.CMD_VIDEO.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_VIDEO.BackColor = System.Drawing.Color.Red
        Me.CMD_VIDEO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_VIDEO.ForeColor = System.Drawing.Color.White
        Me.CMD_VIDEO.Image = My.Resources.Iconos.camara
        Me.CMD_VIDEO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_VIDEO.Name = "CMD_VIDEO"
        Me.CMD_VIDEO.Size = New System.Drawing.Size(161, 40)
        Me.CMD_VIDEO.Text = "Ayuda en Video"
        '
        'CMD_NUEVO
        '
        Me.CMD_NUEVO.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_NUEVO.Image = My.Resources.Iconos._20_Nuevo
        Me.CMD_NUEVO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_NUEVO.Name = "CMD_NUEVO"
        Me.CMD_NUEVO.Size = New System.Drawing.Size(243, 40)
        Me.CMD_NUEVO.Text = "Crear nueva deuda o encargo"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(192, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'CMD_HISTORICO
        '
        Me.CMD_HISTORICO.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_HISTORICO.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TodoToolStripMenuItem, Me.CompletadoToolStripMenuItem, Me.PendienteToolStripMenuItem})
        Me.CMD_HISTORICO.Image = My.Resources.Iconos.historial
        Me.CMD_HISTORICO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_HISTORICO.Name = "CMD_HISTORICO"
        Me.CMD_HISTORICO.Size = New System.Drawing.Size(114, 40)
        Me.CMD_HISTORICO.Text = "Historico"
        '
        'TodoToolStripMenuItem
        '
        Me.TodoToolStripMenuItem.Name = "TodoToolStripMenuItem"
        Me.TodoToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.TodoToolStripMenuItem.Text = "Todo"
        '
        'CompletadoToolStripMenuItem
        '
        Me.CompletadoToolStripMenuItem.Name = "CompletadoToolStripMenuItem"
        Me.CompletadoToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.CompletadoToolStripMenuItem.Text = "Completado"
        '
        'PendienteToolStripMenuItem
        '
        Me.PendienteToolStripMenuItem.Name = "PendienteToolStripMenuItem"
        Me.PendienteToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.PendienteToolStripMenuItem.Text = "Pendiente"
        '
        'CMD_FACTURAS
        '
        Me.CMD_FACTURAS.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_FACTURAS.Image = My.Resources.Iconos._40_Facturar2
        Me.CMD_FACTURAS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_FACTURAS.Name = "CMD_FACTURAS"
        Me.CMD_FACTURAS.Size = New System.Drawing.Size(141, 40)
        Me.CMD_FACTURAS.Text = "Pasar a Ticket"
        '
        'TXT_PAGADO
        '
        Me.TXT_PAGADO.AcceptsTab = True
        Me.TXT_PAGADO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PAGADO.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_PAGADO.Location = New System.Drawing.Point(481, 618)
        Me.TXT_PAGADO.MaxLength = 8
        Me.TXT_PAGADO.Name = "TXT_PAGADO"
        Me.TXT_PAGADO.Size = New System.Drawing.Size(101, 24)
        Me.TXT_PAGADO.TabIndex = 590
        Me.TXT_PAGADO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(419, 620)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 17)
        Me.Label3.TabIndex = 591
        Me.Label3.Text = "Pagado"
        '
        'TXT_TOTAL
        '
        Me.TXT_TOTAL.AcceptsTab = True
        Me.TXT_TOTAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TOTAL.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_TOTAL.Location = New System.Drawing.Point(819, 618)
        Me.TXT_TOTAL.MaxLength = 8
        Me.TXT_TOTAL.Name = "TXT_TOTAL"
        Me.TXT_TOTAL.Size = New System.Drawing.Size(101, 24)
        Me.TXT_TOTAL.TabIndex = 592
        Me.TXT_TOTAL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(770, 620)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 17)
        Me.Label4.TabIndex = 593
        Me.Label4.Text = "Total"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.CMB_AÑO)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.CMB_MES)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(497, 114)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(423, 54)
        Me.GroupBox1.TabIndex = 594
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Periodo / fecha"
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.Iconos.button2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(340, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(77, 27)
        Me.Button1.TabIndex = 633
        Me.Button1.TabStop = False
        Me.Button1.Text = "Todo"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CMB_AÑO
        '
        Me.CMB_AÑO.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.CMB_AÑO.FormattingEnabled = True
        Me.CMB_AÑO.Location = New System.Drawing.Point(246, 19)
        Me.CMB_AÑO.Name = "CMB_AÑO"
        Me.CMB_AÑO.Size = New System.Drawing.Size(88, 24)
        Me.CMB_AÑO.TabIndex = 599
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(4, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 17)
        Me.Label5.TabIndex = 600
        Me.Label5.Text = "Mes"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(207, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 17)
        Me.Label6.TabIndex = 601
        Me.Label6.Text = "Año"
        '
        'CMB_MES
        '
        Me.CMB_MES.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.CMB_MES.FormattingEnabled = True
        Me.CMB_MES.Location = New System.Drawing.Point(41, 19)
        Me.CMB_MES.Name = "CMB_MES"
        Me.CMB_MES.Size = New System.Drawing.Size(163, 24)
        Me.CMB_MES.TabIndex = 598
        '
        'TXT_FACTURADO
        '
        Me.TXT_FACTURADO.AcceptsTab = True
        Me.TXT_FACTURADO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_FACTURADO.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_FACTURADO.Location = New System.Drawing.Point(86, 616)
        Me.TXT_FACTURADO.MaxLength = 8
        Me.TXT_FACTURADO.Name = "TXT_FACTURADO"
        Me.TXT_FACTURADO.Size = New System.Drawing.Size(101, 24)
        Me.TXT_FACTURADO.TabIndex = 597
        Me.TXT_FACTURADO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(7, 618)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 17)
        Me.Label7.TabIndex = 598
        Me.Label7.Text = "Facturado"
        '
        'TXT_POR_FACTURAR
        '
        Me.TXT_POR_FACTURAR.AcceptsTab = True
        Me.TXT_POR_FACTURAR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_POR_FACTURAR.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_POR_FACTURAR.Location = New System.Drawing.Point(291, 616)
        Me.TXT_POR_FACTURAR.MaxLength = 8
        Me.TXT_POR_FACTURAR.Name = "TXT_POR_FACTURAR"
        Me.TXT_POR_FACTURAR.Size = New System.Drawing.Size(101, 24)
        Me.TXT_POR_FACTURAR.TabIndex = 595
        Me.TXT_POR_FACTURAR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(196, 618)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 17)
        Me.Label8.TabIndex = 596
        Me.Label8.Text = "Por facturar"
        '
        'FRM_IMPAGADOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(929, 651)
        Me.ControlBox = False
        Me.Controls.Add(Me.TXT_FACTURADO)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TXT_POR_FACTURAR)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TXT_TOTAL)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TXT_PAGADO)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TXT_PENDIENTE)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GRID_GASTOS)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TXT_BUSCAR)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FRM_IMPAGADOS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Deudas pendientes"
        CType(Me.GRID_GASTOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_NUEVO As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TXT_BUSCAR As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents GRID_GASTOS As System.Windows.Forms.DataGridView
    Friend WithEvents TXT_PENDIENTE As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CMD_HISTORICO As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents TodoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompletadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PendienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TXT_PAGADO As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TXT_TOTAL As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CMB_AÑO As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CMB_MES As System.Windows.Forms.ComboBox
    Friend WithEvents TXT_FACTURADO As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TXT_POR_FACTURAR As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CMD_FACTURAS As System.Windows.Forms.ToolStripButton
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CODIGO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FECHA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NOMBRE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CONCEPTO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TIPO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IMP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PAG As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PEN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents REC As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ENTR As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents COMP As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents T As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents F As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CMD_VIDEO As System.Windows.Forms.ToolStripButton
End Class
