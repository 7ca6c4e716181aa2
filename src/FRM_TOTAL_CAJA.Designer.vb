<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_TOTAL_CAJA
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_TOTAL_CAJA))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.CMD_VIDEO = New System.Windows.Forms.ToolStripButton()
        Me.CMD_IMPRIMIR = New System.Windows.Forms.ToolStripSplitButton()
        Me.ImprimirTicketToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirA4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MV_FECHA_INICIO = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GRID_CAJA = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_TIPO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FECHA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DESCRIPCION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TOTAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TIPO_MONEDA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MV_FECHA_FIN = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CMD_BUSCAR = New System.Windows.Forms.Button()
        Me.CMD_HOY = New System.Windows.Forms.Button()
        Me.TXT_TOTAL = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LBL_PAYPAL = New System.Windows.Forms.Label()
        Me.TXT_TI_PAYPAL = New System.Windows.Forms.TextBox()
        Me.TXT_CI_PAYPAL = New System.Windows.Forms.TextBox()
        Me.LBL_BANCO = New System.Windows.Forms.Label()
        Me.TXT_TI_BANCO = New System.Windows.Forms.TextBox()
        Me.TXT_CI_BANCO = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TXT_TI_GASTOS = New System.Windows.Forms.TextBox()
        Me.TXT_CI_GASTOS = New System.Windows.Forms.TextBox()
        Me.LBL_VALE = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TXT_TI_VALE = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TXT_CI_VALE = New System.Windows.Forms.TextBox()
        Me.LBL_TARJETAS = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LBL_METALICO = New System.Windows.Forms.Label()
        Me.TXT_TI_VISAS = New System.Windows.Forms.TextBox()
        Me.TXT_CI_VISAS = New System.Windows.Forms.TextBox()
        Me.TXT_TI_METALICO = New System.Windows.Forms.TextBox()
        Me.TXT_CI_METALICO = New System.Windows.Forms.TextBox()
        Me.GRID_IVA = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.RB_ENTRADA = New System.Windows.Forms.RadioButton()
        Me.OPT_TODO_TIPO = New System.Windows.Forms.RadioButton()
        Me.RB_SALIDA = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CHK_FONDO = New System.Windows.Forms.CheckBox()
        Me.GRID_GRUPOS = New System.Windows.Forms.DataGridView()
        Me.Grupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RD_PAYPAL = New System.Windows.Forms.RadioButton()
        Me.RD_BANCO = New System.Windows.Forms.RadioButton()
        Me.RD_VALE = New System.Windows.Forms.RadioButton()
        Me.RD_TARJETA = New System.Windows.Forms.RadioButton()
        Me.RD_METALICO = New System.Windows.Forms.RadioButton()
        Me.RD_TODO = New System.Windows.Forms.RadioButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TST_BOTONERA.SuspendLayout()
        CType(Me.GRID_CAJA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.GRID_IVA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.GRID_GRUPOS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(9, 54)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(725, 48)
        Me.TextBox2.TabIndex = 546
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.ToolStripLabel4, Me.CMD_VIDEO, Me.CMD_IMPRIMIR})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(746, 43)
        Me.TST_BOTONERA.TabIndex = 14
        '
        'CMD_SALIR
        '
        Me.CMD_SALIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_SALIR.Image = My.Resources.Iconos._37_Salir
        Me.CMD_SALIR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_SALIR.Name = "CMD_SALIR"
        Me.CMD_SALIR.Size = New System.Drawing.Size(80, 40)
        Me.CMD_SALIR.Text = "Salir"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menú"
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
        'CMD_IMPRIMIR
        '
        Me.CMD_IMPRIMIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_IMPRIMIR.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirTicketToolStripMenuItem, Me.ImprimirA4ToolStripMenuItem})
        Me.CMD_IMPRIMIR.Image = My.Resources.Iconos._15_Imprimir
        Me.CMD_IMPRIMIR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_IMPRIMIR.Name = "CMD_IMPRIMIR"
        Me.CMD_IMPRIMIR.Size = New System.Drawing.Size(124, 40)
        Me.CMD_IMPRIMIR.Text = "Imprimir"
        '
        'ImprimirTicketToolStripMenuItem
        '
        Me.ImprimirTicketToolStripMenuItem.Name = "ImprimirTicketToolStripMenuItem"
        Me.ImprimirTicketToolStripMenuItem.Size = New System.Drawing.Size(188, 24)
        Me.ImprimirTicketToolStripMenuItem.Text = "Imprimir Ticket"
        '
        'ImprimirA4ToolStripMenuItem
        '
        Me.ImprimirA4ToolStripMenuItem.Name = "ImprimirA4ToolStripMenuItem"
        Me.ImprimirA4ToolStripMenuItem.Size = New System.Drawing.Size(188, 24)
        Me.ImprimirA4ToolStripMenuItem.Text = "Imprimir A4"
        '
        'MV_FECHA_INICIO
        '
        Me.MV_FECHA_INICIO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.MV_FECHA_INICIO.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.MV_FECHA_INICIO.Location = New System.Drawing.Point(9, 136)
        Me.MV_FECHA_INICIO.Name = "MV_FECHA_INICIO"
        Me.MV_FECHA_INICIO.Size = New System.Drawing.Size(114, 27)
        Me.MV_FECHA_INICIO.TabIndex = 0
        Me.MV_FECHA_INICIO.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(6, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 19)
        Me.Label2.TabIndex = 593
        Me.Label2.Text = "Fecha Inicio"
        '
        'GRID_CAJA
        '
        Me.GRID_CAJA.AllowUserToAddRows = False
        Me.GRID_CAJA.AllowUserToDeleteRows = False
        Me.GRID_CAJA.AllowUserToResizeColumns = False
        Me.GRID_CAJA.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightYellow
        Me.GRID_CAJA.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.GRID_CAJA.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_CAJA.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.GRID_CAJA.ColumnHeadersHeight = 30
        Me.GRID_CAJA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.ID_TIPO, Me.FECHA, Me.DESCRIPCION, Me.TOTAL, Me.TIPO_MONEDA})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_CAJA.DefaultCellStyle = DataGridViewCellStyle3
        Me.GRID_CAJA.Location = New System.Drawing.Point(109, 169)
        Me.GRID_CAJA.Name = "GRID_CAJA"
        Me.GRID_CAJA.ReadOnly = True
        Me.GRID_CAJA.RowHeadersVisible = False
        Me.GRID_CAJA.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GRID_CAJA.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GRID_CAJA.Size = New System.Drawing.Size(625, 267)
        Me.GRID_CAJA.TabIndex = 4
        Me.GRID_CAJA.TabStop = False
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'ID_TIPO
        '
        Me.ID_TIPO.HeaderText = "ID_TIPO"
        Me.ID_TIPO.Name = "ID_TIPO"
        Me.ID_TIPO.ReadOnly = True
        Me.ID_TIPO.Visible = False
        '
        'FECHA
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "d"
        DataGridViewCellStyle4.NullValue = "''"
        Me.FECHA.DefaultCellStyle = DataGridViewCellStyle4
        Me.FECHA.HeaderText = "Fecha"
        Me.FECHA.Name = "FECHA"
        Me.FECHA.ReadOnly = True
        '
        'DESCRIPCION
        '
        Me.DESCRIPCION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.NullValue = "''"
        Me.DESCRIPCION.DefaultCellStyle = DataGridViewCellStyle5
        Me.DESCRIPCION.HeaderText = "Descripción"
        Me.DESCRIPCION.Name = "DESCRIPCION"
        Me.DESCRIPCION.ReadOnly = True
        '
        'TOTAL
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "C2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.TOTAL.DefaultCellStyle = DataGridViewCellStyle6
        Me.TOTAL.HeaderText = "Total"
        Me.TOTAL.Name = "TOTAL"
        Me.TOTAL.ReadOnly = True
        '
        'TIPO_MONEDA
        '
        DataGridViewCellStyle7.NullValue = "''"
        Me.TIPO_MONEDA.DefaultCellStyle = DataGridViewCellStyle7
        Me.TIPO_MONEDA.HeaderText = "Moneda"
        Me.TIPO_MONEDA.Name = "TIPO_MONEDA"
        Me.TIPO_MONEDA.ReadOnly = True
        '
        'MV_FECHA_FIN
        '
        Me.MV_FECHA_FIN.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.MV_FECHA_FIN.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.MV_FECHA_FIN.Location = New System.Drawing.Point(129, 136)
        Me.MV_FECHA_FIN.Name = "MV_FECHA_FIN"
        Me.MV_FECHA_FIN.Size = New System.Drawing.Size(116, 27)
        Me.MV_FECHA_FIN.TabIndex = 1
        Me.MV_FECHA_FIN.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(126, 114)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 19)
        Me.Label1.TabIndex = 604
        Me.Label1.Text = "Fecha Fin"
        '
        'CMD_BUSCAR
        '
        Me.CMD_BUSCAR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_BUSCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_BUSCAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_BUSCAR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_BUSCAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_BUSCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_BUSCAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_BUSCAR.Location = New System.Drawing.Point(284, 126)
        Me.CMD_BUSCAR.Name = "CMD_BUSCAR"
        Me.CMD_BUSCAR.Size = New System.Drawing.Size(119, 37)
        Me.CMD_BUSCAR.TabIndex = 3
        Me.CMD_BUSCAR.TabStop = False
        Me.CMD_BUSCAR.Text = "Buscar"
        Me.CMD_BUSCAR.UseVisualStyleBackColor = True
        '
        'CMD_HOY
        '
        Me.CMD_HOY.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_HOY.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_HOY.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_HOY.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_HOY.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_HOY.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_HOY.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_HOY.Location = New System.Drawing.Point(409, 126)
        Me.CMD_HOY.Name = "CMD_HOY"
        Me.CMD_HOY.Size = New System.Drawing.Size(119, 37)
        Me.CMD_HOY.TabIndex = 2
        Me.CMD_HOY.TabStop = False
        Me.CMD_HOY.Text = "Hoy"
        Me.CMD_HOY.UseVisualStyleBackColor = True
        '
        'TXT_TOTAL
        '
        Me.TXT_TOTAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TOTAL.Enabled = False
        Me.TXT_TOTAL.Font = New System.Drawing.Font("Tahoma", 18.0!)
        Me.TXT_TOTAL.ForeColor = System.Drawing.Color.Black
        Me.TXT_TOTAL.Location = New System.Drawing.Point(534, 127)
        Me.TXT_TOTAL.MaxLength = 12
        Me.TXT_TOTAL.Name = "TXT_TOTAL"
        Me.TXT_TOTAL.Size = New System.Drawing.Size(200, 36)
        Me.TXT_TOTAL.TabIndex = 615
        Me.TXT_TOTAL.TabStop = False
        Me.TXT_TOTAL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(532, 105)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 19)
        Me.Label3.TabIndex = 616
        Me.Label3.Text = "Total"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.LBL_PAYPAL)
        Me.Panel2.Controls.Add(Me.TXT_TI_PAYPAL)
        Me.Panel2.Controls.Add(Me.TXT_CI_PAYPAL)
        Me.Panel2.Controls.Add(Me.LBL_BANCO)
        Me.Panel2.Controls.Add(Me.TXT_TI_BANCO)
        Me.Panel2.Controls.Add(Me.TXT_CI_BANCO)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.TXT_TI_GASTOS)
        Me.Panel2.Controls.Add(Me.TXT_CI_GASTOS)
        Me.Panel2.Controls.Add(Me.LBL_VALE)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.TXT_TI_VALE)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.TXT_CI_VALE)
        Me.Panel2.Controls.Add(Me.LBL_TARJETAS)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.LBL_METALICO)
        Me.Panel2.Controls.Add(Me.TXT_TI_VISAS)
        Me.Panel2.Controls.Add(Me.TXT_CI_VISAS)
        Me.Panel2.Controls.Add(Me.TXT_TI_METALICO)
        Me.Panel2.Controls.Add(Me.TXT_CI_METALICO)
        Me.Panel2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Panel2.Location = New System.Drawing.Point(8, 442)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(228, 231)
        Me.Panel2.TabIndex = 618
        '
        'LBL_PAYPAL
        '
        Me.LBL_PAYPAL.AutoSize = True
        Me.LBL_PAYPAL.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LBL_PAYPAL.ForeColor = System.Drawing.Color.White
        Me.LBL_PAYPAL.Location = New System.Drawing.Point(10, 164)
        Me.LBL_PAYPAL.Margin = New System.Windows.Forms.Padding(3)
        Me.LBL_PAYPAL.Name = "LBL_PAYPAL"
        Me.LBL_PAYPAL.Size = New System.Drawing.Size(48, 17)
        Me.LBL_PAYPAL.TabIndex = 637
        Me.LBL_PAYPAL.Text = "Paypal"
        '
        'TXT_TI_PAYPAL
        '
        Me.TXT_TI_PAYPAL.BackColor = System.Drawing.Color.Ivory
        Me.TXT_TI_PAYPAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TI_PAYPAL.Enabled = False
        Me.TXT_TI_PAYPAL.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_TI_PAYPAL.ForeColor = System.Drawing.Color.Black
        Me.TXT_TI_PAYPAL.Location = New System.Drawing.Point(134, 161)
        Me.TXT_TI_PAYPAL.Name = "TXT_TI_PAYPAL"
        Me.TXT_TI_PAYPAL.Size = New System.Drawing.Size(79, 27)
        Me.TXT_TI_PAYPAL.TabIndex = 636
        '
        'TXT_CI_PAYPAL
        '
        Me.TXT_CI_PAYPAL.BackColor = System.Drawing.Color.Ivory
        Me.TXT_CI_PAYPAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CI_PAYPAL.Enabled = False
        Me.TXT_CI_PAYPAL.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_CI_PAYPAL.ForeColor = System.Drawing.Color.Black
        Me.TXT_CI_PAYPAL.Location = New System.Drawing.Point(78, 161)
        Me.TXT_CI_PAYPAL.Name = "TXT_CI_PAYPAL"
        Me.TXT_CI_PAYPAL.Size = New System.Drawing.Size(49, 27)
        Me.TXT_CI_PAYPAL.TabIndex = 635
        '
        'LBL_BANCO
        '
        Me.LBL_BANCO.AutoSize = True
        Me.LBL_BANCO.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LBL_BANCO.ForeColor = System.Drawing.Color.White
        Me.LBL_BANCO.Location = New System.Drawing.Point(10, 132)
        Me.LBL_BANCO.Margin = New System.Windows.Forms.Padding(3)
        Me.LBL_BANCO.Name = "LBL_BANCO"
        Me.LBL_BANCO.Size = New System.Drawing.Size(46, 17)
        Me.LBL_BANCO.TabIndex = 634
        Me.LBL_BANCO.Text = "Banco"
        '
        'TXT_TI_BANCO
        '
        Me.TXT_TI_BANCO.BackColor = System.Drawing.Color.Ivory
        Me.TXT_TI_BANCO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TI_BANCO.Enabled = False
        Me.TXT_TI_BANCO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_TI_BANCO.ForeColor = System.Drawing.Color.Black
        Me.TXT_TI_BANCO.Location = New System.Drawing.Point(134, 129)
        Me.TXT_TI_BANCO.Name = "TXT_TI_BANCO"
        Me.TXT_TI_BANCO.Size = New System.Drawing.Size(79, 27)
        Me.TXT_TI_BANCO.TabIndex = 633
        '
        'TXT_CI_BANCO
        '
        Me.TXT_CI_BANCO.BackColor = System.Drawing.Color.Ivory
        Me.TXT_CI_BANCO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CI_BANCO.Enabled = False
        Me.TXT_CI_BANCO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_CI_BANCO.ForeColor = System.Drawing.Color.Black
        Me.TXT_CI_BANCO.Location = New System.Drawing.Point(78, 129)
        Me.TXT_CI_BANCO.Name = "TXT_CI_BANCO"
        Me.TXT_CI_BANCO.Size = New System.Drawing.Size(49, 27)
        Me.TXT_CI_BANCO.TabIndex = 632
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(10, 196)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 17)
        Me.Label10.TabIndex = 631
        Me.Label10.Text = "Gastos"
        '
        'TXT_TI_GASTOS
        '
        Me.TXT_TI_GASTOS.BackColor = System.Drawing.Color.Ivory
        Me.TXT_TI_GASTOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TI_GASTOS.Enabled = False
        Me.TXT_TI_GASTOS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_TI_GASTOS.ForeColor = System.Drawing.Color.Black
        Me.TXT_TI_GASTOS.Location = New System.Drawing.Point(134, 194)
        Me.TXT_TI_GASTOS.Name = "TXT_TI_GASTOS"
        Me.TXT_TI_GASTOS.Size = New System.Drawing.Size(79, 27)
        Me.TXT_TI_GASTOS.TabIndex = 630
        '
        'TXT_CI_GASTOS
        '
        Me.TXT_CI_GASTOS.BackColor = System.Drawing.Color.Ivory
        Me.TXT_CI_GASTOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CI_GASTOS.Enabled = False
        Me.TXT_CI_GASTOS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_CI_GASTOS.ForeColor = System.Drawing.Color.Black
        Me.TXT_CI_GASTOS.Location = New System.Drawing.Point(78, 194)
        Me.TXT_CI_GASTOS.Name = "TXT_CI_GASTOS"
        Me.TXT_CI_GASTOS.Size = New System.Drawing.Size(49, 27)
        Me.TXT_CI_GASTOS.TabIndex = 629
        '
        'LBL_VALE
        '
        Me.LBL_VALE.AutoSize = True
        Me.LBL_VALE.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LBL_VALE.ForeColor = System.Drawing.Color.White
        Me.LBL_VALE.Location = New System.Drawing.Point(10, 101)
        Me.LBL_VALE.Margin = New System.Windows.Forms.Padding(3)
        Me.LBL_VALE.Name = "LBL_VALE"
        Me.LBL_VALE.Size = New System.Drawing.Size(32, 17)
        Me.LBL_VALE.TabIndex = 628
        Me.LBL_VALE.Text = "Vale"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.SteelBlue
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(1, 5)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 19)
        Me.Label5.TabIndex = 628
        Me.Label5.Text = "Desglose"
        '
        'TXT_TI_VALE
        '
        Me.TXT_TI_VALE.BackColor = System.Drawing.Color.Ivory
        Me.TXT_TI_VALE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TI_VALE.Enabled = False
        Me.TXT_TI_VALE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_TI_VALE.ForeColor = System.Drawing.Color.Black
        Me.TXT_TI_VALE.Location = New System.Drawing.Point(134, 97)
        Me.TXT_TI_VALE.Name = "TXT_TI_VALE"
        Me.TXT_TI_VALE.Size = New System.Drawing.Size(79, 27)
        Me.TXT_TI_VALE.TabIndex = 627
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.SteelBlue
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(154, 5)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 19)
        Me.Label6.TabIndex = 625
        Me.Label6.Text = "Total"
        '
        'TXT_CI_VALE
        '
        Me.TXT_CI_VALE.BackColor = System.Drawing.Color.Ivory
        Me.TXT_CI_VALE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CI_VALE.Enabled = False
        Me.TXT_CI_VALE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_CI_VALE.ForeColor = System.Drawing.Color.Black
        Me.TXT_CI_VALE.Location = New System.Drawing.Point(78, 97)
        Me.TXT_CI_VALE.Name = "TXT_CI_VALE"
        Me.TXT_CI_VALE.Size = New System.Drawing.Size(49, 27)
        Me.TXT_CI_VALE.TabIndex = 626
        '
        'LBL_TARJETAS
        '
        Me.LBL_TARJETAS.AutoSize = True
        Me.LBL_TARJETAS.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LBL_TARJETAS.ForeColor = System.Drawing.Color.White
        Me.LBL_TARJETAS.Location = New System.Drawing.Point(10, 70)
        Me.LBL_TARJETAS.Margin = New System.Windows.Forms.Padding(3)
        Me.LBL_TARJETAS.Name = "LBL_TARJETAS"
        Me.LBL_TARJETAS.Size = New System.Drawing.Size(37, 17)
        Me.LBL_TARJETAS.TabIndex = 623
        Me.LBL_TARJETAS.Text = "Visas"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.SteelBlue
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(73, 5)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 19)
        Me.Label4.TabIndex = 624
        Me.Label4.Text = "Cuenta"
        '
        'LBL_METALICO
        '
        Me.LBL_METALICO.AutoSize = True
        Me.LBL_METALICO.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LBL_METALICO.ForeColor = System.Drawing.Color.White
        Me.LBL_METALICO.Location = New System.Drawing.Point(10, 37)
        Me.LBL_METALICO.Margin = New System.Windows.Forms.Padding(3)
        Me.LBL_METALICO.Name = "LBL_METALICO"
        Me.LBL_METALICO.Size = New System.Drawing.Size(56, 17)
        Me.LBL_METALICO.TabIndex = 622
        Me.LBL_METALICO.Text = "Metalico"
        '
        'TXT_TI_VISAS
        '
        Me.TXT_TI_VISAS.BackColor = System.Drawing.Color.Ivory
        Me.TXT_TI_VISAS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TI_VISAS.Enabled = False
        Me.TXT_TI_VISAS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_TI_VISAS.ForeColor = System.Drawing.Color.Black
        Me.TXT_TI_VISAS.Location = New System.Drawing.Point(134, 65)
        Me.TXT_TI_VISAS.Name = "TXT_TI_VISAS"
        Me.TXT_TI_VISAS.Size = New System.Drawing.Size(79, 27)
        Me.TXT_TI_VISAS.TabIndex = 621
        '
        'TXT_CI_VISAS
        '
        Me.TXT_CI_VISAS.BackColor = System.Drawing.Color.Ivory
        Me.TXT_CI_VISAS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CI_VISAS.Enabled = False
        Me.TXT_CI_VISAS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_CI_VISAS.ForeColor = System.Drawing.Color.Black
        Me.TXT_CI_VISAS.Location = New System.Drawing.Point(78, 65)
        Me.TXT_CI_VISAS.Name = "TXT_CI_VISAS"
        Me.TXT_CI_VISAS.Size = New System.Drawing.Size(49, 27)
        Me.TXT_CI_VISAS.TabIndex = 619
        '
        'TXT_TI_METALICO
        '
        Me.TXT_TI_METALICO.BackColor = System.Drawing.Color.Ivory
        Me.TXT_TI_METALICO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TI_METALICO.Enabled = False
        Me.TXT_TI_METALICO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_TI_METALICO.ForeColor = System.Drawing.Color.Black
        Me.TXT_TI_METALICO.Location = New System.Drawing.Point(134, 32)
        Me.TXT_TI_METALICO.Name = "TXT_TI_METALICO"
        Me.TXT_TI_METALICO.Size = New System.Drawing.Size(79, 27)
        Me.TXT_TI_METALICO.TabIndex = 620
        '
        'TXT_CI_METALICO
        '
        Me.TXT_CI_METALICO.BackColor = System.Drawing.Color.Ivory
        Me.TXT_CI_METALICO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CI_METALICO.Enabled = False
        Me.TXT_CI_METALICO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_CI_METALICO.ForeColor = System.Drawing.Color.Black
        Me.TXT_CI_METALICO.Location = New System.Drawing.Point(78, 32)
        Me.TXT_CI_METALICO.Name = "TXT_CI_METALICO"
        Me.TXT_CI_METALICO.Size = New System.Drawing.Size(49, 27)
        Me.TXT_CI_METALICO.TabIndex = 618
        '
        'GRID_IVA
        '
        Me.GRID_IVA.AllowUserToAddRows = False
        Me.GRID_IVA.AllowUserToDeleteRows = False
        Me.GRID_IVA.AllowUserToResizeColumns = False
        Me.GRID_IVA.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.LightYellow
        Me.GRID_IVA.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.GRID_IVA.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_IVA.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.GRID_IVA.ColumnHeadersHeight = 30
        Me.GRID_IVA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_IVA.DefaultCellStyle = DataGridViewCellStyle10
        Me.GRID_IVA.Location = New System.Drawing.Point(477, 463)
        Me.GRID_IVA.Name = "GRID_IVA"
        Me.GRID_IVA.ReadOnly = True
        Me.GRID_IVA.RowHeadersVisible = False
        Me.GRID_IVA.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GRID_IVA.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GRID_IVA.Size = New System.Drawing.Size(257, 179)
        Me.GRID_IVA.TabIndex = 630
        Me.GRID_IVA.TabStop = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle11.NullValue = "''"
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn2.HeaderText = "Descripción"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "C2"
        DataGridViewCellStyle12.NullValue = "0"
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn3.FillWeight = 80.0!
        Me.DataGridViewTextBoxColumn3.HeaderText = "Total"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 80
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.SteelBlue
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(2, 2)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(115, 19)
        Me.Label11.TabIndex = 631
        Me.Label11.Text = "Detalle del IVA"
        '
        'RB_ENTRADA
        '
        Me.RB_ENTRADA.AutoSize = True
        Me.RB_ENTRADA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.RB_ENTRADA.ForeColor = System.Drawing.Color.White
        Me.RB_ENTRADA.Location = New System.Drawing.Point(84, 3)
        Me.RB_ENTRADA.Name = "RB_ENTRADA"
        Me.RB_ENTRADA.Size = New System.Drawing.Size(81, 23)
        Me.RB_ENTRADA.TabIndex = 1
        Me.RB_ENTRADA.Text = "Entrada"
        Me.RB_ENTRADA.UseVisualStyleBackColor = True
        '
        'OPT_TODO_TIPO
        '
        Me.OPT_TODO_TIPO.AutoSize = True
        Me.OPT_TODO_TIPO.Checked = True
        Me.OPT_TODO_TIPO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.OPT_TODO_TIPO.ForeColor = System.Drawing.Color.White
        Me.OPT_TODO_TIPO.Location = New System.Drawing.Point(11, 3)
        Me.OPT_TODO_TIPO.Name = "OPT_TODO_TIPO"
        Me.OPT_TODO_TIPO.Size = New System.Drawing.Size(64, 23)
        Me.OPT_TODO_TIPO.TabIndex = 0
        Me.OPT_TODO_TIPO.TabStop = True
        Me.OPT_TODO_TIPO.Text = "Todo"
        Me.OPT_TODO_TIPO.UseVisualStyleBackColor = True
        '
        'RB_SALIDA
        '
        Me.RB_SALIDA.AutoSize = True
        Me.RB_SALIDA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.RB_SALIDA.ForeColor = System.Drawing.Color.White
        Me.RB_SALIDA.Location = New System.Drawing.Point(177, 3)
        Me.RB_SALIDA.Name = "RB_SALIDA"
        Me.RB_SALIDA.Size = New System.Drawing.Size(69, 23)
        Me.RB_SALIDA.TabIndex = 3
        Me.RB_SALIDA.Text = "Salida"
        Me.RB_SALIDA.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.RB_SALIDA)
        Me.Panel3.Controls.Add(Me.OPT_TODO_TIPO)
        Me.Panel3.Controls.Add(Me.RB_ENTRADA)
        Me.Panel3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Panel3.Location = New System.Drawing.Point(476, 642)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(258, 31)
        Me.Panel3.TabIndex = 0
        '
        'CHK_FONDO
        '
        Me.CHK_FONDO.AutoSize = True
        Me.CHK_FONDO.BackColor = System.Drawing.Color.Transparent
        Me.CHK_FONDO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_FONDO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_FONDO.Location = New System.Drawing.Point(324, 97)
        Me.CHK_FONDO.Name = "CHK_FONDO"
        Me.CHK_FONDO.Size = New System.Drawing.Size(119, 23)
        Me.CHK_FONDO.TabIndex = 633
        Me.CHK_FONDO.TabStop = False
        Me.CHK_FONDO.Text = "Incluir fondo"
        Me.CHK_FONDO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHK_FONDO.UseVisualStyleBackColor = False
        '
        'GRID_GRUPOS
        '
        Me.GRID_GRUPOS.AllowUserToAddRows = False
        Me.GRID_GRUPOS.AllowUserToDeleteRows = False
        Me.GRID_GRUPOS.AllowUserToResizeColumns = False
        Me.GRID_GRUPOS.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.LightYellow
        Me.GRID_GRUPOS.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.GRID_GRUPOS.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_GRUPOS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.GRID_GRUPOS.ColumnHeadersHeight = 30
        Me.GRID_GRUPOS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Grupo, Me.Importe})
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_GRUPOS.DefaultCellStyle = DataGridViewCellStyle15
        Me.GRID_GRUPOS.Location = New System.Drawing.Point(242, 442)
        Me.GRID_GRUPOS.Name = "GRID_GRUPOS"
        Me.GRID_GRUPOS.ReadOnly = True
        Me.GRID_GRUPOS.RowHeadersVisible = False
        Me.GRID_GRUPOS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GRID_GRUPOS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GRID_GRUPOS.Size = New System.Drawing.Size(228, 231)
        Me.GRID_GRUPOS.TabIndex = 634
        Me.GRID_GRUPOS.TabStop = False
        '
        'Grupo
        '
        Me.Grupo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Grupo.HeaderText = "Grupo"
        Me.Grupo.Name = "Grupo"
        Me.Grupo.ReadOnly = True
        '
        'Importe
        '
        Me.Importe.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Importe.HeaderText = "Importe"
        Me.Importe.Name = "Importe"
        Me.Importe.ReadOnly = True
        Me.Importe.Width = 80
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.RD_PAYPAL)
        Me.Panel1.Controls.Add(Me.RD_BANCO)
        Me.Panel1.Controls.Add(Me.RD_VALE)
        Me.Panel1.Controls.Add(Me.RD_TARJETA)
        Me.Panel1.Controls.Add(Me.RD_METALICO)
        Me.Panel1.Controls.Add(Me.RD_TODO)
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Panel1.Location = New System.Drawing.Point(8, 168)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(102, 268)
        Me.Panel1.TabIndex = 635
        '
        'RD_PAYPAL
        '
        Me.RD_PAYPAL.AutoSize = True
        Me.RD_PAYPAL.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.RD_PAYPAL.ForeColor = System.Drawing.Color.White
        Me.RD_PAYPAL.Location = New System.Drawing.Point(8, 130)
        Me.RD_PAYPAL.Name = "RD_PAYPAL"
        Me.RD_PAYPAL.Size = New System.Drawing.Size(66, 21)
        Me.RD_PAYPAL.TabIndex = 7
        Me.RD_PAYPAL.Text = "Paypal"
        Me.RD_PAYPAL.UseVisualStyleBackColor = True
        '
        'RD_BANCO
        '
        Me.RD_BANCO.AutoSize = True
        Me.RD_BANCO.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.RD_BANCO.ForeColor = System.Drawing.Color.White
        Me.RD_BANCO.Location = New System.Drawing.Point(8, 106)
        Me.RD_BANCO.Name = "RD_BANCO"
        Me.RD_BANCO.Size = New System.Drawing.Size(64, 21)
        Me.RD_BANCO.TabIndex = 6
        Me.RD_BANCO.Text = "Banco"
        Me.RD_BANCO.UseVisualStyleBackColor = True
        '
        'RD_VALE
        '
        Me.RD_VALE.AutoSize = True
        Me.RD_VALE.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.RD_VALE.ForeColor = System.Drawing.Color.White
        Me.RD_VALE.Location = New System.Drawing.Point(8, 82)
        Me.RD_VALE.Name = "RD_VALE"
        Me.RD_VALE.Size = New System.Drawing.Size(50, 21)
        Me.RD_VALE.TabIndex = 5
        Me.RD_VALE.Text = "Vale"
        Me.RD_VALE.UseVisualStyleBackColor = True
        '
        'RD_TARJETA
        '
        Me.RD_TARJETA.AutoSize = True
        Me.RD_TARJETA.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.RD_TARJETA.ForeColor = System.Drawing.Color.White
        Me.RD_TARJETA.Location = New System.Drawing.Point(8, 58)
        Me.RD_TARJETA.Name = "RD_TARJETA"
        Me.RD_TARJETA.Size = New System.Drawing.Size(75, 21)
        Me.RD_TARJETA.TabIndex = 4
        Me.RD_TARJETA.Text = "Tarjetas"
        Me.RD_TARJETA.UseVisualStyleBackColor = True
        '
        'RD_METALICO
        '
        Me.RD_METALICO.AutoSize = True
        Me.RD_METALICO.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.RD_METALICO.ForeColor = System.Drawing.Color.White
        Me.RD_METALICO.Location = New System.Drawing.Point(8, 34)
        Me.RD_METALICO.Name = "RD_METALICO"
        Me.RD_METALICO.Size = New System.Drawing.Size(74, 21)
        Me.RD_METALICO.TabIndex = 3
        Me.RD_METALICO.Text = "Metalico"
        Me.RD_METALICO.UseVisualStyleBackColor = True
        '
        'RD_TODO
        '
        Me.RD_TODO.AutoSize = True
        Me.RD_TODO.Checked = True
        Me.RD_TODO.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.RD_TODO.ForeColor = System.Drawing.Color.White
        Me.RD_TODO.Location = New System.Drawing.Point(8, 10)
        Me.RD_TODO.Name = "RD_TODO"
        Me.RD_TODO.Size = New System.Drawing.Size(58, 21)
        Me.RD_TODO.TabIndex = 0
        Me.RD_TODO.TabStop = True
        Me.RD_TODO.Text = "Todo"
        Me.RD_TODO.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Panel4.Location = New System.Drawing.Point(476, 442)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(258, 25)
        Me.Panel4.TabIndex = 4
        '
        'FRM_TOTAL_CAJA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(746, 682)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GRID_GRUPOS)
        Me.Controls.Add(Me.CHK_FONDO)
        Me.Controls.Add(Me.GRID_IVA)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TXT_TOTAL)
        Me.Controls.Add(Me.CMD_HOY)
        Me.Controls.Add(Me.CMD_BUSCAR)
        Me.Controls.Add(Me.MV_FECHA_FIN)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GRID_CAJA)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.MV_FECHA_INICIO)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_TOTAL_CAJA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Total de caja"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        CType(Me.GRID_CAJA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.GRID_IVA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.GRID_GRUPOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents MV_FECHA_INICIO As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GRID_CAJA As System.Windows.Forms.DataGridView
    Friend WithEvents MV_FECHA_FIN As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CMD_BUSCAR As System.Windows.Forms.Button
    Friend WithEvents CMD_HOY As System.Windows.Forms.Button
    Friend WithEvents TXT_TOTAL As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LBL_TARJETAS As System.Windows.Forms.Label
    Friend WithEvents LBL_METALICO As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TXT_TI_VISAS As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CI_VISAS As System.Windows.Forms.TextBox
    Friend WithEvents TXT_TI_METALICO As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CI_METALICO As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GRID_IVA As System.Windows.Forms.DataGridView
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LBL_VALE As System.Windows.Forms.Label
    Friend WithEvents TXT_TI_VALE As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CI_VALE As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TXT_TI_GASTOS As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CI_GASTOS As System.Windows.Forms.TextBox
    Friend WithEvents RB_ENTRADA As System.Windows.Forms.RadioButton
    Friend WithEvents OPT_TODO_TIPO As System.Windows.Forms.RadioButton
    Friend WithEvents RB_SALIDA As System.Windows.Forms.RadioButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents CMD_IMPRIMIR As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ImprimirTicketToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirA4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CHK_FONDO As System.Windows.Forms.CheckBox
    Friend WithEvents GRID_GRUPOS As System.Windows.Forms.DataGridView
    Friend WithEvents LBL_PAYPAL As System.Windows.Forms.Label
    Friend WithEvents TXT_TI_PAYPAL As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CI_PAYPAL As System.Windows.Forms.TextBox
    Friend WithEvents LBL_BANCO As System.Windows.Forms.Label
    Friend WithEvents TXT_TI_BANCO As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CI_BANCO As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RD_PAYPAL As System.Windows.Forms.RadioButton
    Friend WithEvents RD_BANCO As System.Windows.Forms.RadioButton
    Friend WithEvents RD_VALE As System.Windows.Forms.RadioButton
    Friend WithEvents RD_TARJETA As System.Windows.Forms.RadioButton
    Friend WithEvents RD_METALICO As System.Windows.Forms.RadioButton
    Friend WithEvents RD_TODO As System.Windows.Forms.RadioButton
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_TIPO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FECHA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DESCRIPCION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TOTAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TIPO_MONEDA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Grupo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents CMD_VIDEO As System.Windows.Forms.ToolStripButton
End Class
