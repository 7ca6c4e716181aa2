<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_VENCIMIENTOS_DETALLE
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_VENCIMIENTOS_DETALLE))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TXT_NUMERO = New System.Windows.Forms.TextBox()
        Me.CMB_PROVEEDOR = New ComboBoxMono()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.GRID_LINEAS = New DataGridViewMono()
        Me.Id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iva = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Recargo = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Dto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TXT_TOTAL = New System.Windows.Forms.TextBox()
        Me.TXT_IVA = New System.Windows.Forms.TextBox()
        Me.TXT_BASE_IMP = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CMD_PROVEEDOR = New System.Windows.Forms.Button()
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_ELIMINAR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_IMPRIMIR = New System.Windows.Forms.ToolStripButton()
        Me.DTP_HORA = New System.Windows.Forms.DateTimePicker()
        Me.DTP_FECHA = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CHK_PAGADO = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TXT_TOTAL_VTO = New System.Windows.Forms.TextBox()
        Me.GRID_VTO = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Eliminar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sesion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Pagado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CMD_DUPLICAR = New System.Windows.Forms.Button()
        Me.CMD_AÑADIR = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TXT_OBSERVACIONES = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TXT_ASIENTO = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CMB_TIPO = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TXT_DTO = New System.Windows.Forms.TextBox()
        Me.TXT_RECARGO = New System.Windows.Forms.TextBox()
        CType(Me.GRID_LINEAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TST_BOTONERA.SuspendLayout()
        CType(Me.GRID_VTO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TXT_NUMERO
        '
        Me.TXT_NUMERO.AcceptsTab = True
        Me.TXT_NUMERO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_NUMERO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_NUMERO.Location = New System.Drawing.Point(13, 119)
        Me.TXT_NUMERO.MaxLength = 16
        Me.TXT_NUMERO.Name = "TXT_NUMERO"
        Me.TXT_NUMERO.Size = New System.Drawing.Size(174, 27)
        Me.TXT_NUMERO.TabIndex = 0
        '
        'CMB_PROVEEDOR
        '
        Me.CMB_PROVEEDOR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_PROVEEDOR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_PROVEEDOR.FormattingEnabled = True
        Me.CMB_PROVEEDOR.Location = New System.Drawing.Point(13, 196)
        Me.CMB_PROVEEDOR.Name = "CMB_PROVEEDOR"
        Me.CMB_PROVEEDOR.Size = New System.Drawing.Size(470, 27)
        Me.CMB_PROVEEDOR.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(12, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 19)
        Me.Label1.TabIndex = 398
        Me.Label1.Text = "Factura proveedor"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(15, 151)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(404, 38)
        Me.Label3.TabIndex = 400
        Me.Label3.Text = "Seleccione el proveedor de la lista " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(si no existe creelo pulsando el b" & _
            "otón proveedor nuevo)"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(13, 52)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(945, 39)
        Me.TextBox2.TabIndex = 546
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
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
        Me.GRID_LINEAS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Id, Me.cantidad, Me.Nombre, Me.Precio, Me.Iva, Me.Recargo, Me.Dto})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_LINEAS.DefaultCellStyle = DataGridViewCellStyle2
        Me.GRID_LINEAS.Location = New System.Drawing.Point(13, 229)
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
        Me.GRID_LINEAS.Size = New System.Drawing.Size(621, 234)
        Me.GRID_LINEAS.TabIndex = 6
        Me.GRID_LINEAS.TabStop = False
        '
        'Id
        '
        Me.Id.HeaderText = "Id"
        Me.Id.Name = "Id"
        Me.Id.Visible = False
        '
        'cantidad
        '
        Me.cantidad.FillWeight = 50.0!
        Me.cantidad.HeaderText = "Cant"
        Me.cantidad.Name = "cantidad"
        Me.cantidad.Width = 50
        '
        'Nombre
        '
        Me.Nombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Nombre.HeaderText = "Descripcion"
        Me.Nombre.Name = "Nombre"
        '
        'Precio
        '
        Me.Precio.HeaderText = "Precio"
        Me.Precio.Name = "Precio"
        Me.Precio.Width = 80
        '
        'Iva
        '
        Me.Iva.FillWeight = 80.0!
        Me.Iva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Iva.HeaderText = "Iva"
        Me.Iva.Name = "Iva"
        Me.Iva.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Iva.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Iva.Width = 80
        '
        'Recargo
        '
        Me.Recargo.FillWeight = 90.0!
        Me.Recargo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Recargo.HeaderText = "Recargo"
        Me.Recargo.Name = "Recargo"
        Me.Recargo.Width = 90
        '
        'Dto
        '
        Me.Dto.HeaderText = "Dto"
        Me.Dto.Name = "Dto"
        Me.Dto.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dto.Width = 80
        '
        'TXT_TOTAL
        '
        Me.TXT_TOTAL.BackColor = System.Drawing.Color.Ivory
        Me.TXT_TOTAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TOTAL.Enabled = False
        Me.TXT_TOTAL.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_TOTAL.Location = New System.Drawing.Point(467, 621)
        Me.TXT_TOTAL.Name = "TXT_TOTAL"
        Me.TXT_TOTAL.ReadOnly = True
        Me.TXT_TOTAL.Size = New System.Drawing.Size(126, 27)
        Me.TXT_TOTAL.TabIndex = 9
        Me.TXT_TOTAL.TabStop = False
        '
        'TXT_IVA
        '
        Me.TXT_IVA.BackColor = System.Drawing.Color.Ivory
        Me.TXT_IVA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_IVA.Enabled = False
        Me.TXT_IVA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_IVA.Location = New System.Drawing.Point(145, 621)
        Me.TXT_IVA.Name = "TXT_IVA"
        Me.TXT_IVA.ReadOnly = True
        Me.TXT_IVA.Size = New System.Drawing.Size(102, 27)
        Me.TXT_IVA.TabIndex = 8
        Me.TXT_IVA.TabStop = False
        '
        'TXT_BASE_IMP
        '
        Me.TXT_BASE_IMP.BackColor = System.Drawing.Color.Ivory
        Me.TXT_BASE_IMP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_BASE_IMP.Enabled = False
        Me.TXT_BASE_IMP.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_BASE_IMP.Location = New System.Drawing.Point(16, 621)
        Me.TXT_BASE_IMP.Name = "TXT_BASE_IMP"
        Me.TXT_BASE_IMP.ReadOnly = True
        Me.TXT_BASE_IMP.Size = New System.Drawing.Size(123, 27)
        Me.TXT_BASE_IMP.TabIndex = 7
        Me.TXT_BASE_IMP.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(12, 598)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(116, 19)
        Me.Label8.TabIndex = 584
        Me.Label8.Text = "Base imponible"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(143, 599)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 19)
        Me.Label9.TabIndex = 585
        Me.Label9.Text = "Iva"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(464, 599)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 19)
        Me.Label10.TabIndex = 586
        Me.Label10.Text = "Total"
        '
        'CMD_PROVEEDOR
        '
        Me.CMD_PROVEEDOR.BackgroundImage = Global.ZALVORIO.My.Resources.Iconos.button2
        Me.CMD_PROVEEDOR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_PROVEEDOR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_PROVEEDOR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_PROVEEDOR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_PROVEEDOR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_PROVEEDOR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_PROVEEDOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_PROVEEDOR.Location = New System.Drawing.Point(489, 185)
        Me.CMD_PROVEEDOR.Name = "CMD_PROVEEDOR"
        Me.CMD_PROVEEDOR.Size = New System.Drawing.Size(145, 38)
        Me.CMD_PROVEEDOR.TabIndex = 5
        Me.CMD_PROVEEDOR.TabStop = False
        Me.CMD_PROVEEDOR.Text = "Proveedor nuevo"
        Me.CMD_PROVEEDOR.UseVisualStyleBackColor = True
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = Global.ZALVORIO.My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel4, Me.CMD_SALIR, Me.CMD_GUARDAR, Me.CMD_ELIMINAR, Me.CMD_IMPRIMIR})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(984, 43)
        Me.TST_BOTONERA.TabIndex = 14
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'CMD_SALIR
        '
        Me.CMD_SALIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_SALIR.Image = Global.ZALVORIO.My.Resources.Iconos._37_Salir
        Me.CMD_SALIR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_SALIR.Name = "CMD_SALIR"
        Me.CMD_SALIR.Size = New System.Drawing.Size(80, 40)
        Me.CMD_SALIR.Text = "Salir"
        '
        'CMD_GUARDAR
        '
        Me.CMD_GUARDAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_GUARDAR.Image = Global.ZALVORIO.My.Resources.Iconos._13_Guardar
        Me.CMD_GUARDAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_GUARDAR.Name = "CMD_GUARDAR"
        Me.CMD_GUARDAR.Size = New System.Drawing.Size(106, 40)
        Me.CMD_GUARDAR.Text = "Guardar"
        '
        'CMD_ELIMINAR
        '
        Me.CMD_ELIMINAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_ELIMINAR.Image = Global.ZALVORIO.My.Resources.Iconos._12_Eliminar
        Me.CMD_ELIMINAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_ELIMINAR.Name = "CMD_ELIMINAR"
        Me.CMD_ELIMINAR.Size = New System.Drawing.Size(107, 40)
        Me.CMD_ELIMINAR.Text = "Eliminar"
        '
        'CMD_IMPRIMIR
        '
        Me.CMD_IMPRIMIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_IMPRIMIR.Image = Global.ZALVORIO.My.Resources.Iconos._15_Imprimir
        Me.CMD_IMPRIMIR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_IMPRIMIR.Name = "CMD_IMPRIMIR"
        Me.CMD_IMPRIMIR.Size = New System.Drawing.Size(112, 40)
        Me.CMD_IMPRIMIR.Text = "Imprimir"
        '
        'DTP_HORA
        '
        Me.DTP_HORA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.DTP_HORA.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_HORA.Location = New System.Drawing.Point(318, 119)
        Me.DTP_HORA.Name = "DTP_HORA"
        Me.DTP_HORA.ShowUpDown = True
        Me.DTP_HORA.Size = New System.Drawing.Size(98, 27)
        Me.DTP_HORA.TabIndex = 2
        '
        'DTP_FECHA
        '
        Me.DTP_FECHA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.DTP_FECHA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_FECHA.Location = New System.Drawing.Point(193, 119)
        Me.DTP_FECHA.Name = "DTP_FECHA"
        Me.DTP_FECHA.Size = New System.Drawing.Size(119, 27)
        Me.DTP_FECHA.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(320, 99)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(43, 19)
        Me.Label11.TabIndex = 593
        Me.Label11.Text = "Hora"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(190, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 19)
        Me.Label2.TabIndex = 592
        Me.Label2.Text = "Fecha"
        '
        'CHK_PAGADO
        '
        Me.CHK_PAGADO.AutoSize = True
        Me.CHK_PAGADO.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CHK_PAGADO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_PAGADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_PAGADO.Location = New System.Drawing.Point(895, 82)
        Me.CHK_PAGADO.Name = "CHK_PAGADO"
        Me.CHK_PAGADO.Size = New System.Drawing.Size(80, 23)
        Me.CHK_PAGADO.TabIndex = 595
        Me.CHK_PAGADO.Text = "Pagado"
        Me.CHK_PAGADO.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(842, 597)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 19)
        Me.Label7.TabIndex = 794
        Me.Label7.Text = "Cuotas"
        '
        'TXT_TOTAL_VTO
        '
        Me.TXT_TOTAL_VTO.BackColor = System.Drawing.Color.Ivory
        Me.TXT_TOTAL_VTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TOTAL_VTO.Enabled = False
        Me.TXT_TOTAL_VTO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_TOTAL_VTO.Location = New System.Drawing.Point(846, 619)
        Me.TXT_TOTAL_VTO.Name = "TXT_TOTAL_VTO"
        Me.TXT_TOTAL_VTO.ReadOnly = True
        Me.TXT_TOTAL_VTO.Size = New System.Drawing.Size(129, 27)
        Me.TXT_TOTAL_VTO.TabIndex = 793
        Me.TXT_TOTAL_VTO.TabStop = False
        '
        'GRID_VTO
        '
        Me.GRID_VTO.AllowUserToAddRows = False
        Me.GRID_VTO.AllowUserToDeleteRows = False
        Me.GRID_VTO.AllowUserToResizeColumns = False
        Me.GRID_VTO.AllowUserToResizeRows = False
        Me.GRID_VTO.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_VTO.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.GRID_VTO.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_VTO.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.Eliminar, Me.Fecha, Me.Sesion, Me.Pagado})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_VTO.DefaultCellStyle = DataGridViewCellStyle5
        Me.GRID_VTO.Location = New System.Drawing.Point(645, 151)
        Me.GRID_VTO.Name = "GRID_VTO"
        Me.GRID_VTO.ReadOnly = True
        Me.GRID_VTO.RowHeadersVisible = False
        Me.GRID_VTO.Size = New System.Drawing.Size(330, 443)
        Me.GRID_VTO.TabIndex = 795
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "id"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'Eliminar
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Eliminar.DefaultCellStyle = DataGridViewCellStyle6
        Me.Eliminar.HeaderText = "Eliminar"
        Me.Eliminar.Name = "Eliminar"
        Me.Eliminar.ReadOnly = True
        Me.Eliminar.Text = "Eliminar"
        Me.Eliminar.Width = 80
        '
        'Fecha
        '
        Me.Fecha.FillWeight = 80.0!
        Me.Fecha.HeaderText = "Fecha"
        Me.Fecha.Name = "Fecha"
        Me.Fecha.ReadOnly = True
        Me.Fecha.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Fecha.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Sesion
        '
        Me.Sesion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Sesion.HeaderText = "Importe"
        Me.Sesion.Name = "Sesion"
        Me.Sesion.ReadOnly = True
        Me.Sesion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Sesion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Pagado
        '
        Me.Pagado.FillWeight = 50.0!
        Me.Pagado.HeaderText = "Pgdo"
        Me.Pagado.Name = "Pagado"
        Me.Pagado.ReadOnly = True
        Me.Pagado.Width = 50
        '
        'CMD_DUPLICAR
        '
        Me.CMD_DUPLICAR.BackgroundImage = Global.ZALVORIO.My.Resources.Iconos.button2
        Me.CMD_DUPLICAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_DUPLICAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_DUPLICAR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_DUPLICAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_DUPLICAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DUPLICAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_DUPLICAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_DUPLICAR.Location = New System.Drawing.Point(645, 610)
        Me.CMD_DUPLICAR.Name = "CMD_DUPLICAR"
        Me.CMD_DUPLICAR.Size = New System.Drawing.Size(195, 36)
        Me.CMD_DUPLICAR.TabIndex = 797
        Me.CMD_DUPLICAR.TabStop = False
        Me.CMD_DUPLICAR.Text = "Duplicar Vencimiento"
        Me.CMD_DUPLICAR.UseVisualStyleBackColor = True
        '
        'CMD_AÑADIR
        '
        Me.CMD_AÑADIR.BackColor = System.Drawing.Color.Transparent
        Me.CMD_AÑADIR.BackgroundImage = Global.ZALVORIO.My.Resources.Iconos.button2
        Me.CMD_AÑADIR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_AÑADIR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_AÑADIR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_AÑADIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_AÑADIR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_AÑADIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_AÑADIR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMD_AÑADIR.Location = New System.Drawing.Point(858, 111)
        Me.CMD_AÑADIR.Name = "CMD_AÑADIR"
        Me.CMD_AÑADIR.Size = New System.Drawing.Size(117, 34)
        Me.CMD_AÑADIR.TabIndex = 805
        Me.CMD_AÑADIR.TabStop = False
        Me.CMD_AÑADIR.Text = "Añadir Cuota"
        Me.CMD_AÑADIR.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(12, 467)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(180, 19)
        Me.Label6.TabIndex = 808
        Me.Label6.Text = "Anotaciones Adicionales"
        '
        'TXT_OBSERVACIONES
        '
        Me.TXT_OBSERVACIONES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_OBSERVACIONES.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_OBSERVACIONES.Location = New System.Drawing.Point(13, 489)
        Me.TXT_OBSERVACIONES.MaxLength = 500
        Me.TXT_OBSERVACIONES.Multiline = True
        Me.TXT_OBSERVACIONES.Name = "TXT_OBSERVACIONES"
        Me.TXT_OBSERVACIONES.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXT_OBSERVACIONES.Size = New System.Drawing.Size(621, 107)
        Me.TXT_OBSERVACIONES.TabIndex = 807
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(719, 98)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(129, 19)
        Me.Label12.TabIndex = 820
        Me.Label12.Text = "Asiento Contable"
        '
        'TXT_ASIENTO
        '
        Me.TXT_ASIENTO.AcceptsTab = True
        Me.TXT_ASIENTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ASIENTO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_ASIENTO.Location = New System.Drawing.Point(723, 118)
        Me.TXT_ASIENTO.MaxLength = 8
        Me.TXT_ASIENTO.Name = "TXT_ASIENTO"
        Me.TXT_ASIENTO.Size = New System.Drawing.Size(129, 27)
        Me.TXT_ASIENTO.TabIndex = 819
        Me.TXT_ASIENTO.Tag = "E"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(418, 98)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(106, 19)
        Me.Label13.TabIndex = 818
        Me.Label13.Text = "Tipo de gasto"
        '
        'CMB_TIPO
        '
        Me.CMB_TIPO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_TIPO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_TIPO.FormattingEnabled = True
        Me.CMB_TIPO.Items.AddRange(New Object() {"", "IMPUESTOS", "GASTOS EXPLOTACION", "INVERSION", "NOMINAS", "SEGURIDAD SOCIAL"})
        Me.CMB_TIPO.Location = New System.Drawing.Point(422, 119)
        Me.CMB_TIPO.Name = "CMB_TIPO"
        Me.CMB_TIPO.Size = New System.Drawing.Size(295, 27)
        Me.CMB_TIPO.TabIndex = 817
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(358, 599)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 19)
        Me.Label4.TabIndex = 824
        Me.Label4.Text = "Descuento"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(251, 600)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 19)
        Me.Label5.TabIndex = 823
        Me.Label5.Text = "Recargo"
        '
        'TXT_DTO
        '
        Me.TXT_DTO.BackColor = System.Drawing.Color.Ivory
        Me.TXT_DTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DTO.Enabled = False
        Me.TXT_DTO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_DTO.Location = New System.Drawing.Point(361, 621)
        Me.TXT_DTO.Name = "TXT_DTO"
        Me.TXT_DTO.ReadOnly = True
        Me.TXT_DTO.Size = New System.Drawing.Size(100, 27)
        Me.TXT_DTO.TabIndex = 822
        Me.TXT_DTO.TabStop = False
        '
        'TXT_RECARGO
        '
        Me.TXT_RECARGO.BackColor = System.Drawing.Color.Ivory
        Me.TXT_RECARGO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_RECARGO.Enabled = False
        Me.TXT_RECARGO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_RECARGO.Location = New System.Drawing.Point(253, 621)
        Me.TXT_RECARGO.Name = "TXT_RECARGO"
        Me.TXT_RECARGO.ReadOnly = True
        Me.TXT_RECARGO.Size = New System.Drawing.Size(102, 27)
        Me.TXT_RECARGO.TabIndex = 821
        Me.TXT_RECARGO.TabStop = False
        '
        'FRM_VENCIMIENTOS_DETALLE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(984, 656)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TXT_DTO)
        Me.Controls.Add(Me.TXT_RECARGO)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TXT_ASIENTO)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.CMB_TIPO)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TXT_OBSERVACIONES)
        Me.Controls.Add(Me.CMD_AÑADIR)
        Me.Controls.Add(Me.CMD_DUPLICAR)
        Me.Controls.Add(Me.GRID_VTO)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TXT_TOTAL_VTO)
        Me.Controls.Add(Me.CHK_PAGADO)
        Me.Controls.Add(Me.DTP_HORA)
        Me.Controls.Add(Me.DTP_FECHA)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TXT_TOTAL)
        Me.Controls.Add(Me.TXT_IVA)
        Me.Controls.Add(Me.TXT_BASE_IMP)
        Me.Controls.Add(Me.GRID_LINEAS)
        Me.Controls.Add(Me.CMD_PROVEEDOR)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TXT_NUMERO)
        Me.Controls.Add(Me.CMB_PROVEEDOR)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_VENCIMIENTOS_DETALLE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Añadir o modificar Vencimiento"
        CType(Me.GRID_LINEAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        CType(Me.GRID_VTO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_ELIMINAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents TXT_NUMERO As System.Windows.Forms.TextBox
    Friend WithEvents CMB_PROVEEDOR As ComboBoxMono
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CMD_PROVEEDOR As System.Windows.Forms.Button
    Friend WithEvents TXT_TOTAL As System.Windows.Forms.TextBox
    Friend WithEvents TXT_IVA As System.Windows.Forms.TextBox
    Friend WithEvents TXT_BASE_IMP As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GRID_LINEAS As DataGridViewMono
    Friend WithEvents DTP_HORA As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_FECHA As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CMD_IMPRIMIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CHK_PAGADO As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TXT_TOTAL_VTO As System.Windows.Forms.TextBox
    Friend WithEvents GRID_VTO As System.Windows.Forms.DataGridView
    Friend WithEvents CMD_DUPLICAR As System.Windows.Forms.Button
    Friend WithEvents CMD_AÑADIR As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TXT_OBSERVACIONES As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Eliminar As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Fecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sesion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pagado As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TXT_ASIENTO As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CMB_TIPO As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TXT_DTO As System.Windows.Forms.TextBox
    Friend WithEvents TXT_RECARGO As System.Windows.Forms.TextBox
    Friend WithEvents Id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Precio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iva As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Recargo As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Dto As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
