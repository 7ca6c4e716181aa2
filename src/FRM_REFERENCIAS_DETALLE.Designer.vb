<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_REFERENCIAS_DETALLE
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton
        Me.CMD_ELIMINAR = New System.Windows.Forms.ToolStripButton
        Me.CMD_INVENTARIO = New System.Windows.Forms.ToolStripButton
        Me.CMD_TRASPASAR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.TXT_CODIGO = New System.Windows.Forms.TextBox
        Me.TXT_DESCRIPCION = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TXT_STOCK = New System.Windows.Forms.TextBox
        Me.CMB_MARCA = New System.Windows.Forms.ComboBox
        Me.CMB_IVA = New ComboBoxMono
        Me.TXT_PRECIO_COMPRA = New System.Windows.Forms.TextBox
        Me.TXT_PRECIO_VENTA = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TXT_DESCRIPCION_CORTA = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.CHK_PRINCIPAL = New System.Windows.Forms.CheckBox
        Me.GRID_VENDIDAS = New System.Windows.Forms.DataGridView
        Me.CMB_TALLA = New System.Windows.Forms.ComboBox
        Me.LBL_TALLA = New System.Windows.Forms.Label
        Me.CMB_COLOR = New System.Windows.Forms.ComboBox
        Me.LBL_COLOR = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TXT_SSEG = New System.Windows.Forms.TextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.CMB_TEMPORADA = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.PIC_LOGO = New System.Windows.Forms.PictureBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.DLG_IMAGEN = New System.Windows.Forms.OpenFileDialog
        Me.CHK_PRODUCTO = New System.Windows.Forms.CheckBox
        Me.GRID_SOLICITANTES = New System.Windows.Forms.DataGridView
        Me.TST_BOTONERA.SuspendLayout()
        CType(Me.GRID_VENDIDAS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_LOGO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GRID_SOLICITANTES, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'TST_BOTONERA
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_GUARDAR, Me.CMD_ELIMINAR, Me.CMD_INVENTARIO, Me.CMD_TRASPASAR, Me.ToolStripLabel4})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(766, 43)
        Me.TST_BOTONERA.TabIndex = 14
        'CMD_SALIR
        Me.CMD_SALIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_SALIR.Image = My.Resources.Iconos._37_Salir
        Me.CMD_SALIR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_SALIR.Name = "CMD_SALIR"
        Me.CMD_SALIR.Size = New System.Drawing.Size(80, 40)
        Me.CMD_SALIR.Text = "Salir"
        'CMD_GUARDAR
        Me.CMD_GUARDAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_GUARDAR.Image = My.Resources.Iconos._13_Guardar
        Me.CMD_GUARDAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_GUARDAR.Name = "CMD_GUARDAR"
        Me.CMD_GUARDAR.Size = New System.Drawing.Size(106, 40)
        Me.CMD_GUARDAR.Text = "Guardar"
        'CMD_ELIMINAR
        Me.CMD_ELIMINAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_ELIMINAR.Image = My.Resources.Iconos._12_Eliminar
        Me.CMD_ELIMINAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_ELIMINAR.Name = "CMD_ELIMINAR"
        Me.CMD_ELIMINAR.Size = New System.Drawing.Size(107, 40)
        Me.CMD_ELIMINAR.Text = "Eliminar"
        'CMD_INVENTARIO
        Me.CMD_INVENTARIO.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_INVENTARIO.Image = My.Resources.Iconos.calendar_48x48
        Me.CMD_INVENTARIO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_INVENTARIO.Name = "CMD_INVENTARIO"
        Me.CMD_INVENTARIO.Size = New System.Drawing.Size(121, 40)
        Me.CMD_INVENTARIO.Text = "Inventario"
        'CMD_TRASPASAR
        Me.CMD_TRASPASAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_TRASPASAR.Image = My.Resources.Iconos.icono_actualizar
        Me.CMD_TRASPASAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_TRASPASAR.Name = "CMD_TRASPASAR"
        Me.CMD_TRASPASAR.Size = New System.Drawing.Size(118, 40)
        Me.CMD_TRASPASAR.Text = "Traspasar"
        'ToolStripLabel4
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        'TXT_CODIGO
        Me.TXT_CODIGO.AcceptsTab = True
        Me.TXT_CODIGO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CODIGO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_CODIGO.Location = New System.Drawing.Point(22, 145)
        Me.TXT_CODIGO.MaxLength = 16
        Me.TXT_CODIGO.Name = "TXT_CODIGO"
        Me.TXT_CODIGO.Size = New System.Drawing.Size(154, 27)
        Me.TXT_CODIGO.TabIndex = 0
        'TXT_DESCRIPCION
        Me.TXT_DESCRIPCION.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DESCRIPCION.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_DESCRIPCION.Location = New System.Drawing.Point(22, 200)
        Me.TXT_DESCRIPCION.MaxLength = 100
        Me.TXT_DESCRIPCION.Name = "TXT_DESCRIPCION"
        Me.TXT_DESCRIPCION.Size = New System.Drawing.Size(581, 27)
        Me.TXT_DESCRIPCION.TabIndex = 3
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(19, 102)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(321, 38)
        Me.Label1.TabIndex = 398
        Me.Label1.Text = "Código de la referencia (ej. S01, P01) o " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "introduzca el codigo de barras del prod" & _
            "ucto."
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(19, 177)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(203, 19)
        Me.Label4.TabIndex = 401
        Me.Label4.Text = "Descripcion de la referencia"
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(112, 242)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(124, 19)
        Me.Label5.TabIndex = 402
        Me.Label5.Text = "Escriba la marca"
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(19, 242)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 19)
        Me.Label6.TabIndex = 403
        Me.Label6.Text = "% IVA"
        'TextBox2
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(21, 52)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(732, 46)
        Me.TextBox2.TabIndex = 546
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "Introduzca los datos del servicio o producto, Presione sobre guardar para guardar" & _
            " los cambios, eliminar para eliminar la referencia y salir para salir de la pantal" & _
            "la."
        'TXT_STOCK
        Me.TXT_STOCK.BackColor = System.Drawing.Color.Ivory
        Me.TXT_STOCK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_STOCK.Enabled = False
        Me.TXT_STOCK.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_STOCK.Location = New System.Drawing.Point(173, 356)
        Me.TXT_STOCK.MaxLength = 3
        Me.TXT_STOCK.Name = "TXT_STOCK"
        Me.TXT_STOCK.Size = New System.Drawing.Size(76, 27)
        Me.TXT_STOCK.TabIndex = 8
        Me.TXT_STOCK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'CMB_MARCA
        Me.CMB_MARCA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_MARCA.Location = New System.Drawing.Point(108, 263)
        Me.CMB_MARCA.MaxDropDownItems = 20
        Me.CMB_MARCA.MaxLength = 50
        Me.CMB_MARCA.Name = "CMB_MARCA"
        Me.CMB_MARCA.Size = New System.Drawing.Size(279, 27)
        Me.CMB_MARCA.TabIndex = 5
        'CMB_IVA
        Me.CMB_IVA.BackColor = System.Drawing.Color.White
        Me.CMB_IVA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_IVA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_IVA.FormattingEnabled = True
        Me.CMB_IVA.Location = New System.Drawing.Point(22, 263)
        Me.CMB_IVA.Name = "CMB_IVA"
        Me.CMB_IVA.Size = New System.Drawing.Size(80, 27)
        Me.CMB_IVA.TabIndex = 4
        'TXT_PRECIO_COMPRA
        Me.TXT_PRECIO_COMPRA.BackColor = System.Drawing.Color.White
        Me.TXT_PRECIO_COMPRA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PRECIO_COMPRA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_PRECIO_COMPRA.Location = New System.Drawing.Point(97, 356)
        Me.TXT_PRECIO_COMPRA.MaxLength = 8
        Me.TXT_PRECIO_COMPRA.Name = "TXT_PRECIO_COMPRA"
        Me.TXT_PRECIO_COMPRA.Size = New System.Drawing.Size(70, 27)
        Me.TXT_PRECIO_COMPRA.TabIndex = 7
        Me.TXT_PRECIO_COMPRA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'TXT_PRECIO_VENTA
        Me.TXT_PRECIO_VENTA.BackColor = System.Drawing.Color.White
        Me.TXT_PRECIO_VENTA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PRECIO_VENTA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_PRECIO_VENTA.Location = New System.Drawing.Point(21, 356)
        Me.TXT_PRECIO_VENTA.MaxLength = 8
        Me.TXT_PRECIO_VENTA.Name = "TXT_PRECIO_VENTA"
        Me.TXT_PRECIO_VENTA.Size = New System.Drawing.Size(70, 27)
        Me.TXT_PRECIO_VENTA.TabIndex = 6
        Me.TXT_PRECIO_VENTA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(19, 335)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 19)
        Me.Label3.TabIndex = 554
        Me.Label3.Text = "PVP"
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(94, 335)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 19)
        Me.Label7.TabIndex = 555
        Me.Label7.Text = "PVC (BI)"
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(170, 335)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 19)
        Me.Label8.TabIndex = 558
        Me.Label8.Text = "Stock"
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(20, 293)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(746, 38)
        Me.Label11.TabIndex = 561
        Me.Label11.Text = "Indique los precios. En el precio de venta escriba el precio final del producto I" & _
            "VA incluido y en el precio " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "de compra escriba la Base Imponible"
        'TXT_DESCRIPCION_CORTA
        Me.TXT_DESCRIPCION_CORTA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DESCRIPCION_CORTA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_DESCRIPCION_CORTA.Location = New System.Drawing.Point(368, 145)
        Me.TXT_DESCRIPCION_CORTA.MaxLength = 15
        Me.TXT_DESCRIPCION_CORTA.Name = "TXT_DESCRIPCION_CORTA"
        Me.TXT_DESCRIPCION_CORTA.Size = New System.Drawing.Size(385, 27)
        Me.TXT_DESCRIPCION_CORTA.TabIndex = 2
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(365, 121)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(391, 19)
        Me.Label12.TabIndex = 563
        Me.Label12.Text = "Descripcion corta de la referencia. (Max 15 caracteres)"
        'CHK_PRINCIPAL
        Me.CHK_PRINCIPAL.AutoSize = True
        Me.CHK_PRINCIPAL.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_PRINCIPAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_PRINCIPAL.Location = New System.Drawing.Point(191, 146)
        Me.CHK_PRINCIPAL.Name = "CHK_PRINCIPAL"
        Me.CHK_PRINCIPAL.Size = New System.Drawing.Size(139, 23)
        Me.CHK_PRINCIPAL.TabIndex = 1
        Me.CHK_PRINCIPAL.Text = "Ver en principal"
        Me.CHK_PRINCIPAL.UseVisualStyleBackColor = True
        'GRID_VENDIDAS
        Me.GRID_VENDIDAS.AllowUserToAddRows = False
        Me.GRID_VENDIDAS.AllowUserToDeleteRows = False
        Me.GRID_VENDIDAS.AllowUserToResizeColumns = False
        Me.GRID_VENDIDAS.AllowUserToResizeRows = False
        Me.GRID_VENDIDAS.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_VENDIDAS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GRID_VENDIDAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_VENDIDAS.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_VENDIDAS.DefaultCellStyle = DataGridViewCellStyle2
        Me.GRID_VENDIDAS.Location = New System.Drawing.Point(18, 389)
        Me.GRID_VENDIDAS.Name = "GRID_VENDIDAS"
        Me.GRID_VENDIDAS.ReadOnly = True
        Me.GRID_VENDIDAS.RowHeadersVisible = False
        Me.GRID_VENDIDAS.Size = New System.Drawing.Size(385, 160)
        Me.GRID_VENDIDAS.TabIndex = 568
        'CMB_TALLA
        Me.CMB_TALLA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_TALLA.Location = New System.Drawing.Point(589, 356)
        Me.CMB_TALLA.MaxDropDownItems = 20
        Me.CMB_TALLA.MaxLength = 50
        Me.CMB_TALLA.Name = "CMB_TALLA"
        Me.CMB_TALLA.Size = New System.Drawing.Size(164, 27)
        Me.CMB_TALLA.TabIndex = 569
        'LBL_TALLA
        Me.LBL_TALLA.AutoSize = True
        Me.LBL_TALLA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LBL_TALLA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_TALLA.Location = New System.Drawing.Point(586, 336)
        Me.LBL_TALLA.Name = "LBL_TALLA"
        Me.LBL_TALLA.Size = New System.Drawing.Size(117, 19)
        Me.LBL_TALLA.TabIndex = 570
        Me.LBL_TALLA.Text = "Talla / Tamaño"
        'CMB_COLOR
        Me.CMB_COLOR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_COLOR.Location = New System.Drawing.Point(337, 356)
        Me.CMB_COLOR.MaxDropDownItems = 20
        Me.CMB_COLOR.MaxLength = 50
        Me.CMB_COLOR.Name = "CMB_COLOR"
        Me.CMB_COLOR.Size = New System.Drawing.Size(246, 27)
        Me.CMB_COLOR.TabIndex = 571
        'LBL_COLOR
        Me.LBL_COLOR.AutoSize = True
        Me.LBL_COLOR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LBL_COLOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_COLOR.Location = New System.Drawing.Point(341, 335)
        Me.LBL_COLOR.Name = "LBL_COLOR"
        Me.LBL_COLOR.Size = New System.Drawing.Size(47, 19)
        Me.LBL_COLOR.TabIndex = 572
        Me.LBL_COLOR.Text = "Color"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(252, 335)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 19)
        Me.Label2.TabIndex = 574
        Me.Label2.Text = "Stock Seg"
        'TXT_SSEG
        Me.TXT_SSEG.BackColor = System.Drawing.Color.White
        Me.TXT_SSEG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_SSEG.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_SSEG.Location = New System.Drawing.Point(255, 356)
        Me.TXT_SSEG.MaxLength = 3
        Me.TXT_SSEG.Name = "TXT_SSEG"
        Me.TXT_SSEG.Size = New System.Drawing.Size(76, 27)
        Me.TXT_SSEG.TabIndex = 573
        Me.TXT_SSEG.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Button4
        Me.Button4.BackgroundImage = My.Resources.Iconos.button2
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.Button4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Button4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button4.Location = New System.Drawing.Point(609, 194)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(144, 33)
        Me.Button4.TabIndex = 798
        Me.Button4.TabStop = False
        Me.Button4.Text = "Duplicar Referencia"
        Me.Button4.UseVisualStyleBackColor = True
        'CMB_TEMPORADA
        Me.CMB_TEMPORADA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_TEMPORADA.Location = New System.Drawing.Point(393, 263)
        Me.CMB_TEMPORADA.MaxDropDownItems = 20
        Me.CMB_TEMPORADA.MaxLength = 50
        Me.CMB_TEMPORADA.Name = "CMB_TEMPORADA"
        Me.CMB_TEMPORADA.Size = New System.Drawing.Size(360, 27)
        Me.CMB_TEMPORADA.TabIndex = 803
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(390, 242)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 19)
        Me.Label9.TabIndex = 804
        Me.Label9.Text = "Familia"
        'PIC_LOGO
        Me.PIC_LOGO.BackColor = System.Drawing.Color.Transparent
        Me.PIC_LOGO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PIC_LOGO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PIC_LOGO.Cursor = System.Windows.Forms.Cursors.Default
        Me.PIC_LOGO.Location = New System.Drawing.Point(595, 389)
        Me.PIC_LOGO.Name = "PIC_LOGO"
        Me.PIC_LOGO.Size = New System.Drawing.Size(158, 125)
        Me.PIC_LOGO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PIC_LOGO.TabIndex = 806
        Me.PIC_LOGO.TabStop = False
        'Button1
        Me.Button1.BackgroundImage = My.Resources.Iconos.button2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Button1.Image = My.Resources.Iconos.Buscar_16X16
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(595, 520)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(158, 29)
        Me.Button1.TabIndex = 807
        Me.Button1.TabStop = False
        Me.Button1.Text = "Cambiar imagen"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        'DLG_IMAGEN
        Me.DLG_IMAGEN.FileName = "OpenFileDialog1"
        'CHK_PRODUCTO
        Me.CHK_PRODUCTO.AutoSize = True
        Me.CHK_PRODUCTO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_PRODUCTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_PRODUCTO.Location = New System.Drawing.Point(641, 238)
        Me.CHK_PRODUCTO.Name = "CHK_PRODUCTO"
        Me.CHK_PRODUCTO.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CHK_PRODUCTO.Size = New System.Drawing.Size(112, 23)
        Me.CHK_PRODUCTO.TabIndex = 808
        Me.CHK_PRODUCTO.Text = "Es producto"
        Me.CHK_PRODUCTO.UseVisualStyleBackColor = True
        'GRID_SOLICITANTES
        Me.GRID_SOLICITANTES.AllowUserToAddRows = False
        Me.GRID_SOLICITANTES.AllowUserToDeleteRows = False
        Me.GRID_SOLICITANTES.AllowUserToResizeColumns = False
        Me.GRID_SOLICITANTES.AllowUserToResizeRows = False
        Me.GRID_SOLICITANTES.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_SOLICITANTES.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.GRID_SOLICITANTES.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_SOLICITANTES.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_SOLICITANTES.DefaultCellStyle = DataGridViewCellStyle4
        Me.GRID_SOLICITANTES.Location = New System.Drawing.Point(408, 389)
        Me.GRID_SOLICITANTES.Name = "GRID_SOLICITANTES"
        Me.GRID_SOLICITANTES.ReadOnly = True
        Me.GRID_SOLICITANTES.RowHeadersVisible = False
        Me.GRID_SOLICITANTES.Size = New System.Drawing.Size(175, 160)
        Me.GRID_SOLICITANTES.TabIndex = 809
        'FRM_REFERENCIAS_DETALLE
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(766, 560)
        Me.ControlBox = False
        Me.Controls.Add(Me.GRID_SOLICITANTES)
        Me.Controls.Add(Me.CHK_PRODUCTO)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PIC_LOGO)
        Me.Controls.Add(Me.CMB_TEMPORADA)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TXT_SSEG)
        Me.Controls.Add(Me.CMB_COLOR)
        Me.Controls.Add(Me.LBL_COLOR)
        Me.Controls.Add(Me.CMB_TALLA)
        Me.Controls.Add(Me.LBL_TALLA)
        Me.Controls.Add(Me.GRID_VENDIDAS)
        Me.Controls.Add(Me.CHK_PRINCIPAL)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TXT_DESCRIPCION_CORTA)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TXT_STOCK)
        Me.Controls.Add(Me.CMB_MARCA)
        Me.Controls.Add(Me.CMB_IVA)
        Me.Controls.Add(Me.TXT_PRECIO_COMPRA)
        Me.Controls.Add(Me.TXT_PRECIO_VENTA)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TXT_CODIGO)
        Me.Controls.Add(Me.TXT_DESCRIPCION)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_REFERENCIAS_DETALLE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Añadir o modificar precio"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        CType(Me.GRID_VENDIDAS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_LOGO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GRID_SOLICITANTES, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_ELIMINAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents TXT_CODIGO As System.Windows.Forms.TextBox
    Friend WithEvents TXT_DESCRIPCION As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_STOCK As System.Windows.Forms.TextBox
    Friend WithEvents CMB_MARCA As System.Windows.Forms.ComboBox
    Friend WithEvents CMB_IVA As ComboBoxMono
    Friend WithEvents TXT_PRECIO_COMPRA As System.Windows.Forms.TextBox
    Friend WithEvents TXT_PRECIO_VENTA As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TXT_DESCRIPCION_CORTA As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CHK_PRINCIPAL As System.Windows.Forms.CheckBox
    Friend WithEvents GRID_VENDIDAS As System.Windows.Forms.DataGridView
    Friend WithEvents CMD_INVENTARIO As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMB_TALLA As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_TALLA As System.Windows.Forms.Label
    Friend WithEvents CMB_COLOR As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_COLOR As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TXT_SSEG As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents CMB_TEMPORADA As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PIC_LOGO As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DLG_IMAGEN As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CHK_PRODUCTO As System.Windows.Forms.CheckBox
    Friend WithEvents CMD_TRASPASAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents GRID_SOLICITANTES As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
End Class
