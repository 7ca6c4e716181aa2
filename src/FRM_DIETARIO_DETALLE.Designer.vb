<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_DIETARIO_DETALLE
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_DIETARIO_DETALLE))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.DTP_FECHA = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TXT_DESCRIPCION = New System.Windows.Forms.TextBox
        Me.CMB_TIEMPO = New System.Windows.Forms.ComboBox
        Me.CMB_EMPLEADO = New System.Windows.Forms.ComboBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.CMB_HORA = New System.Windows.Forms.ComboBox
        Me.CHK_AVISO = New System.Windows.Forms.CheckBox
        Me.CMB_CLIENTE = New ComboBoxMono
        Me.Label6 = New System.Windows.Forms.Label
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton
        Me.CMD_ELIMINAR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.CMB_UBICACION = New ComboBoxMono
        Me.Label7 = New System.Windows.Forms.Label
        Me.CMD_CLIENTE = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.GRID_LINEAS = New DataGridViewMono
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Id_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Referencia = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Pvp = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TXT_PRECIO_VALORADO = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.LBL_TICKET = New System.Windows.Forms.Label
        Me.CMD_B1 = New System.Windows.Forms.Button
        Me.TXT_BONO = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TST_BOTONERA.SuspendLayout()
        CType(Me.GRID_LINEAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DTP_FECHA
        '
        Me.DTP_FECHA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.DTP_FECHA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_FECHA.Location = New System.Drawing.Point(66, 125)
        Me.DTP_FECHA.Name = "DTP_FECHA"
        Me.DTP_FECHA.Size = New System.Drawing.Size(113, 27)
        Me.DTP_FECHA.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(8, 129)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 19)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Fecha:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(362, 129)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 19)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Tiempo:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(8, 164)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 19)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Empleado:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(8, 235)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 19)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Descripción:"
        '
        'TXT_DESCRIPCION
        '
        Me.TXT_DESCRIPCION.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DESCRIPCION.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_DESCRIPCION.Location = New System.Drawing.Point(12, 260)
        Me.TXT_DESCRIPCION.Multiline = True
        Me.TXT_DESCRIPCION.Name = "TXT_DESCRIPCION"
        Me.TXT_DESCRIPCION.Size = New System.Drawing.Size(762, 139)
        Me.TXT_DESCRIPCION.TabIndex = 6
        '
        'CMB_TIEMPO
        '
        Me.CMB_TIEMPO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_TIEMPO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_TIEMPO.FormattingEnabled = True
        Me.CMB_TIEMPO.Items.AddRange(New Object() {"15", "30", "45", "60", "75", "90", "120", "150", "180"})
        Me.CMB_TIEMPO.Location = New System.Drawing.Point(430, 125)
        Me.CMB_TIEMPO.MaxLength = 3
        Me.CMB_TIEMPO.Name = "CMB_TIEMPO"
        Me.CMB_TIEMPO.Size = New System.Drawing.Size(93, 27)
        Me.CMB_TIEMPO.TabIndex = 2
        Me.CMB_TIEMPO.Tag = "E"
        '
        'CMB_EMPLEADO
        '
        Me.CMB_EMPLEADO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_EMPLEADO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_EMPLEADO.FormattingEnabled = True
        Me.CMB_EMPLEADO.Location = New System.Drawing.Point(94, 161)
        Me.CMB_EMPLEADO.Name = "CMB_EMPLEADO"
        Me.CMB_EMPLEADO.Size = New System.Drawing.Size(83, 27)
        Me.CMB_EMPLEADO.TabIndex = 4
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(4, 51)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(770, 65)
        Me.TextBox2.TabIndex = 22
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(194, 129)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 19)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Hora:"
        '
        'CMB_HORA
        '
        Me.CMB_HORA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_HORA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_HORA.FormattingEnabled = True
        Me.CMB_HORA.Location = New System.Drawing.Point(243, 125)
        Me.CMB_HORA.Name = "CMB_HORA"
        Me.CMB_HORA.Size = New System.Drawing.Size(103, 27)
        Me.CMB_HORA.TabIndex = 1
        '
        'CHK_AVISO
        '
        Me.CHK_AVISO.AutoSize = True
        Me.CHK_AVISO.Checked = True
        Me.CHK_AVISO.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHK_AVISO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_AVISO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_AVISO.Location = New System.Drawing.Point(605, 113)
        Me.CHK_AVISO.Name = "CHK_AVISO"
        Me.CHK_AVISO.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CHK_AVISO.Size = New System.Drawing.Size(169, 23)
        Me.CHK_AVISO.TabIndex = 3
        Me.CHK_AVISO.Text = "Recordatorio de cita"
        Me.CHK_AVISO.UseVisualStyleBackColor = True
        '
        'CMB_CLIENTE
        '
        Me.CMB_CLIENTE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_CLIENTE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_CLIENTE.FormattingEnabled = True
        Me.CMB_CLIENTE.Location = New System.Drawing.Point(94, 194)
        Me.CMB_CLIENTE.Name = "CMB_CLIENTE"
        Me.CMB_CLIENTE.Size = New System.Drawing.Size(266, 27)
        Me.CMB_CLIENTE.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(27, 197)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 19)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Cliente:"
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
        Me.TST_BOTONERA.Size = New System.Drawing.Size(786, 43)
        Me.TST_BOTONERA.TabIndex = 13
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
        'CMB_UBICACION
        '
        Me.CMB_UBICACION.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_UBICACION.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_UBICACION.FormattingEnabled = True
        Me.CMB_UBICACION.Location = New System.Drawing.Point(366, 227)
        Me.CMB_UBICACION.Name = "CMB_UBICACION"
        Me.CMB_UBICACION.Size = New System.Drawing.Size(408, 27)
        Me.CMB_UBICACION.TabIndex = 27
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(308, 230)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 19)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Grupo:"
        '
        'CMD_CLIENTE
        '
        Me.CMD_CLIENTE.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CMD_CLIENTE.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_CLIENTE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_CLIENTE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_CLIENTE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_CLIENTE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_CLIENTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_CLIENTE.Location = New System.Drawing.Point(617, 142)
        Me.CMD_CLIENTE.Name = "CMD_CLIENTE"
        Me.CMD_CLIENTE.Size = New System.Drawing.Size(157, 41)
        Me.CMD_CLIENTE.TabIndex = 29
        Me.CMD_CLIENTE.TabStop = False
        Me.CMD_CLIENTE.Text = "Nuevo cliente"
        Me.CMD_CLIENTE.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(10, 402)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(167, 19)
        Me.Label8.TabIndex = 683
        Me.Label8.Text = "Referencias asociadas:"
        '
        'GRID_LINEAS
        '
        Me.GRID_LINEAS.AllowUserToResizeColumns = False
        Me.GRID_LINEAS.AllowUserToResizeRows = False
        Me.GRID_LINEAS.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_LINEAS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GRID_LINEAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_LINEAS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.Id_referencia, Me.Referencia, Me.Nombre, Me.Cantidad, Me.Pvp})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_LINEAS.DefaultCellStyle = DataGridViewCellStyle2
        Me.GRID_LINEAS.Location = New System.Drawing.Point(14, 424)
        Me.GRID_LINEAS.Name = "GRID_LINEAS"
        Me.GRID_LINEAS.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_LINEAS.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.GRID_LINEAS.RowHeadersWidth = 25
        Me.GRID_LINEAS.Size = New System.Drawing.Size(760, 161)
        Me.GRID_LINEAS.TabIndex = 682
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
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle4.Format = "N0"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.Cantidad.DefaultCellStyle = DataGridViewCellStyle4
        Me.Cantidad.HeaderText = "Cant"
        Me.Cantidad.MaxInputLength = 2
        Me.Cantidad.Name = "Cantidad"
        Me.Cantidad.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Cantidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Cantidad.Width = 70
        '
        'Pvp
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Pvp.DefaultCellStyle = DataGridViewCellStyle5
        Me.Pvp.HeaderText = "Pvp"
        Me.Pvp.Name = "Pvp"
        Me.Pvp.ReadOnly = True
        Me.Pvp.Width = 120
        '
        'TXT_PRECIO_VALORADO
        '
        Me.TXT_PRECIO_VALORADO.AcceptsTab = True
        Me.TXT_PRECIO_VALORADO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PRECIO_VALORADO.Enabled = False
        Me.TXT_PRECIO_VALORADO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_PRECIO_VALORADO.Location = New System.Drawing.Point(681, 591)
        Me.TXT_PRECIO_VALORADO.MaxLength = 8
        Me.TXT_PRECIO_VALORADO.Name = "TXT_PRECIO_VALORADO"
        Me.TXT_PRECIO_VALORADO.Size = New System.Drawing.Size(93, 27)
        Me.TXT_PRECIO_VALORADO.TabIndex = 686
        Me.TXT_PRECIO_VALORADO.Text = "0,00 €"
        Me.TXT_PRECIO_VALORADO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(555, 593)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 19)
        Me.Label9.TabIndex = 687
        Me.Label9.Text = "Precio Valorado"
        '
        'Button1
        '
        Me.Button1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button1.BackgroundImage = My.Resources.Iconos.button2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(14, 591)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(150, 40)
        Me.Button1.TabIndex = 688
        Me.Button1.TabStop = False
        Me.Button1.Text = "Crear Ticket"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'LBL_TICKET
        '
        Me.LBL_TICKET.AutoSize = True
        Me.LBL_TICKET.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LBL_TICKET.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LBL_TICKET.ForeColor = System.Drawing.Color.DarkGreen
        Me.LBL_TICKET.Location = New System.Drawing.Point(170, 602)
        Me.LBL_TICKET.Name = "LBL_TICKET"
        Me.LBL_TICKET.Size = New System.Drawing.Size(114, 19)
        Me.LBL_TICKET.TabIndex = 790
        Me.LBL_TICKET.Text = "Ticket creado: "
        Me.LBL_TICKET.Visible = False
        '
        'CMD_B1
        '
        Me.CMD_B1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CMD_B1.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_B1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_B1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_B1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_B1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_B1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_B1.Image = My.Resources.Iconos.Buscar_16X16
        Me.CMD_B1.Location = New System.Drawing.Point(707, 194)
        Me.CMD_B1.Name = "CMD_B1"
        Me.CMD_B1.Size = New System.Drawing.Size(67, 27)
        Me.CMD_B1.TabIndex = 795
        Me.CMD_B1.TabStop = False
        Me.CMD_B1.UseVisualStyleBackColor = False
        '
        'TXT_BONO
        '
        Me.TXT_BONO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_BONO.Enabled = False
        Me.TXT_BONO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_BONO.Location = New System.Drawing.Point(366, 194)
        Me.TXT_BONO.MaxLength = 50
        Me.TXT_BONO.Name = "TXT_BONO"
        Me.TXT_BONO.Size = New System.Drawing.Size(335, 27)
        Me.TXT_BONO.TabIndex = 794
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(365, 171)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(121, 19)
        Me.Label10.TabIndex = 793
        Me.Label10.Text = "Bono o reserva:"
        '
        'FRM_DIETARIO_DETALLE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(786, 643)
        Me.ControlBox = False
        Me.Controls.Add(Me.CMD_B1)
        Me.Controls.Add(Me.TXT_BONO)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.LBL_TICKET)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TXT_PRECIO_VALORADO)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.GRID_LINEAS)
        Me.Controls.Add(Me.CMD_CLIENTE)
        Me.Controls.Add(Me.CMB_UBICACION)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.CMB_CLIENTE)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CHK_AVISO)
        Me.Controls.Add(Me.CMB_HORA)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.CMB_EMPLEADO)
        Me.Controls.Add(Me.CMB_TIEMPO)
        Me.Controls.Add(Me.TXT_DESCRIPCION)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DTP_FECHA)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_DIETARIO_DETALLE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Añadir o modificar cita"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        CType(Me.GRID_LINEAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_ELIMINAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents DTP_FECHA As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TXT_DESCRIPCION As System.Windows.Forms.TextBox
    Friend WithEvents CMB_TIEMPO As System.Windows.Forms.ComboBox
    Friend WithEvents CMB_EMPLEADO As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CMB_HORA As System.Windows.Forms.ComboBox
    Friend WithEvents CHK_AVISO As System.Windows.Forms.CheckBox
    Friend WithEvents CMB_CLIENTE As ComboBoxMono
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CMB_UBICACION As ComboBoxMono
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CMD_CLIENTE As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GRID_LINEAS As DataGridViewMono
    Friend WithEvents TXT_PRECIO_VALORADO As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LBL_TICKET As System.Windows.Forms.Label
    Friend WithEvents CMD_B1 As System.Windows.Forms.Button
    Friend WithEvents TXT_BONO As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Id_referencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Referencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pvp As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
