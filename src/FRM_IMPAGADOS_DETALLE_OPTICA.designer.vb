Partial Class FRM_IMPAGADOS_DETALLE_OPTICA
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.DTP_FECHA = New System.Windows.Forms.DateTimePicker
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton
        Me.CMD_ELIMINAR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.CMD_IMPRIMIR = New System.Windows.Forms.ToolStripSplitButton
        Me.ImprimirTicketToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimirA4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimirA5OptometriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimirA5LentillasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimirA6ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label3 = New System.Windows.Forms.Label
        Me.CMB_CLIENTE = New ComboBoxMono
        Me.CMD_CLIENTE_NUEVO = New System.Windows.Forms.Button
        Me.TXT_CONCEPTO = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TXT_IMPORTE = New System.Windows.Forms.TextBox
        Me.TXT_PAGADO = New System.Windows.Forms.TextBox
        Me.PNL_TIPO = New System.Windows.Forms.Panel
        Me.RB_ACUENTA = New System.Windows.Forms.RadioButton
        Me.RB_DEUDA = New System.Windows.Forms.RadioButton
        Me.CMD_RECIBO = New System.Windows.Forms.Button
        Me.TXT_PENDIENTE = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GRID_COBROS = New System.Windows.Forms.DataGridView
        Me.CMD_NUEVO_TICKET = New System.Windows.Forms.Button
        Me.CHK_COMPLETADO = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CMD_AD = New System.Windows.Forms.Button
        Me.TXT_AD = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label15 = New System.Windows.Forms.Label
        Me.CHK_ENTREGADO = New System.Windows.Forms.CheckBox
        Me.GRID_LINEAS = New DataGridViewMono
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Id_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Referencia = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.precio = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Iva = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.Dto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Empleado = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.CHK_RECIBIDO = New System.Windows.Forms.CheckBox
        Me.LBL_TICKET = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.TXT_ALTURA_OI = New System.Windows.Forms.TextBox
        Me.TXT_CENTROS_OI = New System.Windows.Forms.TextBox
        Me.TXT_ALTURA_OD = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.TXT_CENTROS_OD = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.CMB_ID_LENTILLAS = New ComboBoxMono
        Me.Label14 = New System.Windows.Forms.Label
        Me.CMB_ID_OPTOMETRIA = New ComboBoxMono
        Me.TST_BOTONERA.SuspendLayout()
        Me.PNL_TIPO.SuspendLayout()
        CType(Me.GRID_COBROS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.GRID_LINEAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(7, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 19)
        Me.Label2.TabIndex = 399
        Me.Label2.Text = "Fecha"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(8, 54)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(826, 50)
        Me.TextBox2.TabIndex = 546
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "Introduzca los datos de la deuda, Presione sobre guardar para guardar los cambios," & _
            " eliminar para eliminar la deuda y salir para salir de la pantalla."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(8, 160)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(310, 19)
        Me.Label11.TabIndex = 566
        Me.Label11.Text = "Introduzca el concepto del encargo /deuda"
        '
        'DTP_FECHA
        '
        Me.DTP_FECHA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.DTP_FECHA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_FECHA.Location = New System.Drawing.Point(12, 125)
        Me.DTP_FECHA.Name = "DTP_FECHA"
        Me.DTP_FECHA.Size = New System.Drawing.Size(127, 27)
        Me.DTP_FECHA.TabIndex = 0
        Me.DTP_FECHA.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_GUARDAR, Me.CMD_ELIMINAR, Me.ToolStripLabel4, Me.CMD_IMPRIMIR})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(845, 43)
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
        'CMD_GUARDAR
        '
        Me.CMD_GUARDAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_GUARDAR.Image = My.Resources.Iconos._13_Guardar
        Me.CMD_GUARDAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_GUARDAR.Name = "CMD_GUARDAR"
        Me.CMD_GUARDAR.Size = New System.Drawing.Size(106, 40)
        Me.CMD_GUARDAR.Text = "Guardar"
        '
        'CMD_ELIMINAR
        '
        Me.CMD_ELIMINAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_ELIMINAR.Image = My.Resources.Iconos._12_Eliminar
        Me.CMD_ELIMINAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_ELIMINAR.Name = "CMD_ELIMINAR"
        Me.CMD_ELIMINAR.Size = New System.Drawing.Size(107, 40)
        Me.CMD_ELIMINAR.Text = "Eliminar"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'CMD_IMPRIMIR
        '
        Me.CMD_IMPRIMIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_IMPRIMIR.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirTicketToolStripMenuItem, Me.ImprimirA4ToolStripMenuItem, Me.ImprimirA5OptometriaToolStripMenuItem, Me.ImprimirA5LentillasToolStripMenuItem, Me.ImprimirA6ToolStripMenuItem})
        Me.CMD_IMPRIMIR.Image = My.Resources.Iconos._15_Imprimir
        Me.CMD_IMPRIMIR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_IMPRIMIR.Name = "CMD_IMPRIMIR"
        Me.CMD_IMPRIMIR.Size = New System.Drawing.Size(124, 40)
        Me.CMD_IMPRIMIR.Text = "Imprimir"
        '
        'ImprimirTicketToolStripMenuItem
        '
        Me.ImprimirTicketToolStripMenuItem.Name = "ImprimirTicketToolStripMenuItem"
        Me.ImprimirTicketToolStripMenuItem.Size = New System.Drawing.Size(251, 24)
        Me.ImprimirTicketToolStripMenuItem.Text = "Imprimir Ticket"
        '
        'ImprimirA4ToolStripMenuItem
        '
        Me.ImprimirA4ToolStripMenuItem.Name = "ImprimirA4ToolStripMenuItem"
        Me.ImprimirA4ToolStripMenuItem.Size = New System.Drawing.Size(251, 24)
        Me.ImprimirA4ToolStripMenuItem.Text = "Imprimir A4"
        '
        'ImprimirA5OptometriaToolStripMenuItem
        '
        Me.ImprimirA5OptometriaToolStripMenuItem.Name = "ImprimirA5OptometriaToolStripMenuItem"
        Me.ImprimirA5OptometriaToolStripMenuItem.Size = New System.Drawing.Size(251, 24)
        Me.ImprimirA5OptometriaToolStripMenuItem.Text = "Imprimir A5 Optometria"
        '
        'ImprimirA5LentillasToolStripMenuItem
        '
        Me.ImprimirA5LentillasToolStripMenuItem.Name = "ImprimirA5LentillasToolStripMenuItem"
        Me.ImprimirA5LentillasToolStripMenuItem.Size = New System.Drawing.Size(251, 24)
        Me.ImprimirA5LentillasToolStripMenuItem.Text = "Imprimir A5 Lentillas"
        '
        'ImprimirA6ToolStripMenuItem
        '
        Me.ImprimirA6ToolStripMenuItem.Name = "ImprimirA6ToolStripMenuItem"
        Me.ImprimirA6ToolStripMenuItem.Size = New System.Drawing.Size(251, 24)
        Me.ImprimirA6ToolStripMenuItem.Text = "Imprimir A6"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(142, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(221, 19)
        Me.Label3.TabIndex = 568
        Me.Label3.Text = "Seleccione el cliente de la lista"
        '
        'CMB_CLIENTE
        '
        Me.CMB_CLIENTE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_CLIENTE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_CLIENTE.FormattingEnabled = True
        Me.CMB_CLIENTE.Location = New System.Drawing.Point(145, 125)
        Me.CMB_CLIENTE.Name = "CMB_CLIENTE"
        Me.CMB_CLIENTE.Size = New System.Drawing.Size(407, 27)
        Me.CMB_CLIENTE.TabIndex = 1
        '
        'CMD_CLIENTE_NUEVO
        '
        Me.CMD_CLIENTE_NUEVO.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_CLIENTE_NUEVO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_CLIENTE_NUEVO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_CLIENTE_NUEVO.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_CLIENTE_NUEVO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_CLIENTE_NUEVO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_CLIENTE_NUEVO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_CLIENTE_NUEVO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_CLIENTE_NUEVO.Location = New System.Drawing.Point(700, 86)
        Me.CMD_CLIENTE_NUEVO.Name = "CMD_CLIENTE_NUEVO"
        Me.CMD_CLIENTE_NUEVO.Size = New System.Drawing.Size(134, 33)
        Me.CMD_CLIENTE_NUEVO.TabIndex = 2
        Me.CMD_CLIENTE_NUEVO.TabStop = False
        Me.CMD_CLIENTE_NUEVO.Text = "Cliente nuevo"
        Me.CMD_CLIENTE_NUEVO.UseVisualStyleBackColor = True
        '
        'TXT_CONCEPTO
        '
        Me.TXT_CONCEPTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CONCEPTO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_CONCEPTO.Location = New System.Drawing.Point(12, 182)
        Me.TXT_CONCEPTO.MaxLength = 0
        Me.TXT_CONCEPTO.Multiline = True
        Me.TXT_CONCEPTO.Name = "TXT_CONCEPTO"
        Me.TXT_CONCEPTO.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXT_CONCEPTO.Size = New System.Drawing.Size(540, 73)
        Me.TXT_CONCEPTO.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(10, 631)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 19)
        Me.Label1.TabIndex = 572
        Me.Label1.Text = "Importe"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(109, 632)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 19)
        Me.Label4.TabIndex = 573
        Me.Label4.Text = "Pagado"
        '
        'TXT_IMPORTE
        '
        Me.TXT_IMPORTE.AcceptsTab = True
        Me.TXT_IMPORTE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_IMPORTE.Enabled = False
        Me.TXT_IMPORTE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_IMPORTE.Location = New System.Drawing.Point(13, 653)
        Me.TXT_IMPORTE.MaxLength = 8
        Me.TXT_IMPORTE.Name = "TXT_IMPORTE"
        Me.TXT_IMPORTE.Size = New System.Drawing.Size(93, 27)
        Me.TXT_IMPORTE.TabIndex = 15
        '
        'TXT_PAGADO
        '
        Me.TXT_PAGADO.AcceptsTab = True
        Me.TXT_PAGADO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PAGADO.Enabled = False
        Me.TXT_PAGADO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_PAGADO.Location = New System.Drawing.Point(112, 653)
        Me.TXT_PAGADO.MaxLength = 8
        Me.TXT_PAGADO.Name = "TXT_PAGADO"
        Me.TXT_PAGADO.Size = New System.Drawing.Size(93, 27)
        Me.TXT_PAGADO.TabIndex = 16
        '
        'PNL_TIPO
        '
        Me.PNL_TIPO.BackColor = System.Drawing.Color.CornflowerBlue
        Me.PNL_TIPO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PNL_TIPO.Controls.Add(Me.RB_ACUENTA)
        Me.PNL_TIPO.Controls.Add(Me.RB_DEUDA)
        Me.PNL_TIPO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.PNL_TIPO.ForeColor = System.Drawing.Color.White
        Me.PNL_TIPO.Location = New System.Drawing.Point(700, 125)
        Me.PNL_TIPO.Name = "PNL_TIPO"
        Me.PNL_TIPO.Size = New System.Drawing.Size(134, 48)
        Me.PNL_TIPO.TabIndex = 11
        '
        'RB_ACUENTA
        '
        Me.RB_ACUENTA.AutoSize = True
        Me.RB_ACUENTA.Checked = True
        Me.RB_ACUENTA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.RB_ACUENTA.Location = New System.Drawing.Point(12, 21)
        Me.RB_ACUENTA.Name = "RB_ACUENTA"
        Me.RB_ACUENTA.Size = New System.Drawing.Size(84, 23)
        Me.RB_ACUENTA.TabIndex = 1
        Me.RB_ACUENTA.TabStop = True
        Me.RB_ACUENTA.Text = "Encargo"
        Me.RB_ACUENTA.UseVisualStyleBackColor = True
        '
        'RB_DEUDA
        '
        Me.RB_DEUDA.AutoSize = True
        Me.RB_DEUDA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.RB_DEUDA.Location = New System.Drawing.Point(12, 2)
        Me.RB_DEUDA.Name = "RB_DEUDA"
        Me.RB_DEUDA.Size = New System.Drawing.Size(72, 23)
        Me.RB_DEUDA.TabIndex = 0
        Me.RB_DEUDA.Text = "Deuda"
        Me.RB_DEUDA.UseVisualStyleBackColor = True
        '
        'CMD_RECIBO
        '
        Me.CMD_RECIBO.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_RECIBO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_RECIBO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_RECIBO.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_RECIBO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_RECIBO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_RECIBO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_RECIBO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_RECIBO.Location = New System.Drawing.Point(264, 454)
        Me.CMD_RECIBO.Name = "CMD_RECIBO"
        Me.CMD_RECIBO.Size = New System.Drawing.Size(144, 40)
        Me.CMD_RECIBO.TabIndex = 20
        Me.CMD_RECIBO.TabStop = False
        Me.CMD_RECIBO.Text = "Realizar cobro"
        Me.CMD_RECIBO.UseVisualStyleBackColor = True
        '
        'TXT_PENDIENTE
        '
        Me.TXT_PENDIENTE.AcceptsTab = True
        Me.TXT_PENDIENTE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PENDIENTE.Enabled = False
        Me.TXT_PENDIENTE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_PENDIENTE.Location = New System.Drawing.Point(212, 653)
        Me.TXT_PENDIENTE.MaxLength = 8
        Me.TXT_PENDIENTE.Name = "TXT_PENDIENTE"
        Me.TXT_PENDIENTE.Size = New System.Drawing.Size(93, 27)
        Me.TXT_PENDIENTE.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(212, 631)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 19)
        Me.Label5.TabIndex = 576
        Me.Label5.Text = "Pendiente"
        '
        'GRID_COBROS
        '
        Me.GRID_COBROS.AllowUserToAddRows = False
        Me.GRID_COBROS.AllowUserToDeleteRows = False
        Me.GRID_COBROS.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_COBROS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GRID_COBROS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_COBROS.DefaultCellStyle = DataGridViewCellStyle2
        Me.GRID_COBROS.Location = New System.Drawing.Point(11, 500)
        Me.GRID_COBROS.Name = "GRID_COBROS"
        Me.GRID_COBROS.ReadOnly = True
        Me.GRID_COBROS.RowHeadersVisible = False
        Me.GRID_COBROS.Size = New System.Drawing.Size(824, 125)
        Me.GRID_COBROS.TabIndex = 14
        '
        'CMD_NUEVO_TICKET
        '
        Me.CMD_NUEVO_TICKET.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_NUEVO_TICKET.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_NUEVO_TICKET.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_NUEVO_TICKET.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_NUEVO_TICKET.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_NUEVO_TICKET.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_NUEVO_TICKET.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_NUEVO_TICKET.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_NUEVO_TICKET.Location = New System.Drawing.Point(414, 454)
        Me.CMD_NUEVO_TICKET.Name = "CMD_NUEVO_TICKET"
        Me.CMD_NUEVO_TICKET.Size = New System.Drawing.Size(131, 40)
        Me.CMD_NUEVO_TICKET.TabIndex = 19
        Me.CMD_NUEVO_TICKET.TabStop = False
        Me.CMD_NUEVO_TICKET.Text = "Crear ticket"
        Me.CMD_NUEVO_TICKET.UseVisualStyleBackColor = True
        '
        'CHK_COMPLETADO
        '
        Me.CHK_COMPLETADO.AutoSize = True
        Me.CHK_COMPLETADO.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CHK_COMPLETADO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_COMPLETADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_COMPLETADO.Location = New System.Drawing.Point(604, 146)
        Me.CHK_COMPLETADO.Name = "CHK_COMPLETADO"
        Me.CHK_COMPLETADO.Size = New System.Drawing.Size(80, 23)
        Me.CHK_COMPLETADO.TabIndex = 10
        Me.CHK_COMPLETADO.Text = "Pagado"
        Me.CHK_COMPLETADO.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 6000
        Me.ToolTip1.BackColor = System.Drawing.Color.Yellow
        Me.ToolTip1.InitialDelay = 1
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'CMD_AD
        '
        Me.CMD_AD.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_AD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_AD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_AD.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_AD.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_AD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_AD.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_AD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_AD.Location = New System.Drawing.Point(178, 6)
        Me.CMD_AD.Name = "CMD_AD"
        Me.CMD_AD.Size = New System.Drawing.Size(98, 29)
        Me.CMD_AD.TabIndex = 1
        Me.CMD_AD.Text = "Aplicar"
        Me.ToolTip1.SetToolTip(Me.CMD_AD, "Si quiere hacer un descuento al cliente, escriba el precio final al que quiere de" & _
                "jar el ticket y presione el botón Aplicar.")
        Me.CMD_AD.UseVisualStyleBackColor = True
        '
        'TXT_AD
        '
        Me.TXT_AD.BackColor = System.Drawing.Color.Ivory
        Me.TXT_AD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_AD.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_AD.Location = New System.Drawing.Point(56, 7)
        Me.TXT_AD.MaxLength = 8
        Me.TXT_AD.Name = "TXT_AD"
        Me.TXT_AD.Size = New System.Drawing.Size(114, 27)
        Me.TXT_AD.TabIndex = 0
        Me.TXT_AD.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TXT_AD, "Si quiere hacer un descuento al cliente, escriba el precio final al que quiere de" & _
                "jar el ticket y presione el botón Aplicar.")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Ivory
        Me.Panel1.Controls.Add(Me.CMD_AD)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.TXT_AD)
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Panel1.Location = New System.Drawing.Point(548, 454)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(283, 40)
        Me.Panel1.TabIndex = 13
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(5, 11)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(51, 19)
        Me.Label15.TabIndex = 660
        Me.Label15.Text = "Total:"
        '
        'CHK_ENTREGADO
        '
        Me.CHK_ENTREGADO.AutoSize = True
        Me.CHK_ENTREGADO.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CHK_ENTREGADO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_ENTREGADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_ENTREGADO.Location = New System.Drawing.Point(584, 123)
        Me.CHK_ENTREGADO.Name = "CHK_ENTREGADO"
        Me.CHK_ENTREGADO.Size = New System.Drawing.Size(100, 23)
        Me.CHK_ENTREGADO.TabIndex = 9
        Me.CHK_ENTREGADO.Text = "Entregado"
        Me.CHK_ENTREGADO.UseVisualStyleBackColor = True
        '
        'GRID_LINEAS
        '
        Me.GRID_LINEAS.AllowUserToResizeColumns = False
        Me.GRID_LINEAS.AllowUserToResizeRows = False
        Me.GRID_LINEAS.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_LINEAS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.GRID_LINEAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_LINEAS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.Id_referencia, Me.Referencia, Me.Nombre, Me.Cantidad, Me.precio, Me.Iva, Me.Dto, Me.Empleado})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_LINEAS.DefaultCellStyle = DataGridViewCellStyle4
        Me.GRID_LINEAS.Location = New System.Drawing.Point(11, 261)
        Me.GRID_LINEAS.Name = "GRID_LINEAS"
        Me.GRID_LINEAS.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[None]
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_LINEAS.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.GRID_LINEAS.RowHeadersWidth = 25
        Me.GRID_LINEAS.Size = New System.Drawing.Size(820, 187)
        Me.GRID_LINEAS.TabIndex = 12
        Me.GRID_LINEAS.TabStop = False
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.Visible = False
        '
        'Id_referencia
        '
        Me.Id_referencia.HeaderText = "Id_referencia"
        Me.Id_referencia.Name = "Id_referencia"
        Me.Id_referencia.Visible = False
        '
        'Referencia
        '
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Referencia.DefaultCellStyle = DataGridViewCellStyle6
        Me.Referencia.HeaderText = "Referencia"
        Me.Referencia.Name = "Referencia"
        Me.Referencia.Width = 130
        '
        'Nombre
        '
        Me.Nombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Nombre.HeaderText = "Descripcion"
        Me.Nombre.Name = "Nombre"
        '
        'Cantidad
        '
        DataGridViewCellStyle7.Format = "N0"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.Cantidad.DefaultCellStyle = DataGridViewCellStyle7
        Me.Cantidad.HeaderText = "Cant"
        Me.Cantidad.MaxInputLength = 2
        Me.Cantidad.Name = "Cantidad"
        Me.Cantidad.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Cantidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Cantidad.Width = 70
        '
        'precio
        '
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle8.Format = "C2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.precio.DefaultCellStyle = DataGridViewCellStyle8
        Me.precio.HeaderText = "Precio"
        Me.precio.MaxInputLength = 8
        Me.precio.Name = "precio"
        Me.precio.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.precio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Iva
        '
        Me.Iva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Iva.HeaderText = "Iva"
        Me.Iva.Name = "Iva"
        Me.Iva.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Iva.Width = 70
        '
        'Dto
        '
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle9.Format = "N0"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.Dto.DefaultCellStyle = DataGridViewCellStyle9
        Me.Dto.HeaderText = "Dto"
        Me.Dto.MaxInputLength = 6
        Me.Dto.Name = "Dto"
        Me.Dto.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Dto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Dto.Width = 70
        '
        'Empleado
        '
        Me.Empleado.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Empleado.HeaderText = "Empleado"
        Me.Empleado.Name = "Empleado"
        Me.Empleado.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Empleado.Width = 80
        '
        'CHK_RECIBIDO
        '
        Me.CHK_RECIBIDO.AutoSize = True
        Me.CHK_RECIBIDO.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CHK_RECIBIDO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_RECIBIDO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_RECIBIDO.Location = New System.Drawing.Point(596, 101)
        Me.CHK_RECIBIDO.Name = "CHK_RECIBIDO"
        Me.CHK_RECIBIDO.Size = New System.Drawing.Size(88, 23)
        Me.CHK_RECIBIDO.TabIndex = 8
        Me.CHK_RECIBIDO.Text = "Recibido"
        Me.CHK_RECIBIDO.UseVisualStyleBackColor = True
        '
        'LBL_TICKET
        '
        Me.LBL_TICKET.AutoSize = True
        Me.LBL_TICKET.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LBL_TICKET.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LBL_TICKET.ForeColor = System.Drawing.Color.Green
        Me.LBL_TICKET.Location = New System.Drawing.Point(8, 454)
        Me.LBL_TICKET.Name = "LBL_TICKET"
        Me.LBL_TICKET.Size = New System.Drawing.Size(114, 19)
        Me.LBL_TICKET.TabIndex = 791
        Me.LBL_TICKET.Text = "Ticket creado: "
        Me.LBL_TICKET.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(10, 478)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(141, 19)
        Me.Label9.TabIndex = 792
        Me.Label9.Text = "Historial de cobros"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(627, 198)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 19)
        Me.Label10.TabIndex = 800
        Me.Label10.Text = "OD"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(627, 228)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 19)
        Me.Label12.TabIndex = 799
        Me.Label12.Text = "OI"
        '
        'TXT_ALTURA_OI
        '
        Me.TXT_ALTURA_OI.AcceptsTab = True
        Me.TXT_ALTURA_OI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ALTURA_OI.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_ALTURA_OI.Location = New System.Drawing.Point(666, 228)
        Me.TXT_ALTURA_OI.MaxLength = 50
        Me.TXT_ALTURA_OI.Name = "TXT_ALTURA_OI"
        Me.TXT_ALTURA_OI.Size = New System.Drawing.Size(80, 27)
        Me.TXT_ALTURA_OI.TabIndex = 794
        '
        'TXT_CENTROS_OI
        '
        Me.TXT_CENTROS_OI.AcceptsTab = True
        Me.TXT_CENTROS_OI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CENTROS_OI.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_CENTROS_OI.Location = New System.Drawing.Point(749, 228)
        Me.TXT_CENTROS_OI.MaxLength = 50
        Me.TXT_CENTROS_OI.Name = "TXT_CENTROS_OI"
        Me.TXT_CENTROS_OI.Size = New System.Drawing.Size(82, 27)
        Me.TXT_CENTROS_OI.TabIndex = 796
        '
        'TXT_ALTURA_OD
        '
        Me.TXT_ALTURA_OD.AcceptsTab = True
        Me.TXT_ALTURA_OD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ALTURA_OD.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_ALTURA_OD.Location = New System.Drawing.Point(666, 198)
        Me.TXT_ALTURA_OD.MaxLength = 50
        Me.TXT_ALTURA_OD.Name = "TXT_ALTURA_OD"
        Me.TXT_ALTURA_OD.Size = New System.Drawing.Size(80, 27)
        Me.TXT_ALTURA_OD.TabIndex = 793
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label42.Location = New System.Drawing.Point(671, 176)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(52, 19)
        Me.Label42.TabIndex = 798
        Me.Label42.Text = "Altura"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(749, 176)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(63, 19)
        Me.Label18.TabIndex = 797
        Me.Label18.Text = "Centros"
        '
        'TXT_CENTROS_OD
        '
        Me.TXT_CENTROS_OD.AcceptsTab = True
        Me.TXT_CENTROS_OD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CENTROS_OD.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_CENTROS_OD.Location = New System.Drawing.Point(749, 198)
        Me.TXT_CENTROS_OD.MaxLength = 50
        Me.TXT_CENTROS_OD.Name = "TXT_CENTROS_OD"
        Me.TXT_CENTROS_OD.Size = New System.Drawing.Size(82, 27)
        Me.TXT_CENTROS_OD.TabIndex = 795
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(568, 632)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(141, 19)
        Me.Label13.TabIndex = 804
        Me.Label13.Text = "Lentillas Asociadas"
        '
        'CMB_ID_LENTILLAS
        '
        Me.CMB_ID_LENTILLAS.DropDownWidth = 300
        Me.CMB_ID_LENTILLAS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_ID_LENTILLAS.FormattingEnabled = True
        Me.CMB_ID_LENTILLAS.Location = New System.Drawing.Point(569, 653)
        Me.CMB_ID_LENTILLAS.Name = "CMB_ID_LENTILLAS"
        Me.CMB_ID_LENTILLAS.Size = New System.Drawing.Size(265, 27)
        Me.CMB_ID_LENTILLAS.TabIndex = 803
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(310, 631)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(154, 19)
        Me.Label14.TabIndex = 802
        Me.Label14.Text = "Optometria asociada"
        '
        'CMB_ID_OPTOMETRIA
        '
        Me.CMB_ID_OPTOMETRIA.DropDownWidth = 300
        Me.CMB_ID_OPTOMETRIA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_ID_OPTOMETRIA.FormattingEnabled = True
        Me.CMB_ID_OPTOMETRIA.Location = New System.Drawing.Point(314, 653)
        Me.CMB_ID_OPTOMETRIA.Name = "CMB_ID_OPTOMETRIA"
        Me.CMB_ID_OPTOMETRIA.Size = New System.Drawing.Size(249, 27)
        Me.CMB_ID_OPTOMETRIA.TabIndex = 801
        '
        'FRM_IMPAGADOS_DETALLE_OPTICA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(845, 687)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.CMB_ID_LENTILLAS)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.CMB_ID_OPTOMETRIA)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TXT_ALTURA_OI)
        Me.Controls.Add(Me.TXT_CENTROS_OI)
        Me.Controls.Add(Me.TXT_ALTURA_OD)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TXT_CENTROS_OD)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LBL_TICKET)
        Me.Controls.Add(Me.CHK_RECIBIDO)
        Me.Controls.Add(Me.CHK_ENTREGADO)
        Me.Controls.Add(Me.GRID_LINEAS)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CHK_COMPLETADO)
        Me.Controls.Add(Me.CMD_NUEVO_TICKET)
        Me.Controls.Add(Me.TXT_PENDIENTE)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CMD_RECIBO)
        Me.Controls.Add(Me.PNL_TIPO)
        Me.Controls.Add(Me.TXT_PAGADO)
        Me.Controls.Add(Me.TXT_IMPORTE)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TXT_CONCEPTO)
        Me.Controls.Add(Me.CMD_CLIENTE_NUEVO)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CMB_CLIENTE)
        Me.Controls.Add(Me.DTP_FECHA)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.Controls.Add(Me.GRID_COBROS)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_IMPAGADOS_DETALLE_OPTICA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Añadir o modificar encargo o deuda"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.PNL_TIPO.ResumeLayout(False)
        Me.PNL_TIPO.PerformLayout()
        CType(Me.GRID_COBROS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.GRID_LINEAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
