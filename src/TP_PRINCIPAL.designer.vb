Partial Class TP_PRINCIPAL
    Inherits System.Windows.Forms.UserControl

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TP_PRINCIPAL))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TXT_BUSCAR = New System.Windows.Forms.TextBox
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
        Me.PNL_DTO = New System.Windows.Forms.Panel
        Me.Label15 = New System.Windows.Forms.Label
        Me.TXT_AD = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.CMB_CLIENTE = New ComboBoxMono
        Me.LW_FAMILIAS = New System.Windows.Forms.ListView
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TXT_DTO = New System.Windows.Forms.TextBox
        Me.TXT_SUMA = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TXT_TOTAL = New System.Windows.Forms.TextBox
        Me.TXT_IVA = New System.Windows.Forms.TextBox
        Me.TXT_BASE_IMP = New System.Windows.Forms.TextBox
        Me.PNL_PUNTOS = New System.Windows.Forms.Panel
        Me.Label16 = New System.Windows.Forms.Label
        Me.TXT_PUNTOS = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.TXT_CANJEAR = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CMD_CANJEAR = New System.Windows.Forms.Button
        Me.CMD_PRESUPUESTO = New System.Windows.Forms.Button
        Me.CMD_AD = New System.Windows.Forms.Button
        Me.CMD_FACTURAR = New System.Windows.Forms.Button
        Me.CMD_LIMPIAR = New System.Windows.Forms.Button
        Me.BTN_ACCESO_5 = New System.Windows.Forms.Button
        Me.BTN_ACCESO_6 = New System.Windows.Forms.Button
        Me.BTN_ACCESO_7 = New System.Windows.Forms.Button
        Me.CMB_CLIENTE_NUEVO = New System.Windows.Forms.Button
        Me.BTN_ACCESO_8 = New System.Windows.Forms.Button
        Me.CMD_CLIENTE = New System.Windows.Forms.Button
        Me.BTN_ACCESO_9 = New System.Windows.Forms.Button
        Me.BTN_ACCESO_10 = New System.Windows.Forms.Button
        Me.BTN_ACCESO_15 = New System.Windows.Forms.Button
        Me.BTN_ACCESO_16 = New System.Windows.Forms.Button
        Me.BTN_ACCESO_17 = New System.Windows.Forms.Button
        Me.BTN_ACCESO_18 = New System.Windows.Forms.Button
        Me.BTN_ACCESO_19 = New System.Windows.Forms.Button
        Me.BTN_ACCESO_20 = New System.Windows.Forms.Button
        Me.BTN_ACCESO_1 = New System.Windows.Forms.Button
        Me.BTN_ACCESO_2 = New System.Windows.Forms.Button
        Me.BTN_ACCESO_3 = New System.Windows.Forms.Button
        Me.BTN_ACCESO_11 = New System.Windows.Forms.Button
        Me.BTN_ACCESO_12 = New System.Windows.Forms.Button
        Me.BTN_ACCESO_13 = New System.Windows.Forms.Button
        Me.BTN_ACCESO_4 = New System.Windows.Forms.Button
        Me.BTN_ACCESO_14 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        CType(Me.GRID_LINEAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_DTO.SuspendLayout()
        Me.PNL_PUNTOS.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "images.png")
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 6000
        Me.ToolTip1.BackColor = System.Drawing.Color.Yellow
        Me.ToolTip1.InitialDelay = 1
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'TXT_BUSCAR
        '
        Me.TXT_BUSCAR.BackColor = System.Drawing.Color.White
        Me.TXT_BUSCAR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_BUSCAR.Enabled = False
        Me.TXT_BUSCAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_BUSCAR.Location = New System.Drawing.Point(6, 6)
        Me.TXT_BUSCAR.MaxLength = 50
        Me.TXT_BUSCAR.Name = "TXT_BUSCAR"
        Me.TXT_BUSCAR.Size = New System.Drawing.Size(293, 27)
        Me.TXT_BUSCAR.TabIndex = 774
        Me.TXT_BUSCAR.TabStop = False
        '
        'GRID_LINEAS
        '
        Me.GRID_LINEAS.AllowUserToResizeColumns = False
        Me.GRID_LINEAS.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.GRID_LINEAS.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.GRID_LINEAS.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_LINEAS.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_LINEAS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.GRID_LINEAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_LINEAS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.Id_referencia, Me.Referencia, Me.Nombre, Me.Cantidad, Me.precio, Me.Iva, Me.Dto, Me.Empleado})
        Me.GRID_LINEAS.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.GRID_LINEAS.Location = New System.Drawing.Point(308, 38)
        Me.GRID_LINEAS.Name = "GRID_LINEAS"
        Me.GRID_LINEAS.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.GRID_LINEAS.RowHeadersWidth = 25
        Me.GRID_LINEAS.Size = New System.Drawing.Size(611, 334)
        Me.GRID_LINEAS.TabIndex = 773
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
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Referencia.DefaultCellStyle = DataGridViewCellStyle7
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
        DataGridViewCellStyle4.Format = "N0"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.Cantidad.DefaultCellStyle = DataGridViewCellStyle4
        Me.Cantidad.HeaderText = "Cant"
        Me.Cantidad.MaxInputLength = 2
        Me.Cantidad.Name = "Cantidad"
        Me.Cantidad.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Cantidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Cantidad.Width = 50
        '
        'precio
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.Format = "C2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.precio.DefaultCellStyle = DataGridViewCellStyle5
        Me.precio.HeaderText = "Precio"
        Me.precio.MaxInputLength = 8
        Me.precio.Name = "precio"
        Me.precio.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.precio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.precio.Width = 80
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
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.Dto.DefaultCellStyle = DataGridViewCellStyle6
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
        Me.Empleado.HeaderText = "Emp"
        Me.Empleado.Name = "Empleado"
        Me.Empleado.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Empleado.Width = 60
        '
        'PNL_DTO
        '
        Me.PNL_DTO.BackColor = System.Drawing.Color.Ivory
        Me.PNL_DTO.Controls.Add(Me.CMD_AD)
        Me.PNL_DTO.Controls.Add(Me.Label15)
        Me.PNL_DTO.Controls.Add(Me.TXT_AD)
        Me.PNL_DTO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.PNL_DTO.Location = New System.Drawing.Point(5, 517)
        Me.PNL_DTO.Name = "PNL_DTO"
        Me.PNL_DTO.Size = New System.Drawing.Size(293, 48)
        Me.PNL_DTO.TabIndex = 772
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(3, 14)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(51, 19)
        Me.Label15.TabIndex = 660
        Me.Label15.Text = "Total:"
        '
        'TXT_AD
        '
        Me.TXT_AD.BackColor = System.Drawing.Color.White
        Me.TXT_AD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_AD.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_AD.Location = New System.Drawing.Point(56, 10)
        Me.TXT_AD.MaxLength = 8
        Me.TXT_AD.Name = "TXT_AD"
        Me.TXT_AD.Size = New System.Drawing.Size(121, 27)
        Me.TXT_AD.TabIndex = 659
        Me.TXT_AD.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(5, 360)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(227, 19)
        Me.Label14.TabIndex = 769
        Me.Label14.Text = "Seleccione el cliente de la lista:"
        '
        'CMB_CLIENTE
        '
        Me.CMB_CLIENTE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_CLIENTE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_CLIENTE.FormattingEnabled = True
        Me.CMB_CLIENTE.Location = New System.Drawing.Point(5, 382)
        Me.CMB_CLIENTE.MaxDropDownItems = 20
        Me.CMB_CLIENTE.Name = "CMB_CLIENTE"
        Me.CMB_CLIENTE.Size = New System.Drawing.Size(293, 27)
        Me.CMB_CLIENTE.TabIndex = 731
        '
        'LW_FAMILIAS
        '
        Me.LW_FAMILIAS.BackColor = System.Drawing.Color.Ivory
        Me.LW_FAMILIAS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LW_FAMILIAS.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LW_FAMILIAS.LargeImageList = Me.ImageList1
        Me.LW_FAMILIAS.Location = New System.Drawing.Point(6, 38)
        Me.LW_FAMILIAS.MultiSelect = False
        Me.LW_FAMILIAS.Name = "LW_FAMILIAS"
        Me.LW_FAMILIAS.Size = New System.Drawing.Size(293, 319)
        Me.LW_FAMILIAS.SmallImageList = Me.ImageList1
        Me.LW_FAMILIAS.TabIndex = 734
        Me.LW_FAMILIAS.TabStop = False
        Me.LW_FAMILIAS.UseCompatibleStateImageBehavior = False
        Me.LW_FAMILIAS.View = System.Windows.Forms.View.List
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(306, 427)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(433, 19)
        Me.Label11.TabIndex = 768
        Me.Label11.Text = "Haga click encima de los botones para añadir las referencias"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(408, 375)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 19)
        Me.Label2.TabIndex = 767
        Me.Label2.Text = "Dto"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(304, 375)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 19)
        Me.Label7.TabIndex = 766
        Me.Label7.Text = "Suma"
        '
        'TXT_DTO
        '
        Me.TXT_DTO.BackColor = System.Drawing.Color.White
        Me.TXT_DTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DTO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_DTO.Location = New System.Drawing.Point(411, 397)
        Me.TXT_DTO.Name = "TXT_DTO"
        Me.TXT_DTO.ReadOnly = True
        Me.TXT_DTO.Size = New System.Drawing.Size(86, 27)
        Me.TXT_DTO.TabIndex = 737
        Me.TXT_DTO.TabStop = False
        Me.TXT_DTO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXT_SUMA
        '
        Me.TXT_SUMA.BackColor = System.Drawing.Color.White
        Me.TXT_SUMA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_SUMA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_SUMA.Location = New System.Drawing.Point(307, 397)
        Me.TXT_SUMA.Name = "TXT_SUMA"
        Me.TXT_SUMA.ReadOnly = True
        Me.TXT_SUMA.Size = New System.Drawing.Size(98, 27)
        Me.TXT_SUMA.TabIndex = 736
        Me.TXT_SUMA.TabStop = False
        Me.TXT_SUMA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(694, 375)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 19)
        Me.Label10.TabIndex = 765
        Me.Label10.Text = "Total"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(605, 375)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 19)
        Me.Label9.TabIndex = 764
        Me.Label9.Text = "Iva"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(500, 375)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 19)
        Me.Label8.TabIndex = 763
        Me.Label8.Text = "Base imp."
        '
        'TXT_TOTAL
        '
        Me.TXT_TOTAL.BackColor = System.Drawing.Color.White
        Me.TXT_TOTAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TOTAL.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_TOTAL.Location = New System.Drawing.Point(697, 397)
        Me.TXT_TOTAL.Name = "TXT_TOTAL"
        Me.TXT_TOTAL.ReadOnly = True
        Me.TXT_TOTAL.Size = New System.Drawing.Size(110, 27)
        Me.TXT_TOTAL.TabIndex = 740
        Me.TXT_TOTAL.TabStop = False
        Me.TXT_TOTAL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXT_IVA
        '
        Me.TXT_IVA.BackColor = System.Drawing.Color.White
        Me.TXT_IVA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_IVA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_IVA.Location = New System.Drawing.Point(607, 397)
        Me.TXT_IVA.Name = "TXT_IVA"
        Me.TXT_IVA.ReadOnly = True
        Me.TXT_IVA.Size = New System.Drawing.Size(84, 27)
        Me.TXT_IVA.TabIndex = 739
        Me.TXT_IVA.TabStop = False
        Me.TXT_IVA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXT_BASE_IMP
        '
        Me.TXT_BASE_IMP.BackColor = System.Drawing.Color.White
        Me.TXT_BASE_IMP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_BASE_IMP.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_BASE_IMP.Location = New System.Drawing.Point(503, 397)
        Me.TXT_BASE_IMP.Name = "TXT_BASE_IMP"
        Me.TXT_BASE_IMP.ReadOnly = True
        Me.TXT_BASE_IMP.Size = New System.Drawing.Size(98, 27)
        Me.TXT_BASE_IMP.TabIndex = 738
        Me.TXT_BASE_IMP.TabStop = False
        Me.TXT_BASE_IMP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PNL_PUNTOS
        '
        Me.PNL_PUNTOS.BackColor = System.Drawing.Color.Ivory
        Me.PNL_PUNTOS.Controls.Add(Me.Label16)
        Me.PNL_PUNTOS.Controls.Add(Me.TXT_PUNTOS)
        Me.PNL_PUNTOS.Controls.Add(Me.CMD_CANJEAR)
        Me.PNL_PUNTOS.Controls.Add(Me.Label20)
        Me.PNL_PUNTOS.Controls.Add(Me.TXT_CANJEAR)
        Me.PNL_PUNTOS.Location = New System.Drawing.Point(5, 449)
        Me.PNL_PUNTOS.Name = "PNL_PUNTOS"
        Me.PNL_PUNTOS.Size = New System.Drawing.Size(293, 62)
        Me.PNL_PUNTOS.TabIndex = 775
        Me.ToolTip1.SetToolTip(Me.PNL_PUNTOS, "Canjee los puntos al cliente haciendo click sobre el boton canjear")
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(14, 5)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(57, 19)
        Me.Label16.TabIndex = 687
        Me.Label16.Text = "Puntos"
        '
        'TXT_PUNTOS
        '
        Me.TXT_PUNTOS.AcceptsTab = True
        Me.TXT_PUNTOS.BackColor = System.Drawing.Color.LightCyan
        Me.TXT_PUNTOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PUNTOS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_PUNTOS.Location = New System.Drawing.Point(12, 27)
        Me.TXT_PUNTOS.MaxLength = 5
        Me.TXT_PUNTOS.Name = "TXT_PUNTOS"
        Me.TXT_PUNTOS.ReadOnly = True
        Me.TXT_PUNTOS.Size = New System.Drawing.Size(78, 27)
        Me.TXT_PUNTOS.TabIndex = 686
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(93, 5)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(63, 19)
        Me.Label20.TabIndex = 685
        Me.Label20.Text = "Canjear"
        '
        'TXT_CANJEAR
        '
        Me.TXT_CANJEAR.AcceptsTab = True
        Me.TXT_CANJEAR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CANJEAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_CANJEAR.Location = New System.Drawing.Point(96, 27)
        Me.TXT_CANJEAR.MaxLength = 5
        Me.TXT_CANJEAR.Name = "TXT_CANJEAR"
        Me.TXT_CANJEAR.Size = New System.Drawing.Size(81, 27)
        Me.TXT_CANJEAR.TabIndex = 683
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(6, 518)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 19)
        Me.Label1.TabIndex = 776
        Me.Label1.Text = "Buscar por Familia:"
        '
        'CMD_CANJEAR
        '
        Me.CMD_CANJEAR.BackColor = System.Drawing.Color.Transparent
        Me.CMD_CANJEAR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_CANJEAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_CANJEAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_CANJEAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_CANJEAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_CANJEAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_CANJEAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_CANJEAR.Location = New System.Drawing.Point(183, 23)
        Me.CMD_CANJEAR.Name = "CMD_CANJEAR"
        Me.CMD_CANJEAR.Size = New System.Drawing.Size(101, 31)
        Me.CMD_CANJEAR.TabIndex = 684
        Me.CMD_CANJEAR.TabStop = False
        Me.CMD_CANJEAR.Text = "Canjear"
        Me.CMD_CANJEAR.UseVisualStyleBackColor = False
        '
        'CMD_PRESUPUESTO
        '
        Me.CMD_PRESUPUESTO.BackColor = System.Drawing.Color.Transparent
        Me.CMD_PRESUPUESTO.BackgroundImage = My.Resources.Iconos._22_Presupuesto
        Me.CMD_PRESUPUESTO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CMD_PRESUPUESTO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_PRESUPUESTO.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_PRESUPUESTO.FlatAppearance.BorderSize = 0
        Me.CMD_PRESUPUESTO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Azure
        Me.CMD_PRESUPUESTO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_PRESUPUESTO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_PRESUPUESTO.ForeColor = System.Drawing.Color.Transparent
        Me.CMD_PRESUPUESTO.Location = New System.Drawing.Point(813, 384)
        Me.CMD_PRESUPUESTO.Name = "CMD_PRESUPUESTO"
        Me.CMD_PRESUPUESTO.Size = New System.Drawing.Size(55, 48)
        Me.CMD_PRESUPUESTO.TabIndex = 741
        Me.CMD_PRESUPUESTO.TabStop = False
        Me.ToolTip1.SetToolTip(Me.CMD_PRESUPUESTO, "Crear Presupuesto")
        Me.CMD_PRESUPUESTO.UseVisualStyleBackColor = False
        '
        'CMD_AD
        '
        Me.CMD_AD.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_AD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_AD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_AD.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_AD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_AD.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_AD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_AD.Location = New System.Drawing.Point(183, 8)
        Me.CMD_AD.Name = "CMD_AD"
        Me.CMD_AD.Size = New System.Drawing.Size(101, 31)
        Me.CMD_AD.TabIndex = 661
        Me.CMD_AD.Text = "Aplicar"
        Me.CMD_AD.UseVisualStyleBackColor = True
        '
        'CMD_FACTURAR
        '
        Me.CMD_FACTURAR.BackColor = System.Drawing.Color.Transparent
        Me.CMD_FACTURAR.BackgroundImage = My.Resources.Iconos._40_Facturar2
        Me.CMD_FACTURAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CMD_FACTURAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_FACTURAR.FlatAppearance.BorderSize = 0
        Me.CMD_FACTURAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Azure
        Me.CMD_FACTURAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_FACTURAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_FACTURAR.Location = New System.Drawing.Point(864, 384)
        Me.CMD_FACTURAR.Name = "CMD_FACTURAR"
        Me.CMD_FACTURAR.Size = New System.Drawing.Size(55, 48)
        Me.CMD_FACTURAR.TabIndex = 742
        Me.CMD_FACTURAR.TabStop = False
        Me.ToolTip1.SetToolTip(Me.CMD_FACTURAR, "Crear Ticket")
        Me.CMD_FACTURAR.UseVisualStyleBackColor = False
        '
        'CMD_LIMPIAR
        '
        Me.CMD_LIMPIAR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_LIMPIAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_LIMPIAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_LIMPIAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_LIMPIAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_LIMPIAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_LIMPIAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_LIMPIAR.Location = New System.Drawing.Point(221, 415)
        Me.CMD_LIMPIAR.Name = "CMD_LIMPIAR"
        Me.CMD_LIMPIAR.Size = New System.Drawing.Size(77, 31)
        Me.CMD_LIMPIAR.TabIndex = 771
        Me.CMD_LIMPIAR.TabStop = False
        Me.CMD_LIMPIAR.Text = "Limpiar"
        Me.CMD_LIMPIAR.UseVisualStyleBackColor = True
        '
        'BTN_ACCESO_5
        '
        Me.BTN_ACCESO_5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTN_ACCESO_5.BackColor = System.Drawing.Color.Transparent
        Me.BTN_ACCESO_5.BackgroundImage = My.Resources.botones._5
        Me.BTN_ACCESO_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_ACCESO_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTN_ACCESO_5.FlatAppearance.BorderSize = 0
        Me.BTN_ACCESO_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_ACCESO_5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.BTN_ACCESO_5.Location = New System.Drawing.Point(551, 449)
        Me.BTN_ACCESO_5.Name = "BTN_ACCESO_5"
        Me.BTN_ACCESO_5.Size = New System.Drawing.Size(58, 58)
        Me.BTN_ACCESO_5.TabIndex = 747
        Me.BTN_ACCESO_5.TabStop = False
        Me.BTN_ACCESO_5.UseVisualStyleBackColor = False
        '
        'BTN_ACCESO_6
        '
        Me.BTN_ACCESO_6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTN_ACCESO_6.BackColor = System.Drawing.Color.Transparent
        Me.BTN_ACCESO_6.BackgroundImage = My.Resources.botones._6
        Me.BTN_ACCESO_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_ACCESO_6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTN_ACCESO_6.FlatAppearance.BorderSize = 0
        Me.BTN_ACCESO_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_ACCESO_6.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.BTN_ACCESO_6.Location = New System.Drawing.Point(611, 449)
        Me.BTN_ACCESO_6.Name = "BTN_ACCESO_6"
        Me.BTN_ACCESO_6.Size = New System.Drawing.Size(58, 58)
        Me.BTN_ACCESO_6.TabIndex = 748
        Me.BTN_ACCESO_6.TabStop = False
        Me.BTN_ACCESO_6.UseVisualStyleBackColor = False
        '
        'BTN_ACCESO_7
        '
        Me.BTN_ACCESO_7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTN_ACCESO_7.BackColor = System.Drawing.Color.Transparent
        Me.BTN_ACCESO_7.BackgroundImage = My.Resources.botones._7
        Me.BTN_ACCESO_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_ACCESO_7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTN_ACCESO_7.FlatAppearance.BorderSize = 0
        Me.BTN_ACCESO_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_ACCESO_7.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.BTN_ACCESO_7.Location = New System.Drawing.Point(672, 449)
        Me.BTN_ACCESO_7.Name = "BTN_ACCESO_7"
        Me.BTN_ACCESO_7.Size = New System.Drawing.Size(58, 58)
        Me.BTN_ACCESO_7.TabIndex = 749
        Me.BTN_ACCESO_7.TabStop = False
        Me.BTN_ACCESO_7.UseVisualStyleBackColor = False
        '
        'CMB_CLIENTE_NUEVO
        '
        Me.CMB_CLIENTE_NUEVO.BackgroundImage = My.Resources.Iconos.button2
        Me.CMB_CLIENTE_NUEVO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMB_CLIENTE_NUEVO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMB_CLIENTE_NUEVO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMB_CLIENTE_NUEVO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_CLIENTE_NUEVO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_CLIENTE_NUEVO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMB_CLIENTE_NUEVO.Location = New System.Drawing.Point(5, 415)
        Me.CMB_CLIENTE_NUEVO.Name = "CMB_CLIENTE_NUEVO"
        Me.CMB_CLIENTE_NUEVO.Size = New System.Drawing.Size(117, 31)
        Me.CMB_CLIENTE_NUEVO.TabIndex = 732
        Me.CMB_CLIENTE_NUEVO.TabStop = False
        Me.CMB_CLIENTE_NUEVO.Text = "Cliente nuevo"
        Me.CMB_CLIENTE_NUEVO.UseVisualStyleBackColor = True
        '
        'BTN_ACCESO_8
        '
        Me.BTN_ACCESO_8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTN_ACCESO_8.BackColor = System.Drawing.Color.Transparent
        Me.BTN_ACCESO_8.BackgroundImage = My.Resources.botones._8
        Me.BTN_ACCESO_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_ACCESO_8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTN_ACCESO_8.FlatAppearance.BorderSize = 0
        Me.BTN_ACCESO_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_ACCESO_8.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.BTN_ACCESO_8.Location = New System.Drawing.Point(733, 449)
        Me.BTN_ACCESO_8.Name = "BTN_ACCESO_8"
        Me.BTN_ACCESO_8.Size = New System.Drawing.Size(58, 58)
        Me.BTN_ACCESO_8.TabIndex = 750
        Me.BTN_ACCESO_8.TabStop = False
        Me.BTN_ACCESO_8.UseVisualStyleBackColor = False
        '
        'CMD_CLIENTE
        '
        Me.CMD_CLIENTE.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_CLIENTE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_CLIENTE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_CLIENTE.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_CLIENTE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_CLIENTE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_CLIENTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_CLIENTE.Location = New System.Drawing.Point(128, 415)
        Me.CMD_CLIENTE.Name = "CMD_CLIENTE"
        Me.CMD_CLIENTE.Size = New System.Drawing.Size(87, 31)
        Me.CMD_CLIENTE.TabIndex = 733
        Me.CMD_CLIENTE.TabStop = False
        Me.CMD_CLIENTE.Text = "De Paso"
        Me.CMD_CLIENTE.UseVisualStyleBackColor = True
        '
        'BTN_ACCESO_9
        '
        Me.BTN_ACCESO_9.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTN_ACCESO_9.BackColor = System.Drawing.Color.Transparent
        Me.BTN_ACCESO_9.BackgroundImage = My.Resources.botones._9
        Me.BTN_ACCESO_9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_ACCESO_9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTN_ACCESO_9.FlatAppearance.BorderSize = 0
        Me.BTN_ACCESO_9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_ACCESO_9.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.BTN_ACCESO_9.Location = New System.Drawing.Point(794, 449)
        Me.BTN_ACCESO_9.Name = "BTN_ACCESO_9"
        Me.BTN_ACCESO_9.Size = New System.Drawing.Size(58, 58)
        Me.BTN_ACCESO_9.TabIndex = 751
        Me.BTN_ACCESO_9.TabStop = False
        Me.BTN_ACCESO_9.UseVisualStyleBackColor = False
        '
        'BTN_ACCESO_10
        '
        Me.BTN_ACCESO_10.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTN_ACCESO_10.BackColor = System.Drawing.Color.Transparent
        Me.BTN_ACCESO_10.BackgroundImage = My.Resources.botones._10
        Me.BTN_ACCESO_10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_ACCESO_10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTN_ACCESO_10.FlatAppearance.BorderSize = 0
        Me.BTN_ACCESO_10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_ACCESO_10.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.BTN_ACCESO_10.Location = New System.Drawing.Point(855, 449)
        Me.BTN_ACCESO_10.Name = "BTN_ACCESO_10"
        Me.BTN_ACCESO_10.Size = New System.Drawing.Size(58, 58)
        Me.BTN_ACCESO_10.TabIndex = 752
        Me.BTN_ACCESO_10.TabStop = False
        Me.BTN_ACCESO_10.UseVisualStyleBackColor = False
        '
        'BTN_ACCESO_15
        '
        Me.BTN_ACCESO_15.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTN_ACCESO_15.BackColor = System.Drawing.Color.Transparent
        Me.BTN_ACCESO_15.BackgroundImage = My.Resources.botones._15
        Me.BTN_ACCESO_15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_ACCESO_15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTN_ACCESO_15.FlatAppearance.BorderSize = 0
        Me.BTN_ACCESO_15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_ACCESO_15.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.BTN_ACCESO_15.Location = New System.Drawing.Point(551, 510)
        Me.BTN_ACCESO_15.Name = "BTN_ACCESO_15"
        Me.BTN_ACCESO_15.Size = New System.Drawing.Size(58, 58)
        Me.BTN_ACCESO_15.TabIndex = 757
        Me.BTN_ACCESO_15.TabStop = False
        Me.BTN_ACCESO_15.UseVisualStyleBackColor = False
        '
        'BTN_ACCESO_16
        '
        Me.BTN_ACCESO_16.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTN_ACCESO_16.BackColor = System.Drawing.Color.Transparent
        Me.BTN_ACCESO_16.BackgroundImage = My.Resources.botones._16
        Me.BTN_ACCESO_16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_ACCESO_16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTN_ACCESO_16.FlatAppearance.BorderSize = 0
        Me.BTN_ACCESO_16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_ACCESO_16.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.BTN_ACCESO_16.Location = New System.Drawing.Point(611, 510)
        Me.BTN_ACCESO_16.Name = "BTN_ACCESO_16"
        Me.BTN_ACCESO_16.Size = New System.Drawing.Size(58, 58)
        Me.BTN_ACCESO_16.TabIndex = 758
        Me.BTN_ACCESO_16.TabStop = False
        Me.BTN_ACCESO_16.UseVisualStyleBackColor = False
        '
        'BTN_ACCESO_17
        '
        Me.BTN_ACCESO_17.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTN_ACCESO_17.BackColor = System.Drawing.Color.Transparent
        Me.BTN_ACCESO_17.BackgroundImage = My.Resources.botones._17
        Me.BTN_ACCESO_17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_ACCESO_17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTN_ACCESO_17.FlatAppearance.BorderSize = 0
        Me.BTN_ACCESO_17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_ACCESO_17.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.BTN_ACCESO_17.Location = New System.Drawing.Point(672, 510)
        Me.BTN_ACCESO_17.Name = "BTN_ACCESO_17"
        Me.BTN_ACCESO_17.Size = New System.Drawing.Size(58, 58)
        Me.BTN_ACCESO_17.TabIndex = 759
        Me.BTN_ACCESO_17.TabStop = False
        Me.BTN_ACCESO_17.UseVisualStyleBackColor = False
        '
        'BTN_ACCESO_18
        '
        Me.BTN_ACCESO_18.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTN_ACCESO_18.BackColor = System.Drawing.Color.Transparent
        Me.BTN_ACCESO_18.BackgroundImage = My.Resources.botones._18
        Me.BTN_ACCESO_18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_ACCESO_18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTN_ACCESO_18.FlatAppearance.BorderSize = 0
        Me.BTN_ACCESO_18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_ACCESO_18.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.BTN_ACCESO_18.Location = New System.Drawing.Point(733, 510)
        Me.BTN_ACCESO_18.Name = "BTN_ACCESO_18"
        Me.BTN_ACCESO_18.Size = New System.Drawing.Size(58, 58)
        Me.BTN_ACCESO_18.TabIndex = 760
        Me.BTN_ACCESO_18.TabStop = False
        Me.BTN_ACCESO_18.UseVisualStyleBackColor = False
        '
        'BTN_ACCESO_19
        '
        Me.BTN_ACCESO_19.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTN_ACCESO_19.BackColor = System.Drawing.Color.Transparent
        Me.BTN_ACCESO_19.BackgroundImage = My.Resources.botones._19
        Me.BTN_ACCESO_19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_ACCESO_19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTN_ACCESO_19.FlatAppearance.BorderSize = 0
        Me.BTN_ACCESO_19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_ACCESO_19.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.BTN_ACCESO_19.Location = New System.Drawing.Point(794, 510)
        Me.BTN_ACCESO_19.Name = "BTN_ACCESO_19"
        Me.BTN_ACCESO_19.Size = New System.Drawing.Size(58, 58)
        Me.BTN_ACCESO_19.TabIndex = 761
        Me.BTN_ACCESO_19.TabStop = False
        Me.BTN_ACCESO_19.UseVisualStyleBackColor = False
        '
        'BTN_ACCESO_20
        '
        Me.BTN_ACCESO_20.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTN_ACCESO_20.BackColor = System.Drawing.Color.Transparent
        Me.BTN_ACCESO_20.BackgroundImage = My.Resources.botones._20
        Me.BTN_ACCESO_20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_ACCESO_20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTN_ACCESO_20.FlatAppearance.BorderSize = 0
        Me.BTN_ACCESO_20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_ACCESO_20.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.BTN_ACCESO_20.Location = New System.Drawing.Point(855, 510)
        Me.BTN_ACCESO_20.Name = "BTN_ACCESO_20"
        Me.BTN_ACCESO_20.Size = New System.Drawing.Size(58, 58)
        Me.BTN_ACCESO_20.TabIndex = 762
        Me.BTN_ACCESO_20.TabStop = False
        Me.BTN_ACCESO_20.UseVisualStyleBackColor = False
        '
        'BTN_ACCESO_1
        '
        Me.BTN_ACCESO_1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTN_ACCESO_1.BackColor = System.Drawing.Color.Transparent
        Me.BTN_ACCESO_1.BackgroundImage = My.Resources.botones._1
        Me.BTN_ACCESO_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_ACCESO_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTN_ACCESO_1.FlatAppearance.BorderSize = 0
        Me.BTN_ACCESO_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_ACCESO_1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.BTN_ACCESO_1.Location = New System.Drawing.Point(307, 449)
        Me.BTN_ACCESO_1.Name = "BTN_ACCESO_1"
        Me.BTN_ACCESO_1.Size = New System.Drawing.Size(58, 58)
        Me.BTN_ACCESO_1.TabIndex = 743
        Me.BTN_ACCESO_1.TabStop = False
        Me.BTN_ACCESO_1.UseVisualStyleBackColor = False
        '
        'BTN_ACCESO_2
        '
        Me.BTN_ACCESO_2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTN_ACCESO_2.BackColor = System.Drawing.Color.Transparent
        Me.BTN_ACCESO_2.BackgroundImage = My.Resources.botones._2
        Me.BTN_ACCESO_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_ACCESO_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTN_ACCESO_2.FlatAppearance.BorderSize = 0
        Me.BTN_ACCESO_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_ACCESO_2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.BTN_ACCESO_2.Location = New System.Drawing.Point(368, 449)
        Me.BTN_ACCESO_2.Name = "BTN_ACCESO_2"
        Me.BTN_ACCESO_2.Size = New System.Drawing.Size(58, 58)
        Me.BTN_ACCESO_2.TabIndex = 744
        Me.BTN_ACCESO_2.TabStop = False
        Me.BTN_ACCESO_2.UseVisualStyleBackColor = False
        '
        'BTN_ACCESO_3
        '
        Me.BTN_ACCESO_3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTN_ACCESO_3.BackColor = System.Drawing.Color.Transparent
        Me.BTN_ACCESO_3.BackgroundImage = My.Resources.botones._3
        Me.BTN_ACCESO_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_ACCESO_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTN_ACCESO_3.FlatAppearance.BorderSize = 0
        Me.BTN_ACCESO_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_ACCESO_3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.BTN_ACCESO_3.Location = New System.Drawing.Point(429, 449)
        Me.BTN_ACCESO_3.Name = "BTN_ACCESO_3"
        Me.BTN_ACCESO_3.Size = New System.Drawing.Size(58, 58)
        Me.BTN_ACCESO_3.TabIndex = 745
        Me.BTN_ACCESO_3.TabStop = False
        Me.BTN_ACCESO_3.UseVisualStyleBackColor = False
        '
        'BTN_ACCESO_11
        '
        Me.BTN_ACCESO_11.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTN_ACCESO_11.BackColor = System.Drawing.Color.Transparent
        Me.BTN_ACCESO_11.BackgroundImage = My.Resources.botones._11
        Me.BTN_ACCESO_11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_ACCESO_11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTN_ACCESO_11.FlatAppearance.BorderSize = 0
        Me.BTN_ACCESO_11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_ACCESO_11.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.BTN_ACCESO_11.Location = New System.Drawing.Point(307, 510)
        Me.BTN_ACCESO_11.Name = "BTN_ACCESO_11"
        Me.BTN_ACCESO_11.Size = New System.Drawing.Size(58, 58)
        Me.BTN_ACCESO_11.TabIndex = 753
        Me.BTN_ACCESO_11.TabStop = False
        Me.BTN_ACCESO_11.UseVisualStyleBackColor = False
        '
        'BTN_ACCESO_12
        '
        Me.BTN_ACCESO_12.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTN_ACCESO_12.BackColor = System.Drawing.Color.Transparent
        Me.BTN_ACCESO_12.BackgroundImage = My.Resources.botones._12
        Me.BTN_ACCESO_12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_ACCESO_12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTN_ACCESO_12.FlatAppearance.BorderSize = 0
        Me.BTN_ACCESO_12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_ACCESO_12.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.BTN_ACCESO_12.Location = New System.Drawing.Point(368, 510)
        Me.BTN_ACCESO_12.Name = "BTN_ACCESO_12"
        Me.BTN_ACCESO_12.Size = New System.Drawing.Size(58, 58)
        Me.BTN_ACCESO_12.TabIndex = 754
        Me.BTN_ACCESO_12.TabStop = False
        Me.BTN_ACCESO_12.UseVisualStyleBackColor = False
        '
        'BTN_ACCESO_13
        '
        Me.BTN_ACCESO_13.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTN_ACCESO_13.BackColor = System.Drawing.Color.Transparent
        Me.BTN_ACCESO_13.BackgroundImage = My.Resources.botones._13
        Me.BTN_ACCESO_13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_ACCESO_13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTN_ACCESO_13.FlatAppearance.BorderSize = 0
        Me.BTN_ACCESO_13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_ACCESO_13.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.BTN_ACCESO_13.Location = New System.Drawing.Point(429, 510)
        Me.BTN_ACCESO_13.Name = "BTN_ACCESO_13"
        Me.BTN_ACCESO_13.Size = New System.Drawing.Size(58, 58)
        Me.BTN_ACCESO_13.TabIndex = 755
        Me.BTN_ACCESO_13.TabStop = False
        Me.BTN_ACCESO_13.UseVisualStyleBackColor = False
        '
        'BTN_ACCESO_4
        '
        Me.BTN_ACCESO_4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTN_ACCESO_4.BackColor = System.Drawing.Color.Transparent
        Me.BTN_ACCESO_4.BackgroundImage = My.Resources.botones._4
        Me.BTN_ACCESO_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_ACCESO_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTN_ACCESO_4.FlatAppearance.BorderSize = 0
        Me.BTN_ACCESO_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_ACCESO_4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.BTN_ACCESO_4.Location = New System.Drawing.Point(490, 449)
        Me.BTN_ACCESO_4.Name = "BTN_ACCESO_4"
        Me.BTN_ACCESO_4.Size = New System.Drawing.Size(58, 58)
        Me.BTN_ACCESO_4.TabIndex = 746
        Me.BTN_ACCESO_4.TabStop = False
        Me.BTN_ACCESO_4.UseVisualStyleBackColor = False
        '
        'BTN_ACCESO_14
        '
        Me.BTN_ACCESO_14.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BTN_ACCESO_14.BackColor = System.Drawing.Color.Transparent
        Me.BTN_ACCESO_14.BackgroundImage = My.Resources.botones._14
        Me.BTN_ACCESO_14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_ACCESO_14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTN_ACCESO_14.FlatAppearance.BorderSize = 0
        Me.BTN_ACCESO_14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_ACCESO_14.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.BTN_ACCESO_14.Location = New System.Drawing.Point(490, 510)
        Me.BTN_ACCESO_14.Name = "BTN_ACCESO_14"
        Me.BTN_ACCESO_14.Size = New System.Drawing.Size(58, 58)
        Me.BTN_ACCESO_14.TabIndex = 756
        Me.BTN_ACCESO_14.TabStop = False
        Me.BTN_ACCESO_14.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.Iconos.button2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(308, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(202, 27)
        Me.Button1.TabIndex = 728
        Me.Button1.TabStop = False
        Me.Button1.Text = "Cerrar Ticket / Pestaña"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TP_PRINCIPAL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PNL_PUNTOS)
        Me.Controls.Add(Me.TXT_BUSCAR)
        Me.Controls.Add(Me.GRID_LINEAS)
        Me.Controls.Add(Me.CMD_PRESUPUESTO)
        Me.Controls.Add(Me.PNL_DTO)
        Me.Controls.Add(Me.CMD_FACTURAR)
        Me.Controls.Add(Me.CMD_LIMPIAR)
        Me.Controls.Add(Me.BTN_ACCESO_5)
        Me.Controls.Add(Me.BTN_ACCESO_6)
        Me.Controls.Add(Me.BTN_ACCESO_7)
        Me.Controls.Add(Me.CMB_CLIENTE_NUEVO)
        Me.Controls.Add(Me.BTN_ACCESO_8)
        Me.Controls.Add(Me.CMD_CLIENTE)
        Me.Controls.Add(Me.BTN_ACCESO_9)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.BTN_ACCESO_10)
        Me.Controls.Add(Me.CMB_CLIENTE)
        Me.Controls.Add(Me.BTN_ACCESO_15)
        Me.Controls.Add(Me.LW_FAMILIAS)
        Me.Controls.Add(Me.BTN_ACCESO_16)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.BTN_ACCESO_17)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BTN_ACCESO_18)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.BTN_ACCESO_19)
        Me.Controls.Add(Me.TXT_DTO)
        Me.Controls.Add(Me.BTN_ACCESO_20)
        Me.Controls.Add(Me.TXT_SUMA)
        Me.Controls.Add(Me.BTN_ACCESO_1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.BTN_ACCESO_2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.BTN_ACCESO_3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.BTN_ACCESO_11)
        Me.Controls.Add(Me.TXT_TOTAL)
        Me.Controls.Add(Me.BTN_ACCESO_12)
        Me.Controls.Add(Me.TXT_IVA)
        Me.Controls.Add(Me.BTN_ACCESO_13)
        Me.Controls.Add(Me.TXT_BASE_IMP)
        Me.Controls.Add(Me.BTN_ACCESO_4)
        Me.Controls.Add(Me.BTN_ACCESO_14)
        Me.Controls.Add(Me.Button1)
        Me.Name = "TP_PRINCIPAL"
        Me.Size = New System.Drawing.Size(925, 579)
        CType(Me.GRID_LINEAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_DTO.ResumeLayout(False)
        Me.PNL_DTO.PerformLayout()
        Me.PNL_PUNTOS.ResumeLayout(False)
        Me.PNL_PUNTOS.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
