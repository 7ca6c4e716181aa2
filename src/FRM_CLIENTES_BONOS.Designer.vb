<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_CLIENTES_BONOS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_CLIENTES_BONOS))
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TXT_OBSERVACIONES = New System.Windows.Forms.TextBox
        Me.CMB_BONO = New ComboBoxMono
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.GRID_VISITAS = New System.Windows.Forms.DataGridView
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Fecha = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Sesion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Observaciones = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.id_tipo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TXT_PENDIENTES = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.TXT_VISITAS = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.CMD_AÑADIR = New System.Windows.Forms.Button
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton
        Me.CMD_ELIMINAR = New System.Windows.Forms.ToolStripButton
        Me.CMD_CREAR_TICKET = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.DTP_FECHA = New System.Windows.Forms.DateTimePicker
        Me.TXT_IMPORTE = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.CHK_COMPLETADO = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.LBL_TICKET = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GRID_COBROS = New System.Windows.Forms.DataGridView
        Me.TXT_PENDIENTE = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.CMD_RECIBO = New System.Windows.Forms.Button
        Me.TXT_PAGADO = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        CType(Me.GRID_VISITAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TST_BOTONERA.SuspendLayout()
        CType(Me.GRID_COBROS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TXT_OBSERVACIONES
        '
        Me.TXT_OBSERVACIONES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_OBSERVACIONES.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_OBSERVACIONES.Location = New System.Drawing.Point(12, 203)
        Me.TXT_OBSERVACIONES.MaxLength = 0
        Me.TXT_OBSERVACIONES.Multiline = True
        Me.TXT_OBSERVACIONES.Name = "TXT_OBSERVACIONES"
        Me.TXT_OBSERVACIONES.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXT_OBSERVACIONES.Size = New System.Drawing.Size(630, 58)
        Me.TXT_OBSERVACIONES.TabIndex = 29
        '
        'CMB_BONO
        '
        Me.CMB_BONO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_BONO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_BONO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_BONO.FormattingEnabled = True
        Me.CMB_BONO.Location = New System.Drawing.Point(137, 142)
        Me.CMB_BONO.Name = "CMB_BONO"
        Me.CMB_BONO.Size = New System.Drawing.Size(369, 27)
        Me.CMB_BONO.TabIndex = 17
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(134, 123)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(45, 19)
        Me.Label18.TabIndex = 524
        Me.Label18.Text = "Bono"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(9, 181)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(111, 19)
        Me.Label20.TabIndex = 526
        Me.Label20.Text = "Observaciones"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(12, 56)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(630, 64)
        Me.TextBox2.TabIndex = 547
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        '
        'GRID_VISITAS
        '
        Me.GRID_VISITAS.AllowUserToAddRows = False
        Me.GRID_VISITAS.AllowUserToDeleteRows = False
        Me.GRID_VISITAS.AllowUserToResizeColumns = False
        Me.GRID_VISITAS.AllowUserToResizeRows = False
        Me.GRID_VISITAS.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_VISITAS.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_VISITAS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.GRID_VISITAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_VISITAS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.Fecha, Me.Sesion, Me.Observaciones, Me.id_tipo})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_VISITAS.DefaultCellStyle = DataGridViewCellStyle14
        Me.GRID_VISITAS.Location = New System.Drawing.Point(11, 267)
        Me.GRID_VISITAS.Name = "GRID_VISITAS"
        Me.GRID_VISITAS.ReadOnly = True
        Me.GRID_VISITAS.RowHeadersVisible = False
        Me.GRID_VISITAS.Size = New System.Drawing.Size(484, 162)
        Me.GRID_VISITAS.TabIndex = 548
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        '
        'Fecha
        '
        Me.Fecha.HeaderText = "Fecha"
        Me.Fecha.Name = "Fecha"
        Me.Fecha.ReadOnly = True
        Me.Fecha.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Fecha.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Sesion
        '
        Me.Sesion.HeaderText = "Sesion"
        Me.Sesion.Name = "Sesion"
        Me.Sesion.ReadOnly = True
        Me.Sesion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Sesion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Sesion.Width = 60
        '
        'Observaciones
        '
        Me.Observaciones.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Observaciones.HeaderText = "Observaciones"
        Me.Observaciones.Name = "Observaciones"
        Me.Observaciones.ReadOnly = True
        '
        'id_tipo
        '
        Me.id_tipo.HeaderText = "id_tipo"
        Me.id_tipo.Name = "id_tipo"
        Me.id_tipo.ReadOnly = True
        Me.id_tipo.Visible = False
        '
        'TXT_PENDIENTES
        '
        Me.TXT_PENDIENTES.AcceptsTab = True
        Me.TXT_PENDIENTES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PENDIENTES.Enabled = False
        Me.TXT_PENDIENTES.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_PENDIENTES.Location = New System.Drawing.Point(594, 299)
        Me.TXT_PENDIENTES.MaxLength = 8
        Me.TXT_PENDIENTES.Name = "TXT_PENDIENTES"
        Me.TXT_PENDIENTES.Size = New System.Drawing.Size(48, 27)
        Me.TXT_PENDIENTES.TabIndex = 775
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label39.Location = New System.Drawing.Point(501, 301)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(85, 19)
        Me.Label39.TabIndex = 778
        Me.Label39.Text = "Pendientes"
        '
        'TXT_VISITAS
        '
        Me.TXT_VISITAS.AcceptsTab = True
        Me.TXT_VISITAS.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_VISITAS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_VISITAS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_VISITAS.Location = New System.Drawing.Point(594, 267)
        Me.TXT_VISITAS.MaxLength = 3
        Me.TXT_VISITAS.Name = "TXT_VISITAS"
        Me.TXT_VISITAS.Size = New System.Drawing.Size(48, 27)
        Me.TXT_VISITAS.TabIndex = 774
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(530, 269)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(54, 19)
        Me.Label37.TabIndex = 777
        Me.Label37.Text = "Visitas"
        '
        'CMD_AÑADIR
        '
        Me.CMD_AÑADIR.BackColor = System.Drawing.Color.Transparent
        Me.CMD_AÑADIR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_AÑADIR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_AÑADIR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_AÑADIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_AÑADIR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_AÑADIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_AÑADIR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMD_AÑADIR.Location = New System.Drawing.Point(505, 399)
        Me.CMD_AÑADIR.Name = "CMD_AÑADIR"
        Me.CMD_AÑADIR.Size = New System.Drawing.Size(137, 30)
        Me.CMD_AÑADIR.TabIndex = 776
        Me.CMD_AÑADIR.TabStop = False
        Me.CMD_AÑADIR.Text = "Añadir sesion"
        Me.CMD_AÑADIR.UseVisualStyleBackColor = False
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_GUARDAR, Me.CMD_ELIMINAR, Me.ToolStripLabel4})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(655, 43)
        Me.TST_BOTONERA.TabIndex = 527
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
        'CMD_CREAR_TICKET
        '
        Me.CMD_CREAR_TICKET.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_CREAR_TICKET.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_CREAR_TICKET.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_CREAR_TICKET.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_CREAR_TICKET.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_CREAR_TICKET.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_CREAR_TICKET.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_CREAR_TICKET.Location = New System.Drawing.Point(512, 105)
        Me.CMD_CREAR_TICKET.Name = "CMD_CREAR_TICKET"
        Me.CMD_CREAR_TICKET.Size = New System.Drawing.Size(130, 31)
        Me.CMD_CREAR_TICKET.TabIndex = 779
        Me.CMD_CREAR_TICKET.TabStop = False
        Me.CMD_CREAR_TICKET.Text = "Crear Ticket"
        Me.CMD_CREAR_TICKET.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(9, 124)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 19)
        Me.Label1.TabIndex = 781
        Me.Label1.Text = "Fecha"
        '
        'DTP_FECHA
        '
        Me.DTP_FECHA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.DTP_FECHA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_FECHA.Location = New System.Drawing.Point(12, 143)
        Me.DTP_FECHA.Name = "DTP_FECHA"
        Me.DTP_FECHA.Size = New System.Drawing.Size(119, 27)
        Me.DTP_FECHA.TabIndex = 780
        Me.DTP_FECHA.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'TXT_IMPORTE
        '
        Me.TXT_IMPORTE.AcceptsTab = True
        Me.TXT_IMPORTE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_IMPORTE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_IMPORTE.Location = New System.Drawing.Point(12, 593)
        Me.TXT_IMPORTE.MaxLength = 8
        Me.TXT_IMPORTE.Name = "TXT_IMPORTE"
        Me.TXT_IMPORTE.Size = New System.Drawing.Size(93, 27)
        Me.TXT_IMPORTE.TabIndex = 782
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(8, 570)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 19)
        Me.Label2.TabIndex = 783
        Me.Label2.Text = "Importe"
        '
        'CHK_COMPLETADO
        '
        Me.CHK_COMPLETADO.AutoSize = True
        Me.CHK_COMPLETADO.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CHK_COMPLETADO.Enabled = False
        Me.CHK_COMPLETADO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_COMPLETADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_COMPLETADO.Location = New System.Drawing.Point(529, 332)
        Me.CHK_COMPLETADO.Name = "CHK_COMPLETADO"
        Me.CHK_COMPLETADO.Size = New System.Drawing.Size(113, 23)
        Me.CHK_COMPLETADO.TabIndex = 784
        Me.CHK_COMPLETADO.TabStop = False
        Me.CHK_COMPLETADO.Text = "Completado"
        Me.CHK_COMPLETADO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHK_COMPLETADO.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.Iconos.button2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(512, 142)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(130, 31)
        Me.Button1.TabIndex = 788
        Me.Button1.TabStop = False
        Me.Button1.Text = "Crear Bono"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'LBL_TICKET
        '
        Me.LBL_TICKET.AutoSize = True
        Me.LBL_TICKET.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LBL_TICKET.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LBL_TICKET.ForeColor = System.Drawing.Color.DarkGreen
        Me.LBL_TICKET.Location = New System.Drawing.Point(147, 181)
        Me.LBL_TICKET.Name = "LBL_TICKET"
        Me.LBL_TICKET.Size = New System.Drawing.Size(114, 19)
        Me.LBL_TICKET.TabIndex = 789
        Me.LBL_TICKET.Text = "Ticket creado: "
        Me.LBL_TICKET.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(11, 432)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(250, 19)
        Me.Label6.TabIndex = 798
        Me.Label6.Text = "Historial de cobros y movimientos"
        '
        'GRID_COBROS
        '
        Me.GRID_COBROS.AllowUserToAddRows = False
        Me.GRID_COBROS.AllowUserToDeleteRows = False
        Me.GRID_COBROS.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_COBROS.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_COBROS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.GRID_COBROS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_COBROS.DefaultCellStyle = DataGridViewCellStyle25
        Me.GRID_COBROS.Location = New System.Drawing.Point(12, 454)
        Me.GRID_COBROS.Name = "GRID_COBROS"
        Me.GRID_COBROS.ReadOnly = True
        Me.GRID_COBROS.RowHeadersVisible = False
        Me.GRID_COBROS.Size = New System.Drawing.Size(630, 110)
        Me.GRID_COBROS.TabIndex = 797
        '
        'TXT_PENDIENTE
        '
        Me.TXT_PENDIENTE.AcceptsTab = True
        Me.TXT_PENDIENTE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PENDIENTE.Enabled = False
        Me.TXT_PENDIENTE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_PENDIENTE.Location = New System.Drawing.Point(209, 593)
        Me.TXT_PENDIENTE.MaxLength = 8
        Me.TXT_PENDIENTE.Name = "TXT_PENDIENTE"
        Me.TXT_PENDIENTE.Size = New System.Drawing.Size(93, 27)
        Me.TXT_PENDIENTE.TabIndex = 795
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(205, 571)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 19)
        Me.Label5.TabIndex = 796
        Me.Label5.Text = "Pendiente"
        '
        'CMD_RECIBO
        '
        Me.CMD_RECIBO.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_RECIBO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_RECIBO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_RECIBO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_RECIBO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_RECIBO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_RECIBO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_RECIBO.Location = New System.Drawing.Point(480, 583)
        Me.CMD_RECIBO.Name = "CMD_RECIBO"
        Me.CMD_RECIBO.Size = New System.Drawing.Size(162, 37)
        Me.CMD_RECIBO.TabIndex = 794
        Me.CMD_RECIBO.TabStop = False
        Me.CMD_RECIBO.Text = "Realizar cobro"
        Me.CMD_RECIBO.UseVisualStyleBackColor = True
        '
        'TXT_PAGADO
        '
        Me.TXT_PAGADO.AcceptsTab = True
        Me.TXT_PAGADO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PAGADO.Enabled = False
        Me.TXT_PAGADO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_PAGADO.Location = New System.Drawing.Point(110, 593)
        Me.TXT_PAGADO.MaxLength = 8
        Me.TXT_PAGADO.Name = "TXT_PAGADO"
        Me.TXT_PAGADO.Size = New System.Drawing.Size(93, 27)
        Me.TXT_PAGADO.TabIndex = 791
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(106, 571)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 19)
        Me.Label4.TabIndex = 793
        Me.Label4.Text = "Pagado"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CheckBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CheckBox1.Location = New System.Drawing.Point(361, 583)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(113, 23)
        Me.CheckBox1.TabIndex = 799
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.Text = "Completado"
        Me.CheckBox1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Iconos.button2
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Button2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(505, 361)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(137, 32)
        Me.Button2.TabIndex = 800
        Me.Button2.TabStop = False
        Me.Button2.Text = "Añadir Dietario"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'FRM_CLIENTES_BONOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(655, 632)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GRID_COBROS)
        Me.Controls.Add(Me.TXT_PENDIENTE)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CMD_RECIBO)
        Me.Controls.Add(Me.TXT_PAGADO)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LBL_TICKET)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CHK_COMPLETADO)
        Me.Controls.Add(Me.TXT_IMPORTE)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DTP_FECHA)
        Me.Controls.Add(Me.CMD_CREAR_TICKET)
        Me.Controls.Add(Me.CMD_AÑADIR)
        Me.Controls.Add(Me.TXT_PENDIENTES)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.TXT_VISITAS)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.GRID_VISITAS)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TXT_OBSERVACIONES)
        Me.Controls.Add(Me.CMB_BONO)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_CLIENTES_BONOS"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes Bonos"
        CType(Me.GRID_VISITAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        CType(Me.GRID_COBROS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TXT_OBSERVACIONES As System.Windows.Forms.TextBox
    Friend WithEvents CMB_BONO As ComboBoxMono
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_ELIMINAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents GRID_VISITAS As System.Windows.Forms.DataGridView
    Friend WithEvents CMD_AÑADIR As System.Windows.Forms.Button
    Friend WithEvents TXT_PENDIENTES As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents TXT_VISITAS As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents CMD_CREAR_TICKET As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DTP_FECHA As System.Windows.Forms.DateTimePicker
    Friend WithEvents TXT_IMPORTE As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CHK_COMPLETADO As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LBL_TICKET As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GRID_COBROS As System.Windows.Forms.DataGridView
    Friend WithEvents TXT_PENDIENTE As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CMD_RECIBO As System.Windows.Forms.Button
    Friend WithEvents TXT_PAGADO As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sesion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Observaciones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_tipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
End Class
