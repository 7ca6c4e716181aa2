<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_REFERENCIAS_IMPRIMIR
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_IMPRIMIR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_ESPACIOS = New System.Windows.Forms.ToolStripSplitButton()
        Me.EspaciosEnBlancoAlInicioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertarAlFinalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMD_PERSONALIZAR = New System.Windows.Forms.ToolStripButton()
        Me.CBO_REFERENCIA = New System.Windows.Forms.ComboBox()
        Me.TXT_DESCRIPCION = New System.Windows.Forms.TextBox()
        Me.TXT_PRECIO = New System.Windows.Forms.TextBox()
        Me.GRID_REFERENCIAS = New System.Windows.Forms.DataGridView()
        Me.Eliminar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TXT_CANTIDAD = New System.Windows.Forms.TextBox()
        Me.CMD_AÑADIR = New System.Windows.Forms.Button()
        Me.CMD_LIMPIAR = New System.Windows.Forms.Button()
        Me.RD_TODAS = New System.Windows.Forms.RadioButton()
        Me.RD_SIGUIENTES = New System.Windows.Forms.RadioButton()
        Me.CMB_MARCA = New System.Windows.Forms.ComboBox()
        Me.CMD_AÑADIR_MARCA = New System.Windows.Forms.Button()
        Me.CMD_AÑADIR_CODIGO = New System.Windows.Forms.Button()
        Me.CMB_CODIGO_INICIO = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CMB_CODIGO_FIN = New System.Windows.Forms.ComboBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.GRID_STOCK = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_REFERENCIA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CODIGO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DESCRIPCION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CANTIDAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CMD_ACTUALIZAR = New System.Windows.Forms.Button()
        Me.CHK_STOCK = New System.Windows.Forms.CheckBox()
        Me.CMB_CANTIDAD = New System.Windows.Forms.ComboBox()
        Me.CMD_AÑADIR_CANTIDAD = New System.Windows.Forms.Button()
        Me.RD_DOSCODIGOS = New System.Windows.Forms.RadioButton()
        Me.LBL_CUENTA = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.TST_BOTONERA.SuspendLayout()
        CType(Me.GRID_REFERENCIAS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GRID_STOCK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_IMPRIMIR, Me.CMD_ESPACIOS, Me.CMD_PERSONALIZAR, Me.ToolStripLabel4})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(717, 43)
        Me.TST_BOTONERA.TabIndex = 15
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
        'CMD_IMPRIMIR
        '
        Me.CMD_IMPRIMIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_IMPRIMIR.Image = My.Resources.Iconos._15_Imprimir
        Me.CMD_IMPRIMIR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_IMPRIMIR.Name = "CMD_IMPRIMIR"
        Me.CMD_IMPRIMIR.Size = New System.Drawing.Size(112, 40)
        Me.CMD_IMPRIMIR.Text = "Imprimir"
        '
        'CMD_ESPACIOS
        '
        Me.CMD_ESPACIOS.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_ESPACIOS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EspaciosEnBlancoAlInicioToolStripMenuItem, Me.InsertarAlFinalToolStripMenuItem})
        Me.CMD_ESPACIOS.Image = My.Resources.Iconos._14_Ikono__Reset
        Me.CMD_ESPACIOS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_ESPACIOS.Name = "CMD_ESPACIOS"
        Me.CMD_ESPACIOS.Size = New System.Drawing.Size(194, 40)
        Me.CMD_ESPACIOS.Text = "Espacios en blanco"
        '
        'EspaciosEnBlancoAlInicioToolStripMenuItem
        '
        Me.EspaciosEnBlancoAlInicioToolStripMenuItem.Name = "EspaciosEnBlancoAlInicioToolStripMenuItem"
        Me.EspaciosEnBlancoAlInicioToolStripMenuItem.Size = New System.Drawing.Size(192, 24)
        Me.EspaciosEnBlancoAlInicioToolStripMenuItem.Text = "Insertar al inicio"
        '
        'InsertarAlFinalToolStripMenuItem
        '
        Me.InsertarAlFinalToolStripMenuItem.Name = "InsertarAlFinalToolStripMenuItem"
        Me.InsertarAlFinalToolStripMenuItem.Size = New System.Drawing.Size(192, 24)
        Me.InsertarAlFinalToolStripMenuItem.Text = "Insertar al final"
        '
        'CMD_PERSONALIZAR
        '
        Me.CMD_PERSONALIZAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_PERSONALIZAR.Image = My.Resources.Iconos.Iconoconfig
        Me.CMD_PERSONALIZAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_PERSONALIZAR.Name = "CMD_PERSONALIZAR"
        Me.CMD_PERSONALIZAR.Size = New System.Drawing.Size(100, 40)
        Me.CMD_PERSONALIZAR.Text = "Config."
        '
        'CBO_REFERENCIA
        '
        Me.CBO_REFERENCIA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CBO_REFERENCIA.FormattingEnabled = True
        Me.CBO_REFERENCIA.Location = New System.Drawing.Point(11, 226)
        Me.CBO_REFERENCIA.Name = "CBO_REFERENCIA"
        Me.CBO_REFERENCIA.Size = New System.Drawing.Size(121, 27)
        Me.CBO_REFERENCIA.TabIndex = 16
        '
        'TXT_DESCRIPCION
        '
        Me.TXT_DESCRIPCION.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DESCRIPCION.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_DESCRIPCION.Location = New System.Drawing.Point(138, 227)
        Me.TXT_DESCRIPCION.Name = "TXT_DESCRIPCION"
        Me.TXT_DESCRIPCION.Size = New System.Drawing.Size(315, 27)
        Me.TXT_DESCRIPCION.TabIndex = 17
        '
        'TXT_PRECIO
        '
        Me.TXT_PRECIO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PRECIO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_PRECIO.Location = New System.Drawing.Point(459, 227)
        Me.TXT_PRECIO.MaxLength = 8
        Me.TXT_PRECIO.Name = "TXT_PRECIO"
        Me.TXT_PRECIO.Size = New System.Drawing.Size(80, 27)
        Me.TXT_PRECIO.TabIndex = 18
        Me.TXT_PRECIO.Tag = "N"
        '
        'GRID_REFERENCIAS
        '
        Me.GRID_REFERENCIAS.AllowUserToAddRows = False
        Me.GRID_REFERENCIAS.AllowUserToDeleteRows = False
        Me.GRID_REFERENCIAS.AllowUserToResizeColumns = False
        Me.GRID_REFERENCIAS.AllowUserToResizeRows = False
        Me.GRID_REFERENCIAS.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_REFERENCIAS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GRID_REFERENCIAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_REFERENCIAS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Eliminar})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_REFERENCIAS.DefaultCellStyle = DataGridViewCellStyle2
        Me.GRID_REFERENCIAS.Location = New System.Drawing.Point(11, 259)
        Me.GRID_REFERENCIAS.Name = "GRID_REFERENCIAS"
        Me.GRID_REFERENCIAS.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_REFERENCIAS.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.GRID_REFERENCIAS.RowHeadersVisible = False
        Me.GRID_REFERENCIAS.Size = New System.Drawing.Size(696, 149)
        Me.GRID_REFERENCIAS.TabIndex = 19
        '
        'Eliminar
        '
        Me.Eliminar.HeaderText = ""
        Me.Eliminar.Name = "Eliminar"
        Me.Eliminar.ReadOnly = True
        Me.Eliminar.Text = "Eliminar"
        Me.Eliminar.UseColumnTextForButtonValue = True
        Me.Eliminar.Width = 70
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(11, 205)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 19)
        Me.Label2.TabIndex = 400
        Me.Label2.Text = "Referencia"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(135, 205)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 19)
        Me.Label1.TabIndex = 401
        Me.Label1.Text = "Descripcion"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(456, 205)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 19)
        Me.Label3.TabIndex = 402
        Me.Label3.Text = "Precio"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(542, 205)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 19)
        Me.Label4.TabIndex = 404
        Me.Label4.Text = "Cantidad"
        '
        'TXT_CANTIDAD
        '
        Me.TXT_CANTIDAD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CANTIDAD.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_CANTIDAD.Location = New System.Drawing.Point(545, 227)
        Me.TXT_CANTIDAD.Name = "TXT_CANTIDAD"
        Me.TXT_CANTIDAD.Size = New System.Drawing.Size(80, 27)
        Me.TXT_CANTIDAD.TabIndex = 403
        '
        'CMD_AÑADIR
        '
        Me.CMD_AÑADIR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_AÑADIR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_AÑADIR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_AÑADIR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_AÑADIR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_AÑADIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_AÑADIR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_AÑADIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_AÑADIR.Location = New System.Drawing.Point(631, 219)
        Me.CMD_AÑADIR.Name = "CMD_AÑADIR"
        Me.CMD_AÑADIR.Size = New System.Drawing.Size(75, 35)
        Me.CMD_AÑADIR.TabIndex = 405
        Me.CMD_AÑADIR.TabStop = False
        Me.CMD_AÑADIR.Text = "Añadir"
        Me.CMD_AÑADIR.UseVisualStyleBackColor = True
        '
        'CMD_LIMPIAR
        '
        Me.CMD_LIMPIAR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_LIMPIAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_LIMPIAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_LIMPIAR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_LIMPIAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_LIMPIAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_LIMPIAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_LIMPIAR.Location = New System.Drawing.Point(588, 93)
        Me.CMD_LIMPIAR.Name = "CMD_LIMPIAR"
        Me.CMD_LIMPIAR.Size = New System.Drawing.Size(118, 31)
        Me.CMD_LIMPIAR.TabIndex = 406
        Me.CMD_LIMPIAR.TabStop = False
        Me.CMD_LIMPIAR.Text = "Limpiar"
        Me.CMD_LIMPIAR.UseVisualStyleBackColor = True
        '
        'RD_TODAS
        '
        Me.RD_TODAS.AutoSize = True
        Me.RD_TODAS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.RD_TODAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RD_TODAS.Location = New System.Drawing.Point(11, 66)
        Me.RD_TODAS.Name = "RD_TODAS"
        Me.RD_TODAS.Size = New System.Drawing.Size(238, 23)
        Me.RD_TODAS.TabIndex = 409
        Me.RD_TODAS.TabStop = True
        Me.RD_TODAS.Text = "Imprimir todas las referencias"
        Me.RD_TODAS.UseVisualStyleBackColor = True
        '
        'RD_SIGUIENTES
        '
        Me.RD_SIGUIENTES.AutoSize = True
        Me.RD_SIGUIENTES.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.RD_SIGUIENTES.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RD_SIGUIENTES.Location = New System.Drawing.Point(11, 94)
        Me.RD_SIGUIENTES.Name = "RD_SIGUIENTES"
        Me.RD_SIGUIENTES.Size = New System.Drawing.Size(276, 23)
        Me.RD_SIGUIENTES.TabIndex = 410
        Me.RD_SIGUIENTES.TabStop = True
        Me.RD_SIGUIENTES.Text = "Imprimir las siguientes referencias:"
        Me.RD_SIGUIENTES.UseVisualStyleBackColor = True
        '
        'CMB_MARCA
        '
        Me.CMB_MARCA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_MARCA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_MARCA.FormattingEnabled = True
        Me.CMB_MARCA.Location = New System.Drawing.Point(284, 93)
        Me.CMB_MARCA.Name = "CMB_MARCA"
        Me.CMB_MARCA.Size = New System.Drawing.Size(203, 27)
        Me.CMB_MARCA.TabIndex = 412
        '
        'CMD_AÑADIR_MARCA
        '
        Me.CMD_AÑADIR_MARCA.BackgroundImage = My.Resources.Iconos.button
        Me.CMD_AÑADIR_MARCA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_AÑADIR_MARCA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_AÑADIR_MARCA.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_AÑADIR_MARCA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_AÑADIR_MARCA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_AÑADIR_MARCA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_AÑADIR_MARCA.Location = New System.Drawing.Point(493, 93)
        Me.CMD_AÑADIR_MARCA.Name = "CMD_AÑADIR_MARCA"
        Me.CMD_AÑADIR_MARCA.Size = New System.Drawing.Size(89, 31)
        Me.CMD_AÑADIR_MARCA.TabIndex = 413
        Me.CMD_AÑADIR_MARCA.TabStop = False
        Me.CMD_AÑADIR_MARCA.Text = "Añadir"
        Me.CMD_AÑADIR_MARCA.UseVisualStyleBackColor = True
        '
        'CMD_AÑADIR_CODIGO
        '
        Me.CMD_AÑADIR_CODIGO.BackgroundImage = My.Resources.Iconos.button
        Me.CMD_AÑADIR_CODIGO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_AÑADIR_CODIGO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_AÑADIR_CODIGO.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_AÑADIR_CODIGO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_AÑADIR_CODIGO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_AÑADIR_CODIGO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_AÑADIR_CODIGO.Location = New System.Drawing.Point(632, 129)
        Me.CMD_AÑADIR_CODIGO.Name = "CMD_AÑADIR_CODIGO"
        Me.CMD_AÑADIR_CODIGO.Size = New System.Drawing.Size(75, 32)
        Me.CMD_AÑADIR_CODIGO.TabIndex = 416
        Me.CMD_AÑADIR_CODIGO.TabStop = False
        Me.CMD_AÑADIR_CODIGO.Text = "Añadir"
        Me.CMD_AÑADIR_CODIGO.UseVisualStyleBackColor = True
        '
        'CMB_CODIGO_INICIO
        '
        Me.CMB_CODIGO_INICIO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_CODIGO_INICIO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_CODIGO_INICIO.FormattingEnabled = True
        Me.CMB_CODIGO_INICIO.Location = New System.Drawing.Point(318, 132)
        Me.CMB_CODIGO_INICIO.Name = "CMB_CODIGO_INICIO"
        Me.CMB_CODIGO_INICIO.Size = New System.Drawing.Size(111, 27)
        Me.CMB_CODIGO_INICIO.TabIndex = 415
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(216, 136)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 19)
        Me.Label7.TabIndex = 418
        Me.Label7.Text = "Codigo Inicio"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(430, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 19)
        Me.Label8.TabIndex = 420
        Me.Label8.Text = "Codigo Fin"
        '
        'CMB_CODIGO_FIN
        '
        Me.CMB_CODIGO_FIN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_CODIGO_FIN.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_CODIGO_FIN.FormattingEnabled = True
        Me.CMB_CODIGO_FIN.Location = New System.Drawing.Point(515, 132)
        Me.CMB_CODIGO_FIN.Name = "CMB_CODIGO_FIN"
        Me.CMB_CODIGO_FIN.Size = New System.Drawing.Size(111, 27)
        Me.CMB_CODIGO_FIN.TabIndex = 419
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.RadioButton1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadioButton1.Location = New System.Drawing.Point(284, 66)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(167, 23)
        Me.RadioButton1.TabIndex = 421
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Imprimir por marca"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.RadioButton2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadioButton2.Location = New System.Drawing.Point(11, 134)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(204, 23)
        Me.RadioButton2.TabIndex = 422
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Imprimir entre 2 codigos"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'GRID_STOCK
        '
        Me.GRID_STOCK.AllowUserToAddRows = False
        Me.GRID_STOCK.AllowUserToDeleteRows = False
        Me.GRID_STOCK.AllowUserToResizeColumns = False
        Me.GRID_STOCK.AllowUserToResizeRows = False
        Me.GRID_STOCK.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_STOCK.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.GRID_STOCK.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_STOCK.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.ID_REFERENCIA, Me.CODIGO, Me.DESCRIPCION, Me.CANTIDAD})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_STOCK.DefaultCellStyle = DataGridViewCellStyle5
        Me.GRID_STOCK.Location = New System.Drawing.Point(11, 457)
        Me.GRID_STOCK.Name = "GRID_STOCK"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_STOCK.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.GRID_STOCK.RowHeadersVisible = False
        Me.GRID_STOCK.Size = New System.Drawing.Size(695, 146)
        Me.GRID_STOCK.TabIndex = 424
        Me.GRID_STOCK.TabStop = False
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'ID_REFERENCIA
        '
        Me.ID_REFERENCIA.HeaderText = "ID_REFERENCIA"
        Me.ID_REFERENCIA.Name = "ID_REFERENCIA"
        Me.ID_REFERENCIA.Visible = False
        '
        'CODIGO
        '
        Me.CODIGO.HeaderText = "CODIGO"
        Me.CODIGO.Name = "CODIGO"
        Me.CODIGO.ReadOnly = True
        '
        'DESCRIPCION
        '
        Me.DESCRIPCION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DESCRIPCION.HeaderText = "DESCRIPCION"
        Me.DESCRIPCION.Name = "DESCRIPCION"
        Me.DESCRIPCION.ReadOnly = True
        '
        'CANTIDAD
        '
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CANTIDAD.DefaultCellStyle = DataGridViewCellStyle7
        Me.CANTIDAD.HeaderText = "STOCK"
        Me.CANTIDAD.Name = "CANTIDAD"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(12, 435)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(251, 19)
        Me.Label5.TabIndex = 425
        Me.Label5.Text = "Actualizar Productos con stock a 0"
        '
        'CMD_ACTUALIZAR
        '
        Me.CMD_ACTUALIZAR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_ACTUALIZAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_ACTUALIZAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_ACTUALIZAR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_ACTUALIZAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_ACTUALIZAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_ACTUALIZAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_ACTUALIZAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_ACTUALIZAR.Location = New System.Drawing.Point(571, 414)
        Me.CMD_ACTUALIZAR.Name = "CMD_ACTUALIZAR"
        Me.CMD_ACTUALIZAR.Size = New System.Drawing.Size(136, 35)
        Me.CMD_ACTUALIZAR.TabIndex = 426
        Me.CMD_ACTUALIZAR.TabStop = False
        Me.CMD_ACTUALIZAR.Text = "Actualizar Stock"
        Me.CMD_ACTUALIZAR.UseVisualStyleBackColor = True
        '
        'CHK_STOCK
        '
        Me.CHK_STOCK.AutoSize = True
        Me.CHK_STOCK.BackColor = System.Drawing.Color.Transparent
        Me.CHK_STOCK.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_STOCK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_STOCK.Location = New System.Drawing.Point(499, 66)
        Me.CHK_STOCK.Name = "CHK_STOCK"
        Me.CHK_STOCK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CHK_STOCK.Size = New System.Drawing.Size(208, 23)
        Me.CHK_STOCK.TabIndex = 427
        Me.CHK_STOCK.TabStop = False
        Me.CHK_STOCK.Text = "Imprimir en base al stock"
        Me.CHK_STOCK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHK_STOCK.UseVisualStyleBackColor = False
        '
        'CMB_CANTIDAD
        '
        Me.CMB_CANTIDAD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_CANTIDAD.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_CANTIDAD.FormattingEnabled = True
        Me.CMB_CANTIDAD.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.CMB_CANTIDAD.Location = New System.Drawing.Point(574, 171)
        Me.CMB_CANTIDAD.Name = "CMB_CANTIDAD"
        Me.CMB_CANTIDAD.Size = New System.Drawing.Size(49, 27)
        Me.CMB_CANTIDAD.TabIndex = 429
        '
        'CMD_AÑADIR_CANTIDAD
        '
        Me.CMD_AÑADIR_CANTIDAD.BackgroundImage = My.Resources.Iconos.button
        Me.CMD_AÑADIR_CANTIDAD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_AÑADIR_CANTIDAD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_AÑADIR_CANTIDAD.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_AÑADIR_CANTIDAD.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_AÑADIR_CANTIDAD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_AÑADIR_CANTIDAD.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_AÑADIR_CANTIDAD.Location = New System.Drawing.Point(632, 167)
        Me.CMD_AÑADIR_CANTIDAD.Name = "CMD_AÑADIR_CANTIDAD"
        Me.CMD_AÑADIR_CANTIDAD.Size = New System.Drawing.Size(75, 34)
        Me.CMD_AÑADIR_CANTIDAD.TabIndex = 431
        Me.CMD_AÑADIR_CANTIDAD.TabStop = False
        Me.CMD_AÑADIR_CANTIDAD.Text = "Añadir"
        Me.CMD_AÑADIR_CANTIDAD.UseVisualStyleBackColor = True
        '
        'RD_DOSCODIGOS
        '
        Me.RD_DOSCODIGOS.AutoSize = True
        Me.RD_DOSCODIGOS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.RD_DOSCODIGOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RD_DOSCODIGOS.Location = New System.Drawing.Point(11, 173)
        Me.RD_DOSCODIGOS.Name = "RD_DOSCODIGOS"
        Me.RD_DOSCODIGOS.Size = New System.Drawing.Size(320, 23)
        Me.RD_DOSCODIGOS.TabIndex = 432
        Me.RD_DOSCODIGOS.TabStop = True
        Me.RD_DOSCODIGOS.Text = "Referencias autogeneradas del programa."
        Me.RD_DOSCODIGOS.UseVisualStyleBackColor = True
        '
        'LBL_CUENTA
        '
        Me.LBL_CUENTA.AutoSize = True
        Me.LBL_CUENTA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LBL_CUENTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_CUENTA.Location = New System.Drawing.Point(12, 409)
        Me.LBL_CUENTA.Name = "LBL_CUENTA"
        Me.LBL_CUENTA.Size = New System.Drawing.Size(159, 19)
        Me.LBL_CUENTA.TabIndex = 433
        Me.LBL_CUENTA.Text = "Cuenta de etiquetas: "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(497, 175)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 19)
        Me.Label9.TabIndex = 434
        Me.Label9.Text = "Cantidad:"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'FRM_REFERENCIAS_IMPRIMIR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(717, 611)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LBL_CUENTA)
        Me.Controls.Add(Me.RD_DOSCODIGOS)
        Me.Controls.Add(Me.CMD_AÑADIR_CANTIDAD)
        Me.Controls.Add(Me.CMB_CANTIDAD)
        Me.Controls.Add(Me.CHK_STOCK)
        Me.Controls.Add(Me.CMD_ACTUALIZAR)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.GRID_STOCK)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.CMB_CODIGO_FIN)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.CMD_AÑADIR_CODIGO)
        Me.Controls.Add(Me.CMB_CODIGO_INICIO)
        Me.Controls.Add(Me.CMD_AÑADIR_MARCA)
        Me.Controls.Add(Me.CMB_MARCA)
        Me.Controls.Add(Me.RD_SIGUIENTES)
        Me.Controls.Add(Me.RD_TODAS)
        Me.Controls.Add(Me.CMD_LIMPIAR)
        Me.Controls.Add(Me.CMD_AÑADIR)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TXT_CANTIDAD)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GRID_REFERENCIAS)
        Me.Controls.Add(Me.TXT_PRECIO)
        Me.Controls.Add(Me.TXT_DESCRIPCION)
        Me.Controls.Add(Me.CBO_REFERENCIA)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_REFERENCIAS_IMPRIMIR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Imprimir Referencias"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        CType(Me.GRID_REFERENCIAS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GRID_STOCK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CBO_REFERENCIA As System.Windows.Forms.ComboBox
    Friend WithEvents TXT_DESCRIPCION As System.Windows.Forms.TextBox
    Friend WithEvents TXT_PRECIO As System.Windows.Forms.TextBox
    Friend WithEvents GRID_REFERENCIAS As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TXT_CANTIDAD As System.Windows.Forms.TextBox
    Friend WithEvents CMD_AÑADIR As System.Windows.Forms.Button
    Friend WithEvents CMD_LIMPIAR As System.Windows.Forms.Button
    Friend WithEvents CMD_IMPRIMIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents Eliminar As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents RD_TODAS As System.Windows.Forms.RadioButton
    Friend WithEvents RD_SIGUIENTES As System.Windows.Forms.RadioButton
    Friend WithEvents CMB_MARCA As System.Windows.Forms.ComboBox
    Friend WithEvents CMD_AÑADIR_MARCA As System.Windows.Forms.Button
    Friend WithEvents CMD_AÑADIR_CODIGO As System.Windows.Forms.Button
    Friend WithEvents CMB_CODIGO_INICIO As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CMB_CODIGO_FIN As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents CMD_ESPACIOS As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents EspaciosEnBlancoAlInicioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertarAlFinalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GRID_STOCK As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CMD_ACTUALIZAR As System.Windows.Forms.Button
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_REFERENCIA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CODIGO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DESCRIPCION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CANTIDAD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CHK_STOCK As System.Windows.Forms.CheckBox
    Friend WithEvents CMB_CANTIDAD As System.Windows.Forms.ComboBox
    Friend WithEvents CMD_AÑADIR_CANTIDAD As System.Windows.Forms.Button
    Friend WithEvents RD_DOSCODIGOS As System.Windows.Forms.RadioButton
    Friend WithEvents CMD_PERSONALIZAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents LBL_CUENTA As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
End Class
