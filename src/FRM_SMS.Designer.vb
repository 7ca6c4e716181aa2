<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_SMS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_SMS))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_VIDEO = New System.Windows.Forms.ToolStripButton()
        Me.CMD_CONFIGURACION = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.CBO_GASTO_MEDIO = New System.Windows.Forms.ComboBox()
        Me.CBO_FRECUENCIA = New System.Windows.Forms.ComboBox()
        Me.CBO_NOVIENE_DESDE = New System.Windows.Forms.ComboBox()
        Me.CBO_SEXO = New System.Windows.Forms.ComboBox()
        Me.CBO_AÑO_FINAL = New System.Windows.Forms.ComboBox()
        Me.CBO_AÑO_INICIAL = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GRID_CLIENTES = New System.Windows.Forms.DataGridView()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ID_MOVIL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MOVIL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GRID_ASIGNADOS = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ID_MOVIL1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MOVIL1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CMD_DESASIGNAR = New System.Windows.Forms.Button()
        Me.CMD_ASIGNAR = New System.Windows.Forms.Button()
        Me.LBL_CLIENTES = New System.Windows.Forms.Label()
        Me.LBL_ASIGNADOS = New System.Windows.Forms.Label()
        Me.CMD_ENVIAR = New System.Windows.Forms.Button()
        Me.TXT_MENSAJE = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LBL_CARACTERES = New System.Windows.Forms.Label()
        Me.CMD_BUSCAR = New System.Windows.Forms.Button()
        Me.PB_ENVIOS = New System.Windows.Forms.ProgressBar()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CMD_EXPORTAR = New System.Windows.Forms.Button()
        Me.CMD_CREDITOS = New System.Windows.Forms.Button()
        Me.TST_BOTONERA.SuspendLayout()
        CType(Me.GRID_CLIENTES, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GRID_ASIGNADOS, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_VIDEO, Me.CMD_CONFIGURACION, Me.ToolStripLabel4})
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
        Me.CMD_SALIR.Size = New System.Drawing.Size(80, 40)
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
        'CMD_CONFIGURACION
        '
        Me.CMD_CONFIGURACION.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_CONFIGURACION.Image = My.Resources.Iconos.Iconoconfig
        Me.CMD_CONFIGURACION.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_CONFIGURACION.Name = "CMD_CONFIGURACION"
        Me.CMD_CONFIGURACION.Size = New System.Drawing.Size(267, 40)
        Me.CMD_CONFIGURACION.Text = "Configuracion parametros SMS"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(12, 48)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(905, 74)
        Me.TextBox2.TabIndex = 18
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        '
        'CBO_GASTO_MEDIO
        '
        Me.CBO_GASTO_MEDIO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBO_GASTO_MEDIO.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.CBO_GASTO_MEDIO.FormattingEnabled = True
        Me.CBO_GASTO_MEDIO.Items.AddRange(New Object() {"", "ALTO", "MEDIO", "BAJO"})
        Me.CBO_GASTO_MEDIO.Location = New System.Drawing.Point(247, 188)
        Me.CBO_GASTO_MEDIO.Name = "CBO_GASTO_MEDIO"
        Me.CBO_GASTO_MEDIO.Size = New System.Drawing.Size(161, 24)
        Me.CBO_GASTO_MEDIO.TabIndex = 4
        '
        'CBO_FRECUENCIA
        '
        Me.CBO_FRECUENCIA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBO_FRECUENCIA.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.CBO_FRECUENCIA.FormattingEnabled = True
        Me.CBO_FRECUENCIA.Items.AddRange(New Object() {"", "ALTO", "MEDIO", "BAJO"})
        Me.CBO_FRECUENCIA.Location = New System.Drawing.Point(18, 231)
        Me.CBO_FRECUENCIA.Name = "CBO_FRECUENCIA"
        Me.CBO_FRECUENCIA.Size = New System.Drawing.Size(265, 24)
        Me.CBO_FRECUENCIA.TabIndex = 5
        '
        'CBO_NOVIENE_DESDE
        '
        Me.CBO_NOVIENE_DESDE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBO_NOVIENE_DESDE.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.CBO_NOVIENE_DESDE.FormattingEnabled = True
        Me.CBO_NOVIENE_DESDE.Location = New System.Drawing.Point(18, 188)
        Me.CBO_NOVIENE_DESDE.Name = "CBO_NOVIENE_DESDE"
        Me.CBO_NOVIENE_DESDE.Size = New System.Drawing.Size(214, 24)
        Me.CBO_NOVIENE_DESDE.TabIndex = 3
        '
        'CBO_SEXO
        '
        Me.CBO_SEXO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBO_SEXO.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.CBO_SEXO.FormattingEnabled = True
        Me.CBO_SEXO.Items.AddRange(New Object() {"", "H", "M"})
        Me.CBO_SEXO.Location = New System.Drawing.Point(247, 144)
        Me.CBO_SEXO.Name = "CBO_SEXO"
        Me.CBO_SEXO.Size = New System.Drawing.Size(161, 24)
        Me.CBO_SEXO.TabIndex = 2
        '
        'CBO_AÑO_FINAL
        '
        Me.CBO_AÑO_FINAL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBO_AÑO_FINAL.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.CBO_AÑO_FINAL.FormattingEnabled = True
        Me.CBO_AÑO_FINAL.Location = New System.Drawing.Point(136, 144)
        Me.CBO_AÑO_FINAL.Name = "CBO_AÑO_FINAL"
        Me.CBO_AÑO_FINAL.Size = New System.Drawing.Size(96, 24)
        Me.CBO_AÑO_FINAL.TabIndex = 1
        '
        'CBO_AÑO_INICIAL
        '
        Me.CBO_AÑO_INICIAL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBO_AÑO_INICIAL.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.CBO_AÑO_INICIAL.FormattingEnabled = True
        Me.CBO_AÑO_INICIAL.Location = New System.Drawing.Point(18, 144)
        Me.CBO_AÑO_INICIAL.Name = "CBO_AÑO_INICIAL"
        Me.CBO_AÑO_INICIAL.Size = New System.Drawing.Size(106, 24)
        Me.CBO_AÑO_INICIAL.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(15, 125)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 17)
        Me.Label2.TabIndex = 594
        Me.Label2.Text = "Edad Inicial"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(133, 125)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 17)
        Me.Label1.TabIndex = 595
        Me.Label1.Text = "Edad Final"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(244, 125)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 17)
        Me.Label3.TabIndex = 596
        Me.Label3.Text = "Sexo"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(15, 170)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 17)
        Me.Label5.TabIndex = 597
        Me.Label5.Text = "No viene desde"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(244, 170)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 17)
        Me.Label6.TabIndex = 598
        Me.Label6.Text = "Gasto medio"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(15, 213)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 17)
        Me.Label7.TabIndex = 599
        Me.Label7.Text = "Frecuencia"
        '
        'GRID_CLIENTES
        '
        Me.GRID_CLIENTES.AllowUserToAddRows = False
        Me.GRID_CLIENTES.AllowUserToDeleteRows = False
        Me.GRID_CLIENTES.AllowUserToResizeColumns = False
        Me.GRID_CLIENTES.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightYellow
        Me.GRID_CLIENTES.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.GRID_CLIENTES.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_CLIENTES.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.GRID_CLIENTES.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_CLIENTES.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column7, Me.Column8, Me.Column9, Me.Column12, Me.ID_MOVIL, Me.MOVIL})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 10.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_CLIENTES.DefaultCellStyle = DataGridViewCellStyle3
        Me.GRID_CLIENTES.Location = New System.Drawing.Point(18, 261)
        Me.GRID_CLIENTES.Name = "GRID_CLIENTES"
        Me.GRID_CLIENTES.ReadOnly = True
        Me.GRID_CLIENTES.RowHeadersVisible = False
        Me.GRID_CLIENTES.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GRID_CLIENTES.Size = New System.Drawing.Size(390, 308)
        Me.GRID_CLIENTES.TabIndex = 7
        Me.GRID_CLIENTES.TabStop = False
        '
        'Column7
        '
        Me.Column7.HeaderText = "ID"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Visible = False
        '
        'Column8
        '
        Me.Column8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column8.HeaderText = "CODIGO"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Width = 85
        '
        'Column9
        '
        Me.Column9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column9.HeaderText = "NOMBRE"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        '
        'Column12
        '
        Me.Column12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column12.HeaderText = "SMS"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Width = 40
        '
        'ID_MOVIL
        '
        Me.ID_MOVIL.HeaderText = "ID_MOVIL"
        Me.ID_MOVIL.Name = "ID_MOVIL"
        Me.ID_MOVIL.ReadOnly = True
        Me.ID_MOVIL.Visible = False
        '
        'MOVIL
        '
        Me.MOVIL.HeaderText = "MOVIL"
        Me.MOVIL.Name = "MOVIL"
        Me.MOVIL.ReadOnly = True
        '
        'GRID_ASIGNADOS
        '
        Me.GRID_ASIGNADOS.AllowUserToAddRows = False
        Me.GRID_ASIGNADOS.AllowUserToDeleteRows = False
        Me.GRID_ASIGNADOS.AllowUserToResizeColumns = False
        Me.GRID_ASIGNADOS.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.LightYellow
        Me.GRID_ASIGNADOS.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.GRID_ASIGNADOS.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 10.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_ASIGNADOS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.GRID_ASIGNADOS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_ASIGNADOS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column6, Me.ID_MOVIL1, Me.MOVIL1})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 10.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_ASIGNADOS.DefaultCellStyle = DataGridViewCellStyle6
        Me.GRID_ASIGNADOS.Location = New System.Drawing.Point(445, 123)
        Me.GRID_ASIGNADOS.Name = "GRID_ASIGNADOS"
        Me.GRID_ASIGNADOS.ReadOnly = True
        Me.GRID_ASIGNADOS.RowHeadersVisible = False
        Me.GRID_ASIGNADOS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GRID_ASIGNADOS.Size = New System.Drawing.Size(472, 329)
        Me.GRID_ASIGNADOS.TabIndex = 13
        Me.GRID_ASIGNADOS.TabStop = False
        '
        'Column1
        '
        Me.Column1.HeaderText = "ID"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Visible = False
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column2.HeaderText = "CODIGO"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 85
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column3.HeaderText = "NOMBRE"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column6
        '
        Me.Column6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column6.HeaderText = "SMS"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 40
        '
        'ID_MOVIL1
        '
        Me.ID_MOVIL1.HeaderText = "ID_MOVIL1"
        Me.ID_MOVIL1.Name = "ID_MOVIL1"
        Me.ID_MOVIL1.ReadOnly = True
        Me.ID_MOVIL1.Visible = False
        '
        'MOVIL1
        '
        Me.MOVIL1.HeaderText = "MOVIL"
        Me.MOVIL1.Name = "MOVIL1"
        Me.MOVIL1.ReadOnly = True
        '
        'CMD_DESASIGNAR
        '
        Me.CMD_DESASIGNAR.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CMD_DESASIGNAR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_DESASIGNAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_DESASIGNAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DESASIGNAR.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.CMD_DESASIGNAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_DESASIGNAR.Location = New System.Drawing.Point(414, 412)
        Me.CMD_DESASIGNAR.Name = "CMD_DESASIGNAR"
        Me.CMD_DESASIGNAR.Size = New System.Drawing.Size(24, 40)
        Me.CMD_DESASIGNAR.TabIndex = 9
        Me.CMD_DESASIGNAR.TabStop = False
        Me.CMD_DESASIGNAR.Text = "<"
        Me.CMD_DESASIGNAR.UseVisualStyleBackColor = True
        '
        'CMD_ASIGNAR
        '
        Me.CMD_ASIGNAR.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CMD_ASIGNAR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_ASIGNAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_ASIGNAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_ASIGNAR.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.CMD_ASIGNAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_ASIGNAR.Location = New System.Drawing.Point(414, 366)
        Me.CMD_ASIGNAR.Name = "CMD_ASIGNAR"
        Me.CMD_ASIGNAR.Size = New System.Drawing.Size(24, 40)
        Me.CMD_ASIGNAR.TabIndex = 8
        Me.CMD_ASIGNAR.TabStop = False
        Me.CMD_ASIGNAR.Text = ">"
        Me.CMD_ASIGNAR.UseVisualStyleBackColor = True
        '
        'LBL_CLIENTES
        '
        Me.LBL_CLIENTES.AutoSize = True
        Me.LBL_CLIENTES.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LBL_CLIENTES.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_CLIENTES.Location = New System.Drawing.Point(15, 575)
        Me.LBL_CLIENTES.Name = "LBL_CLIENTES"
        Me.LBL_CLIENTES.Size = New System.Drawing.Size(135, 17)
        Me.LBL_CLIENTES.TabIndex = 604
        Me.LBL_CLIENTES.Text = "Clientes asignados: 0"
        '
        'LBL_ASIGNADOS
        '
        Me.LBL_ASIGNADOS.AutoSize = True
        Me.LBL_ASIGNADOS.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LBL_ASIGNADOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_ASIGNADOS.Location = New System.Drawing.Point(441, 455)
        Me.LBL_ASIGNADOS.Name = "LBL_ASIGNADOS"
        Me.LBL_ASIGNADOS.Size = New System.Drawing.Size(135, 17)
        Me.LBL_ASIGNADOS.TabIndex = 605
        Me.LBL_ASIGNADOS.Text = "Clientes asignados: 0"
        '
        'CMD_ENVIAR
        '
        Me.CMD_ENVIAR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_ENVIAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_ENVIAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_ENVIAR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_ENVIAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_ENVIAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_ENVIAR.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.CMD_ENVIAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_ENVIAR.Location = New System.Drawing.Point(18, 604)
        Me.CMD_ENVIAR.Name = "CMD_ENVIAR"
        Me.CMD_ENVIAR.Size = New System.Drawing.Size(98, 34)
        Me.CMD_ENVIAR.TabIndex = 12
        Me.CMD_ENVIAR.TabStop = False
        Me.CMD_ENVIAR.Text = "Enviar SMS"
        Me.CMD_ENVIAR.UseVisualStyleBackColor = True
        '
        'TXT_MENSAJE
        '
        Me.TXT_MENSAJE.AcceptsReturn = True
        Me.TXT_MENSAJE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_MENSAJE.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_MENSAJE.Location = New System.Drawing.Point(444, 497)
        Me.TXT_MENSAJE.MaxLength = 160
        Me.TXT_MENSAJE.Multiline = True
        Me.TXT_MENSAJE.Name = "TXT_MENSAJE"
        Me.TXT_MENSAJE.Size = New System.Drawing.Size(473, 123)
        Me.TXT_MENSAJE.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(441, 478)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(119, 17)
        Me.Label9.TabIndex = 612
        Me.Label9.Text = "Escribe el mensaje"
        '
        'LBL_CARACTERES
        '
        Me.LBL_CARACTERES.AutoSize = True
        Me.LBL_CARACTERES.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LBL_CARACTERES.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_CARACTERES.Location = New System.Drawing.Point(766, 478)
        Me.LBL_CARACTERES.Name = "LBL_CARACTERES"
        Me.LBL_CARACTERES.Size = New System.Drawing.Size(151, 17)
        Me.LBL_CARACTERES.TabIndex = 613
        Me.LBL_CARACTERES.Text = "Quedan 160 caracteres"
        '
        'CMD_BUSCAR
        '
        Me.CMD_BUSCAR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_BUSCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_BUSCAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_BUSCAR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_BUSCAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_BUSCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_BUSCAR.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.CMD_BUSCAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_BUSCAR.Location = New System.Drawing.Point(289, 228)
        Me.CMD_BUSCAR.Name = "CMD_BUSCAR"
        Me.CMD_BUSCAR.Size = New System.Drawing.Size(119, 27)
        Me.CMD_BUSCAR.TabIndex = 6
        Me.CMD_BUSCAR.TabStop = False
        Me.CMD_BUSCAR.Text = "Buscar"
        Me.CMD_BUSCAR.UseVisualStyleBackColor = True
        '
        'PB_ENVIOS
        '
        Me.PB_ENVIOS.Location = New System.Drawing.Point(568, 623)
        Me.PB_ENVIOS.Name = "PB_ENVIOS"
        Me.PB_ENVIOS.Size = New System.Drawing.Size(349, 16)
        Me.PB_ENVIOS.TabIndex = 617
        Me.PB_ENVIOS.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(442, 623)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(126, 17)
        Me.Label12.TabIndex = 618
        Me.Label12.Text = "Progreso del envío:"
        '
        'CMD_EXPORTAR
        '
        Me.CMD_EXPORTAR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_EXPORTAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_EXPORTAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_EXPORTAR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_EXPORTAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_EXPORTAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_EXPORTAR.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.CMD_EXPORTAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_EXPORTAR.Location = New System.Drawing.Point(122, 604)
        Me.CMD_EXPORTAR.Name = "CMD_EXPORTAR"
        Me.CMD_EXPORTAR.Size = New System.Drawing.Size(125, 34)
        Me.CMD_EXPORTAR.TabIndex = 620
        Me.CMD_EXPORTAR.TabStop = False
        Me.CMD_EXPORTAR.Text = "Exportar Emails"
        Me.CMD_EXPORTAR.UseVisualStyleBackColor = True
        '
        'CMD_CREDITOS
        '
        Me.CMD_CREDITOS.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_CREDITOS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_CREDITOS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_CREDITOS.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_CREDITOS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_CREDITOS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_CREDITOS.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.CMD_CREDITOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_CREDITOS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMD_CREDITOS.Location = New System.Drawing.Point(253, 604)
        Me.CMD_CREDITOS.Name = "CMD_CREDITOS"
        Me.CMD_CREDITOS.Size = New System.Drawing.Size(155, 34)
        Me.CMD_CREDITOS.TabIndex = 621
        Me.CMD_CREDITOS.Text = "Comprar creditos SMS"
        Me.CMD_CREDITOS.UseVisualStyleBackColor = True
        '
        'FRM_SMS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(929, 651)
        Me.ControlBox = False
        Me.Controls.Add(Me.CMD_CREDITOS)
        Me.Controls.Add(Me.CMD_EXPORTAR)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.PB_ENVIOS)
        Me.Controls.Add(Me.CMD_BUSCAR)
        Me.Controls.Add(Me.LBL_CARACTERES)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TXT_MENSAJE)
        Me.Controls.Add(Me.CMD_ENVIAR)
        Me.Controls.Add(Me.LBL_ASIGNADOS)
        Me.Controls.Add(Me.LBL_CLIENTES)
        Me.Controls.Add(Me.CMD_DESASIGNAR)
        Me.Controls.Add(Me.CMD_ASIGNAR)
        Me.Controls.Add(Me.GRID_ASIGNADOS)
        Me.Controls.Add(Me.GRID_CLIENTES)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CBO_GASTO_MEDIO)
        Me.Controls.Add(Me.CBO_FRECUENCIA)
        Me.Controls.Add(Me.CBO_NOVIENE_DESDE)
        Me.Controls.Add(Me.CBO_SEXO)
        Me.Controls.Add(Me.CBO_AÑO_FINAL)
        Me.Controls.Add(Me.CBO_AÑO_INICIAL)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FRM_SMS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SMS"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        CType(Me.GRID_CLIENTES, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GRID_ASIGNADOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_CONFIGURACION As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CBO_GASTO_MEDIO As System.Windows.Forms.ComboBox
    Friend WithEvents CBO_FRECUENCIA As System.Windows.Forms.ComboBox
    Friend WithEvents CBO_NOVIENE_DESDE As System.Windows.Forms.ComboBox
    Friend WithEvents CBO_SEXO As System.Windows.Forms.ComboBox
    Friend WithEvents CBO_AÑO_FINAL As System.Windows.Forms.ComboBox
    Friend WithEvents CBO_AÑO_INICIAL As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GRID_CLIENTES As System.Windows.Forms.DataGridView
    Friend WithEvents GRID_ASIGNADOS As System.Windows.Forms.DataGridView
    Friend WithEvents CMD_DESASIGNAR As System.Windows.Forms.Button
    Friend WithEvents CMD_ASIGNAR As System.Windows.Forms.Button
    Friend WithEvents LBL_CLIENTES As System.Windows.Forms.Label
    Friend WithEvents LBL_ASIGNADOS As System.Windows.Forms.Label
    Friend WithEvents CMD_ENVIAR As System.Windows.Forms.Button
    Friend WithEvents TXT_MENSAJE As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LBL_CARACTERES As System.Windows.Forms.Label
    Friend WithEvents CMD_BUSCAR As System.Windows.Forms.Button
    Friend WithEvents PB_ENVIOS As System.Windows.Forms.ProgressBar
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CMD_EXPORTAR As System.Windows.Forms.Button
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ID_MOVIL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MOVIL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ID_MOVIL1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MOVIL1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CMD_CREDITOS As System.Windows.Forms.Button
    Friend WithEvents CMD_VIDEO As System.Windows.Forms.ToolStripButton
End Class
