<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class FRM_PEDIDOS_DETALLE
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.DTP_FECHA = New System.Windows.Forms.DateTimePicker()
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_ELIMINAR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.CMD_IMPRIMIR = New System.Windows.Forms.ToolStripSplitButton()
        Me.ImprimirPedidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirEtiquetasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMD_PROVEEDOR = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CMB_PROVEEDOR = New ComboBoxMono()
        Me.GRID_LINEAS = New DataGridViewMono()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Id_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Entregado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iva = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Recargo = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DTO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DTP_FECHA_ENTREGA = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CHK_ENTREGADO = New System.Windows.Forms.CheckBox()
        Me.CMD_VENCIMIENTO = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TXT_TOTAL = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TXT_NUMERO = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TXT_PEDIDO = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TXT_ENTREGADO = New System.Windows.Forms.TextBox()
        Me.CMD_REFERENCIA = New System.Windows.Forms.Button()
        Me.LBL_VTO = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TXT_ALBARAN = New System.Windows.Forms.TextBox()
        Me.CHK_DEVUELTO = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TXT_SUMA_REC = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TXT_SUMA_DTO = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TXT_SUMA_IVA = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TXT_SUMA_BI = New System.Windows.Forms.TextBox()
        Me.TST_BOTONERA.SuspendLayout()
        CType(Me.GRID_LINEAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(211, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 19)
        Me.Label2.TabIndex = 399
        Me.Label2.Text = "Fecha Pedido"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(9, 53)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(889, 38)
        Me.TextBox2.TabIndex = 546
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "Introduzca los datos del pedido, Presione sobre guardar para guardar los cambios," & _
            " eliminar para eliminar el pedido y salir para salir de la pantalla."
        '
        'DTP_FECHA
        '
        Me.DTP_FECHA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.DTP_FECHA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_FECHA.Location = New System.Drawing.Point(317, 98)
        Me.DTP_FECHA.Name = "DTP_FECHA"
        Me.DTP_FECHA.Size = New System.Drawing.Size(124, 27)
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
        Me.TST_BOTONERA.Size = New System.Drawing.Size(910, 43)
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
        Me.CMD_IMPRIMIR.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirPedidoToolStripMenuItem, Me.ImprimirEtiquetasToolStripMenuItem})
        Me.CMD_IMPRIMIR.Image = My.Resources.Iconos._15_Imprimir
        Me.CMD_IMPRIMIR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_IMPRIMIR.Name = "CMD_IMPRIMIR"
        Me.CMD_IMPRIMIR.Size = New System.Drawing.Size(124, 40)
        Me.CMD_IMPRIMIR.Text = "Imprimir"
        '
        'ImprimirPedidoToolStripMenuItem
        '
        Me.ImprimirPedidoToolStripMenuItem.Name = "ImprimirPedidoToolStripMenuItem"
        Me.ImprimirPedidoToolStripMenuItem.Size = New System.Drawing.Size(210, 24)
        Me.ImprimirPedidoToolStripMenuItem.Text = "Imprimir Pedido"
        '
        'ImprimirEtiquetasToolStripMenuItem
        '
        Me.ImprimirEtiquetasToolStripMenuItem.Name = "ImprimirEtiquetasToolStripMenuItem"
        Me.ImprimirEtiquetasToolStripMenuItem.Size = New System.Drawing.Size(210, 24)
        Me.ImprimirEtiquetasToolStripMenuItem.Text = "Imprimir Etiquetas"
        '
        'CMD_PROVEEDOR
        '
        Me.CMD_PROVEEDOR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_PROVEEDOR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_PROVEEDOR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_PROVEEDOR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_PROVEEDOR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_PROVEEDOR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_PROVEEDOR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_PROVEEDOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_PROVEEDOR.Location = New System.Drawing.Point(751, 191)
        Me.CMD_PROVEEDOR.Name = "CMD_PROVEEDOR"
        Me.CMD_PROVEEDOR.Size = New System.Drawing.Size(152, 37)
        Me.CMD_PROVEEDOR.TabIndex = 2
        Me.CMD_PROVEEDOR.TabStop = False
        Me.CMD_PROVEEDOR.Text = "Crear proveedor"
        Me.CMD_PROVEEDOR.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(6, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(522, 38)
        Me.Label3.TabIndex = 549
        Me.Label3.Text = "Seleccione el proveedor de la lista (si no existe creelo pulsando el botón " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "crear proveedor nuevo)"
        '
        'CMB_PROVEEDOR
        '
        Me.CMB_PROVEEDOR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_PROVEEDOR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_PROVEEDOR.FormattingEnabled = True
        Me.CMB_PROVEEDOR.Location = New System.Drawing.Point(6, 201)
        Me.CMB_PROVEEDOR.Name = "CMB_PROVEEDOR"
        Me.CMB_PROVEEDOR.Size = New System.Drawing.Size(567, 27)
        Me.CMB_PROVEEDOR.TabIndex = 1
        '
        'GRID_LINEAS
        '
        Me.GRID_LINEAS.AllowUserToResizeColumns = False
        Me.GRID_LINEAS.AllowUserToResizeRows = False
        Me.GRID_LINEAS.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_LINEAS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GRID_LINEAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_LINEAS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.Id_referencia, Me.Referencia, Me.Nombre, Me.Cantidad, Me.Entregado, Me.bi, Me.iva, Me.Recargo, Me.DTO})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_LINEAS.DefaultCellStyle = DataGridViewCellStyle2
        Me.GRID_LINEAS.Location = New System.Drawing.Point(6, 234)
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
        Me.GRID_LINEAS.Size = New System.Drawing.Size(897, 316)
        Me.GRID_LINEAS.TabIndex = 3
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
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Referencia.DefaultCellStyle = DataGridViewCellStyle4
        Me.Referencia.HeaderText = "Referencia"
        Me.Referencia.Name = "Referencia"
        Me.Referencia.Width = 160
        '
        'Nombre
        '
        Me.Nombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Nombre.HeaderText = "Descripcion"
        Me.Nombre.MaxInputLength = 100
        Me.Nombre.Name = "Nombre"
        '
        'Cantidad
        '
        DataGridViewCellStyle5.Format = "N0"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.Cantidad.DefaultCellStyle = DataGridViewCellStyle5
        Me.Cantidad.HeaderText = "Cant"
        Me.Cantidad.MaxInputLength = 3
        Me.Cantidad.Name = "Cantidad"
        Me.Cantidad.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Cantidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Cantidad.Width = 70
        '
        'Entregado
        '
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.Entregado.DefaultCellStyle = DataGridViewCellStyle6
        Me.Entregado.HeaderText = "Entr"
        Me.Entregado.MaxInputLength = 3
        Me.Entregado.Name = "Entregado"
        Me.Entregado.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Entregado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Entregado.Width = 80
        '
        'bi
        '
        Me.bi.FillWeight = 80.0!
        Me.bi.HeaderText = "B.Imp"
        Me.bi.Name = "bi"
        Me.bi.Width = 80
        '
        'iva
        '
        Me.iva.FillWeight = 80.0!
        Me.iva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.iva.HeaderText = "Iva"
        Me.iva.Name = "iva"
        Me.iva.Width = 80
        '
        'Recargo
        '
        Me.Recargo.FillWeight = 90.0!
        Me.Recargo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Recargo.HeaderText = "R. Eq."
        Me.Recargo.Name = "Recargo"
        Me.Recargo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Recargo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Recargo.Width = 90
        '
        'DTO
        '
        Me.DTO.FillWeight = 80.0!
        Me.DTO.HeaderText = "Dto"
        Me.DTO.Name = "DTO"
        Me.DTO.Width = 80
        '
        'DTP_FECHA_ENTREGA
        '
        Me.DTP_FECHA_ENTREGA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.DTP_FECHA_ENTREGA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_FECHA_ENTREGA.Location = New System.Drawing.Point(751, 113)
        Me.DTP_FECHA_ENTREGA.Name = "DTP_FECHA_ENTREGA"
        Me.DTP_FECHA_ENTREGA.Size = New System.Drawing.Size(152, 27)
        Me.DTP_FECHA_ENTREGA.TabIndex = 551
        Me.DTP_FECHA_ENTREGA.TabStop = False
        Me.DTP_FECHA_ENTREGA.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(747, 91)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 19)
        Me.Label1.TabIndex = 552
        Me.Label1.Text = "Fecha ult. entrega"
        '
        'CHK_ENTREGADO
        '
        Me.CHK_ENTREGADO.AutoSize = True
        Me.CHK_ENTREGADO.Enabled = False
        Me.CHK_ENTREGADO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_ENTREGADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_ENTREGADO.Location = New System.Drawing.Point(702, 158)
        Me.CHK_ENTREGADO.Name = "CHK_ENTREGADO"
        Me.CHK_ENTREGADO.Size = New System.Drawing.Size(100, 23)
        Me.CHK_ENTREGADO.TabIndex = 554
        Me.CHK_ENTREGADO.TabStop = False
        Me.CHK_ENTREGADO.Text = "Entregado"
        Me.CHK_ENTREGADO.UseVisualStyleBackColor = True
        '
        'CMD_VENCIMIENTO
        '
        Me.CMD_VENCIMIENTO.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_VENCIMIENTO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_VENCIMIENTO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_VENCIMIENTO.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_VENCIMIENTO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_VENCIMIENTO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_VENCIMIENTO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_VENCIMIENTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_VENCIMIENTO.Location = New System.Drawing.Point(579, 101)
        Me.CMD_VENCIMIENTO.Name = "CMD_VENCIMIENTO"
        Me.CMD_VENCIMIENTO.Size = New System.Drawing.Size(166, 39)
        Me.CMD_VENCIMIENTO.TabIndex = 555
        Me.CMD_VENCIMIENTO.TabStop = False
        Me.CMD_VENCIMIENTO.Text = "Crear Vencimiento"
        Me.CMD_VENCIMIENTO.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(774, 555)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 19)
        Me.Label10.TabIndex = 588
        Me.Label10.Text = "Total"
        '
        'TXT_TOTAL
        '
        Me.TXT_TOTAL.BackColor = System.Drawing.Color.Ivory
        Me.TXT_TOTAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TOTAL.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_TOTAL.Location = New System.Drawing.Point(777, 580)
        Me.TXT_TOTAL.Name = "TXT_TOTAL"
        Me.TXT_TOTAL.ReadOnly = True
        Me.TXT_TOTAL.Size = New System.Drawing.Size(126, 27)
        Me.TXT_TOTAL.TabIndex = 587
        Me.TXT_TOTAL.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(12, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 19)
        Me.Label4.TabIndex = 590
        Me.Label4.Text = "Número"
        '
        'TXT_NUMERO
        '
        Me.TXT_NUMERO.AcceptsTab = True
        Me.TXT_NUMERO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_NUMERO.Enabled = False
        Me.TXT_NUMERO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_NUMERO.Location = New System.Drawing.Point(82, 98)
        Me.TXT_NUMERO.MaxLength = 16
        Me.TXT_NUMERO.Name = "TXT_NUMERO"
        Me.TXT_NUMERO.Size = New System.Drawing.Size(119, 27)
        Me.TXT_NUMERO.TabIndex = 589
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(6, 556)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 19)
        Me.Label5.TabIndex = 592
        Me.Label5.Text = "Pedido"
        '
        'TXT_PEDIDO
        '
        Me.TXT_PEDIDO.BackColor = System.Drawing.Color.Ivory
        Me.TXT_PEDIDO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PEDIDO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_PEDIDO.Location = New System.Drawing.Point(9, 581)
        Me.TXT_PEDIDO.Name = "TXT_PEDIDO"
        Me.TXT_PEDIDO.ReadOnly = True
        Me.TXT_PEDIDO.Size = New System.Drawing.Size(73, 27)
        Me.TXT_PEDIDO.TabIndex = 591
        Me.TXT_PEDIDO.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(85, 556)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 19)
        Me.Label7.TabIndex = 594
        Me.Label7.Text = "Entregado"
        '
        'TXT_ENTREGADO
        '
        Me.TXT_ENTREGADO.BackColor = System.Drawing.Color.Ivory
        Me.TXT_ENTREGADO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ENTREGADO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_ENTREGADO.Location = New System.Drawing.Point(88, 581)
        Me.TXT_ENTREGADO.Name = "TXT_ENTREGADO"
        Me.TXT_ENTREGADO.ReadOnly = True
        Me.TXT_ENTREGADO.Size = New System.Drawing.Size(76, 27)
        Me.TXT_ENTREGADO.TabIndex = 593
        Me.TXT_ENTREGADO.TabStop = False
        '
        'CMD_REFERENCIA
        '
        Me.CMD_REFERENCIA.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_REFERENCIA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_REFERENCIA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_REFERENCIA.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_REFERENCIA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_REFERENCIA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_REFERENCIA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_REFERENCIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_REFERENCIA.Location = New System.Drawing.Point(579, 191)
        Me.CMD_REFERENCIA.Name = "CMD_REFERENCIA"
        Me.CMD_REFERENCIA.Size = New System.Drawing.Size(166, 37)
        Me.CMD_REFERENCIA.TabIndex = 597
        Me.CMD_REFERENCIA.TabStop = False
        Me.CMD_REFERENCIA.Text = "Crear referencia"
        Me.CMD_REFERENCIA.UseVisualStyleBackColor = True
        '
        'LBL_VTO
        '
        Me.LBL_VTO.AutoSize = True
        Me.LBL_VTO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LBL_VTO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LBL_VTO.ForeColor = System.Drawing.Color.DarkGreen
        Me.LBL_VTO.Location = New System.Drawing.Point(325, 137)
        Me.LBL_VTO.Name = "LBL_VTO"
        Me.LBL_VTO.Size = New System.Drawing.Size(102, 19)
        Me.LBL_VTO.TabIndex = 792
        Me.LBL_VTO.Text = "Vencimiento:"
        Me.LBL_VTO.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(12, 137)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 19)
        Me.Label9.TabIndex = 796
        Me.Label9.Text = "Albarán"
        '
        'TXT_ALBARAN
        '
        Me.TXT_ALBARAN.AcceptsTab = True
        Me.TXT_ALBARAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ALBARAN.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_ALBARAN.Location = New System.Drawing.Point(82, 131)
        Me.TXT_ALBARAN.MaxLength = 20
        Me.TXT_ALBARAN.Name = "TXT_ALBARAN"
        Me.TXT_ALBARAN.Size = New System.Drawing.Size(230, 27)
        Me.TXT_ALBARAN.TabIndex = 795
        '
        'CHK_DEVUELTO
        '
        Me.CHK_DEVUELTO.AutoSize = True
        Me.CHK_DEVUELTO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_DEVUELTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_DEVUELTO.Location = New System.Drawing.Point(808, 159)
        Me.CHK_DEVUELTO.Name = "CHK_DEVUELTO"
        Me.CHK_DEVUELTO.Size = New System.Drawing.Size(90, 23)
        Me.CHK_DEVUELTO.TabIndex = 797
        Me.CHK_DEVUELTO.TabStop = False
        Me.CHK_DEVUELTO.Text = "Devuelto"
        Me.CHK_DEVUELTO.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(544, 555)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 19)
        Me.Label11.TabIndex = 799
        Me.Label11.Text = "Recargo"
        '
        'TXT_SUMA_REC
        '
        Me.TXT_SUMA_REC.BackColor = System.Drawing.Color.Ivory
        Me.TXT_SUMA_REC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_SUMA_REC.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_SUMA_REC.Location = New System.Drawing.Point(545, 580)
        Me.TXT_SUMA_REC.Name = "TXT_SUMA_REC"
        Me.TXT_SUMA_REC.ReadOnly = True
        Me.TXT_SUMA_REC.Size = New System.Drawing.Size(110, 27)
        Me.TXT_SUMA_REC.TabIndex = 798
        Me.TXT_SUMA_REC.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(658, 555)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 19)
        Me.Label12.TabIndex = 801
        Me.Label12.Text = "DTO"
        '
        'TXT_SUMA_DTO
        '
        Me.TXT_SUMA_DTO.BackColor = System.Drawing.Color.Ivory
        Me.TXT_SUMA_DTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_SUMA_DTO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_SUMA_DTO.Location = New System.Drawing.Point(661, 580)
        Me.TXT_SUMA_DTO.Name = "TXT_SUMA_DTO"
        Me.TXT_SUMA_DTO.ReadOnly = True
        Me.TXT_SUMA_DTO.Size = New System.Drawing.Size(110, 27)
        Me.TXT_SUMA_DTO.TabIndex = 800
        Me.TXT_SUMA_DTO.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(426, 555)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 19)
        Me.Label6.TabIndex = 805
        Me.Label6.Text = "IVA"
        '
        'TXT_SUMA_IVA
        '
        Me.TXT_SUMA_IVA.BackColor = System.Drawing.Color.Ivory
        Me.TXT_SUMA_IVA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_SUMA_IVA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_SUMA_IVA.Location = New System.Drawing.Point(429, 580)
        Me.TXT_SUMA_IVA.Name = "TXT_SUMA_IVA"
        Me.TXT_SUMA_IVA.ReadOnly = True
        Me.TXT_SUMA_IVA.Size = New System.Drawing.Size(110, 27)
        Me.TXT_SUMA_IVA.TabIndex = 804
        Me.TXT_SUMA_IVA.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(312, 555)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 19)
        Me.Label8.TabIndex = 803
        Me.Label8.Text = "Base IMP"
        '
        'TXT_SUMA_BI
        '
        Me.TXT_SUMA_BI.BackColor = System.Drawing.Color.Ivory
        Me.TXT_SUMA_BI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_SUMA_BI.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_SUMA_BI.Location = New System.Drawing.Point(313, 580)
        Me.TXT_SUMA_BI.Name = "TXT_SUMA_BI"
        Me.TXT_SUMA_BI.ReadOnly = True
        Me.TXT_SUMA_BI.Size = New System.Drawing.Size(110, 27)
        Me.TXT_SUMA_BI.TabIndex = 802
        Me.TXT_SUMA_BI.TabStop = False
        '
        'FRM_PEDIDOS_DETALLE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(910, 619)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TXT_SUMA_IVA)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TXT_SUMA_BI)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TXT_SUMA_DTO)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TXT_SUMA_REC)
        Me.Controls.Add(Me.CHK_DEVUELTO)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TXT_ALBARAN)
        Me.Controls.Add(Me.LBL_VTO)
        Me.Controls.Add(Me.CMD_REFERENCIA)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TXT_ENTREGADO)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TXT_PEDIDO)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TXT_NUMERO)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TXT_TOTAL)
        Me.Controls.Add(Me.CMD_VENCIMIENTO)
        Me.Controls.Add(Me.CHK_ENTREGADO)
        Me.Controls.Add(Me.DTP_FECHA_ENTREGA)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GRID_LINEAS)
        Me.Controls.Add(Me.CMD_PROVEEDOR)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CMB_PROVEEDOR)
        Me.Controls.Add(Me.DTP_FECHA)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_PEDIDOS_DETALLE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Añadir o Modificar Pedido"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        CType(Me.GRID_LINEAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_ELIMINAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents DTP_FECHA As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CMD_PROVEEDOR As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CMB_PROVEEDOR As ComboBoxMono
    Friend WithEvents GRID_LINEAS As DataGridViewMono
    Friend WithEvents DTP_FECHA_ENTREGA As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents CHK_ENTREGADO As CheckBox
    Friend WithEvents CMD_VENCIMIENTO As Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TXT_TOTAL As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TXT_NUMERO As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TXT_PEDIDO As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TXT_ENTREGADO As TextBox
    Friend WithEvents CMD_REFERENCIA As Button
    Friend WithEvents LBL_VTO As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents TXT_ALBARAN As TextBox
    Friend WithEvents CHK_DEVUELTO As CheckBox
    Friend WithEvents Label11 As Label
    Friend WithEvents TXT_SUMA_REC As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents TXT_SUMA_DTO As TextBox
    Friend WithEvents CMD_IMPRIMIR As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ImprimirPedidoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirEtiquetasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label6 As Label
    Friend WithEvents TXT_SUMA_IVA As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents TXT_SUMA_BI As TextBox
    Friend WithEvents id As DataGridViewTextBoxColumn
    Friend WithEvents Id_referencia As DataGridViewTextBoxColumn
    Friend WithEvents Referencia As DataGridViewTextBoxColumn
    Friend WithEvents Nombre As DataGridViewTextBoxColumn
    Friend WithEvents Cantidad As DataGridViewTextBoxColumn
    Friend WithEvents Entregado As DataGridViewTextBoxColumn
    Friend WithEvents bi As DataGridViewTextBoxColumn
    Friend WithEvents iva As DataGridViewComboBoxColumn
    Friend WithEvents Recargo As DataGridViewComboBoxColumn
    Friend WithEvents DTO As DataGridViewTextBoxColumn
End Class
