Partial Class FRM_CLIENTES_DETALLE
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_CLIENTES_DETALLE))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.CHK_ENVIAR = New System.Windows.Forms.CheckBox()
        Me.TXT_CODIGO = New System.Windows.Forms.TextBox()
        Me.DTP_FECHA_NACIMIENTO = New System.Windows.Forms.DateTimePicker()
        Me.TXT_NOMBRE = New System.Windows.Forms.TextBox()
        Me.TXT_APELLIDOS = New System.Windows.Forms.TextBox()
        Me.TXT_DNI = New System.Windows.Forms.TextBox()
        Me.TXT_OBSERVACIONES = New System.Windows.Forms.TextBox()
        Me.CMB_SEXO = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TXT_EMAIL = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TXT_CODIGO_POSTAL = New System.Windows.Forms.TextBox()
        Me.TXT_DOMICILIO = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_ELIMINAR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.CMD_PERSONALIZAR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_CITA = New System.Windows.Forms.Button()
        Me.TXT_POBLACION = New System.Windows.Forms.TextBox()
        Me.TXT_PROVINCIA = New System.Windows.Forms.TextBox()
        Me.CMD_VER_CITA = New System.Windows.Forms.Button()
        Me.CMD_ENVIAR_SMS = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TXT_EDAD = New System.Windows.Forms.TextBox()
        Me.TXT_TELEFONO = New System.Windows.Forms.TextBox()
        Me.TXT_SMS = New System.Windows.Forms.TextBox()
        Me.CMD_POBLACIONES = New System.Windows.Forms.Button()
        Me.TAB_FICHAS = New TabControl()
        Me.TP_TICKETS = New System.Windows.Forms.TabPage()
        Me.CMD_HISTORIAL = New System.Windows.Forms.Button()
        Me.CMD_NUEVO_TICKET = New System.Windows.Forms.Button()
        Me.GRID_TICKETS = New System.Windows.Forms.DataGridView()
        Me.TP_DEUDAS = New System.Windows.Forms.TabPage()
        Me.CMD_NUEVA_DEUDA = New System.Windows.Forms.Button()
        Me.GRID_DEUDAS = New System.Windows.Forms.DataGridView()
        Me.TP_BONOS = New System.Windows.Forms.TabPage()
        Me.CMD_NUEVO_BONO = New System.Windows.Forms.Button()
        Me.GRID_BONOS = New System.Windows.Forms.DataGridView()
        Me.TP_OPTOMETRIA = New System.Windows.Forms.TabPage()
        Me.CMD_OPTOMETRIA = New System.Windows.Forms.Button()
        Me.GRID_OPTOMETRIA = New System.Windows.Forms.DataGridView()
        Me.TP_LENTILLAS = New System.Windows.Forms.TabPage()
        Me.CMD_LENTILLAS = New System.Windows.Forms.Button()
        Me.GRID_LENTILLAS = New System.Windows.Forms.DataGridView()
        Me.TP_COLOR = New System.Windows.Forms.TabPage()
        Me.CMD_COLOR = New System.Windows.Forms.Button()
        Me.GRID_COLOR = New System.Windows.Forms.DataGridView()
        Me.TP_EXPLORACION = New System.Windows.Forms.TabPage()
        Me.CMD_EXPLORACION = New System.Windows.Forms.Button()
        Me.GRID_EXPLORACION = New System.Windows.Forms.DataGridView()
        Me.TP_MEDIDAS = New System.Windows.Forms.TabPage()
        Me.CMD_MEDIDAS = New System.Windows.Forms.Button()
        Me.GRID_MEDIDAS = New System.Windows.Forms.DataGridView()
        Me.TP_PIEL = New System.Windows.Forms.TabPage()
        Me.CMD_PIEL = New System.Windows.Forms.Button()
        Me.GRID_PIEL = New System.Windows.Forms.DataGridView()
        Me.TP_LASER = New System.Windows.Forms.TabPage()
        Me.CMD_LASER = New System.Windows.Forms.Button()
        Me.GRID_LASER = New System.Windows.Forms.DataGridView()
        Me.TP_DOCUMENTOS = New System.Windows.Forms.TabPage()
        Me.CMD_ABRIR_CARPETA = New System.Windows.Forms.Button()
        Me.GRID_DOCUMENTOS = New DataGridViewMono()
        Me.IMAGEN = New System.Windows.Forms.DataGridViewImageColumn()
        Me.NOMBRE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RUTA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TXT_BUSCAR = New System.Windows.Forms.TextBox()
        Me.CMD_BUSCAR = New System.Windows.Forms.Button()
        Me.TP_PUNTOS = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CMD_CANJEAR = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TXT_PUNTOS = New System.Windows.Forms.TextBox()
        Me.DTP_FECHA_CANJEAR = New System.Windows.Forms.DateTimePicker()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TXT_TOTAL_PUNTOS = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.DTP_FECHA_PUNTOS = New System.Windows.Forms.DateTimePicker()
        Me.CHK_ACTIVAR = New System.Windows.Forms.CheckBox()
        Me.GRID_PUNTOS = New DataGridViewMono()
        Me.ELIMINAR = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TST_BOTONERA.SuspendLayout
        Me.TAB_FICHAS.SuspendLayout
        Me.TP_TICKETS.SuspendLayout
        CType(Me.GRID_TICKETS,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TP_DEUDAS.SuspendLayout
        CType(Me.GRID_DEUDAS,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TP_BONOS.SuspendLayout
        CType(Me.GRID_BONOS,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TP_OPTOMETRIA.SuspendLayout
        CType(Me.GRID_OPTOMETRIA,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TP_LENTILLAS.SuspendLayout
        CType(Me.GRID_LENTILLAS,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TP_COLOR.SuspendLayout
        CType(Me.GRID_COLOR,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TP_EXPLORACION.SuspendLayout
        CType(Me.GRID_EXPLORACION,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TP_MEDIDAS.SuspendLayout
        CType(Me.GRID_MEDIDAS,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TP_PIEL.SuspendLayout
        CType(Me.GRID_PIEL,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TP_LASER.SuspendLayout
        CType(Me.GRID_LASER,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TP_DOCUMENTOS.SuspendLayout
        CType(Me.GRID_DOCUMENTOS,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TP_PUNTOS.SuspendLayout
        CType(Me.GRID_PUNTOS,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'CHK_ENVIAR
        '
        Me.CHK_ENVIAR.AutoSize = true
        Me.CHK_ENVIAR.BackColor = System.Drawing.Color.Transparent
        Me.CHK_ENVIAR.Checked = true
        Me.CHK_ENVIAR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHK_ENVIAR.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CHK_ENVIAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.CHK_ENVIAR.Location = New System.Drawing.Point(380, 145)
        Me.CHK_ENVIAR.Name = "CHK_ENVIAR"
        Me.CHK_ENVIAR.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CHK_ENVIAR.Size = New System.Drawing.Size(146, 23)
        Me.CHK_ENVIAR.TabIndex = 391
        Me.CHK_ENVIAR.TabStop = false
        Me.CHK_ENVIAR.Text = "Felicitar por SMS" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.CHK_ENVIAR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHK_ENVIAR.UseVisualStyleBackColor = false
        '
        'TXT_CODIGO
        '
        Me.TXT_CODIGO.AcceptsTab = true
        Me.TXT_CODIGO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CODIGO.Enabled = false
        Me.TXT_CODIGO.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TXT_CODIGO.Location = New System.Drawing.Point(10, 121)
        Me.TXT_CODIGO.MaxLength = 5
        Me.TXT_CODIGO.Name = "TXT_CODIGO"
        Me.TXT_CODIGO.Size = New System.Drawing.Size(119, 27)
        Me.TXT_CODIGO.TabIndex = 0
        '
        'DTP_FECHA_NACIMIENTO
        '
        Me.DTP_FECHA_NACIMIENTO.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.DTP_FECHA_NACIMIENTO.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_FECHA_NACIMIENTO.Location = New System.Drawing.Point(266, 212)
        Me.DTP_FECHA_NACIMIENTO.Name = "DTP_FECHA_NACIMIENTO"
        Me.DTP_FECHA_NACIMIENTO.Size = New System.Drawing.Size(112, 27)
        Me.DTP_FECHA_NACIMIENTO.TabIndex = 5
        Me.DTP_FECHA_NACIMIENTO.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'TXT_NOMBRE
        '
        Me.TXT_NOMBRE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_NOMBRE.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TXT_NOMBRE.Location = New System.Drawing.Point(10, 174)
        Me.TXT_NOMBRE.MaxLength = 50
        Me.TXT_NOMBRE.Name = "TXT_NOMBRE"
        Me.TXT_NOMBRE.Size = New System.Drawing.Size(182, 27)
        Me.TXT_NOMBRE.TabIndex = 2
        '
        'TXT_APELLIDOS
        '
        Me.TXT_APELLIDOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_APELLIDOS.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TXT_APELLIDOS.Location = New System.Drawing.Point(203, 174)
        Me.TXT_APELLIDOS.MaxLength = 50
        Me.TXT_APELLIDOS.Name = "TXT_APELLIDOS"
        Me.TXT_APELLIDOS.Size = New System.Drawing.Size(323, 27)
        Me.TXT_APELLIDOS.TabIndex = 3
        '
        'TXT_DNI
        '
        Me.TXT_DNI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DNI.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TXT_DNI.Location = New System.Drawing.Point(136, 121)
        Me.TXT_DNI.MaxLength = 15
        Me.TXT_DNI.Name = "TXT_DNI"
        Me.TXT_DNI.Size = New System.Drawing.Size(138, 27)
        Me.TXT_DNI.TabIndex = 1
        '
        'TXT_OBSERVACIONES
        '
        Me.TXT_OBSERVACIONES.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXT_OBSERVACIONES.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TXT_OBSERVACIONES.Location = New System.Drawing.Point(10, 443)
        Me.TXT_OBSERVACIONES.MaxLength = 0
        Me.TXT_OBSERVACIONES.Multiline = true
        Me.TXT_OBSERVACIONES.Name = "TXT_OBSERVACIONES"
        Me.TXT_OBSERVACIONES.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TXT_OBSERVACIONES.Size = New System.Drawing.Size(516, 106)
        Me.TXT_OBSERVACIONES.TabIndex = 13
        '
        'CMB_SEXO
        '
        Me.CMB_SEXO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_SEXO.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CMB_SEXO.FormattingEnabled = true
        Me.CMB_SEXO.Items.AddRange(New Object() {"M", "H"})
        Me.CMB_SEXO.Location = New System.Drawing.Point(54, 211)
        Me.CMB_SEXO.Name = "CMB_SEXO"
        Me.CMB_SEXO.Size = New System.Drawing.Size(65, 27)
        Me.CMB_SEXO.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Label1.Location = New System.Drawing.Point(7, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 19)
        Me.Label1.TabIndex = 398
        Me.Label1.Text = "Código de cliente"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Label2.Location = New System.Drawing.Point(133, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 19)
        Me.Label2.TabIndex = 399
        Me.Label2.Text = "NIF / DNI"
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Label3.Location = New System.Drawing.Point(8, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 19)
        Me.Label3.TabIndex = 400
        Me.Label3.Text = "Nombre"
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Label4.Location = New System.Drawing.Point(200, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 19)
        Me.Label4.TabIndex = 401
        Me.Label4.Text = "Apellidos"
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Label5.Location = New System.Drawing.Point(129, 215)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(131, 19)
        Me.Label5.TabIndex = 402
        Me.Label5.Text = "Fecha nacimiento"
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Label6.Location = New System.Drawing.Point(7, 215)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 19)
        Me.Label6.TabIndex = 403
        Me.Label6.Text = "Sexo"
        '
        'Label13
        '
        Me.Label13.AutoSize = true
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Label13.Location = New System.Drawing.Point(274, 362)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(138, 19)
        Me.Label13.TabIndex = 543
        Me.Label13.Text = "Correo electrónico"
        '
        'TXT_EMAIL
        '
        Me.TXT_EMAIL.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_EMAIL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_EMAIL.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TXT_EMAIL.Location = New System.Drawing.Point(277, 385)
        Me.TXT_EMAIL.MaxLength = 100
        Me.TXT_EMAIL.Name = "TXT_EMAIL"
        Me.TXT_EMAIL.Size = New System.Drawing.Size(249, 27)
        Me.TXT_EMAIL.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Label7.Location = New System.Drawing.Point(138, 362)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 19)
        Me.Label7.TabIndex = 541
        Me.Label7.Text = "Teléfono movil"
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Label8.Location = New System.Drawing.Point(11, 362)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 19)
        Me.Label8.TabIndex = 540
        Me.Label8.Text = "Teléfono"
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Label11.Location = New System.Drawing.Point(274, 307)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 19)
        Me.Label11.TabIndex = 539
        Me.Label11.Text = "Población"
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Label10.Location = New System.Drawing.Point(117, 307)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 19)
        Me.Label10.TabIndex = 538
        Me.Label10.Text = "Provincia"
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Label9.Location = New System.Drawing.Point(11, 307)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(106, 19)
        Me.Label9.TabIndex = 537
        Me.Label9.Text = "Código postal"
        '
        'Label12
        '
        Me.Label12.AutoSize = true
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Label12.Location = New System.Drawing.Point(8, 251)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(418, 19)
        Me.Label12.TabIndex = 536
        Me.Label12.Text = "Introduzca la dirección del cliente: (ej. c/Pintor 23, 3º 2ª)"
        '
        'TXT_CODIGO_POSTAL
        '
        Me.TXT_CODIGO_POSTAL.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_CODIGO_POSTAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CODIGO_POSTAL.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TXT_CODIGO_POSTAL.Location = New System.Drawing.Point(11, 331)
        Me.TXT_CODIGO_POSTAL.MaxLength = 10
        Me.TXT_CODIGO_POSTAL.Name = "TXT_CODIGO_POSTAL"
        Me.TXT_CODIGO_POSTAL.Size = New System.Drawing.Size(97, 27)
        Me.TXT_CODIGO_POSTAL.TabIndex = 7
        Me.TXT_CODIGO_POSTAL.Tag = "E"
        '
        'TXT_DOMICILIO
        '
        Me.TXT_DOMICILIO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DOMICILIO.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TXT_DOMICILIO.Location = New System.Drawing.Point(10, 274)
        Me.TXT_DOMICILIO.MaxLength = 255
        Me.TXT_DOMICILIO.Name = "TXT_DOMICILIO"
        Me.TXT_DOMICILIO.Size = New System.Drawing.Size(516, 27)
        Me.TXT_DOMICILIO.TabIndex = 6
        '
        'Label14
        '
        Me.Label14.AutoSize = true
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Label14.Location = New System.Drawing.Point(8, 419)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(111, 19)
        Me.Label14.TabIndex = 544
        Me.Label14.Text = "Observaciones"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158,Byte),Integer), CType(CType(196,Byte),Integer), CType(CType(243,Byte),Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.TextBox2.Location = New System.Drawing.Point(10, 49)
        Me.TextBox2.Multiline = true
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(980, 50)
        Me.TextBox2.TabIndex = 546
        Me.TextBox2.TabStop = false
        Me.TextBox2.Text = "Introduzca los datos del cliente, Presione sobre guardar para guardar los cambios"& _ 
    ", eliminar para eliminar el cliente y salir para salir de la pantalla"
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = false
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_GUARDAR, Me.CMD_ELIMINAR, Me.ToolStripLabel4, Me.CMD_PERSONALIZAR})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(1002, 43)
        Me.TST_BOTONERA.TabIndex = 14
        '
        'CMD_SALIR
        '
        Me.CMD_SALIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_SALIR.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CMD_SALIR.Image = My.Resources.Iconos._37_Salir
        Me.CMD_SALIR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_SALIR.Name = "CMD_SALIR"
        Me.CMD_SALIR.Size = New System.Drawing.Size(80, 40)
        Me.CMD_SALIR.Text = "Salir"
        '
        'CMD_GUARDAR
        '
        Me.CMD_GUARDAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_GUARDAR.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CMD_GUARDAR.Image = My.Resources.Iconos._13_Guardar
        Me.CMD_GUARDAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_GUARDAR.Name = "CMD_GUARDAR"
        Me.CMD_GUARDAR.Size = New System.Drawing.Size(106, 40)
        Me.CMD_GUARDAR.Text = "Guardar"
        '
        'CMD_ELIMINAR
        '
        Me.CMD_ELIMINAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_ELIMINAR.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CMD_ELIMINAR.Image = My.Resources.Iconos._12_Eliminar
        Me.CMD_ELIMINAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_ELIMINAR.Name = "CMD_ELIMINAR"
        Me.CMD_ELIMINAR.Size = New System.Drawing.Size(107, 40)
        Me.CMD_ELIMINAR.Text = "Eliminar"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'CMD_PERSONALIZAR
        '
        Me.CMD_PERSONALIZAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_PERSONALIZAR.Font = New System.Drawing.Font("Tahoma", 12!)
        Me.CMD_PERSONALIZAR.Image = My.Resources.Iconos.Iconoconfig
        Me.CMD_PERSONALIZAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_PERSONALIZAR.Name = "CMD_PERSONALIZAR"
        Me.CMD_PERSONALIZAR.Size = New System.Drawing.Size(172, 40)
        Me.CMD_PERSONALIZAR.Text = "Ruta documentos"
        '
        'CMD_CITA
        '
        Me.CMD_CITA.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_CITA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_CITA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_CITA.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_CITA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
        Me.CMD_CITA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_CITA.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CMD_CITA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.CMD_CITA.Location = New System.Drawing.Point(353, 78)
        Me.CMD_CITA.Name = "CMD_CITA"
        Me.CMD_CITA.Size = New System.Drawing.Size(87, 29)
        Me.CMD_CITA.TabIndex = 561
        Me.CMD_CITA.TabStop = false
        Me.CMD_CITA.Text = "Crear cita"
        Me.CMD_CITA.UseVisualStyleBackColor = true
        '
        'TXT_POBLACION
        '
        Me.TXT_POBLACION.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_POBLACION.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TXT_POBLACION.Location = New System.Drawing.Point(277, 331)
        Me.TXT_POBLACION.MaxLength = 255
        Me.TXT_POBLACION.Name = "TXT_POBLACION"
        Me.TXT_POBLACION.Size = New System.Drawing.Size(215, 27)
        Me.TXT_POBLACION.TabIndex = 9
        '
        'TXT_PROVINCIA
        '
        Me.TXT_PROVINCIA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PROVINCIA.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TXT_PROVINCIA.Location = New System.Drawing.Point(114, 331)
        Me.TXT_PROVINCIA.MaxLength = 255
        Me.TXT_PROVINCIA.Name = "TXT_PROVINCIA"
        Me.TXT_PROVINCIA.Size = New System.Drawing.Size(157, 27)
        Me.TXT_PROVINCIA.TabIndex = 8
        '
        'CMD_VER_CITA
        '
        Me.CMD_VER_CITA.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_VER_CITA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_VER_CITA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_VER_CITA.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_VER_CITA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
        Me.CMD_VER_CITA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_VER_CITA.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CMD_VER_CITA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.CMD_VER_CITA.Location = New System.Drawing.Point(442, 78)
        Me.CMD_VER_CITA.Name = "CMD_VER_CITA"
        Me.CMD_VER_CITA.Size = New System.Drawing.Size(84, 29)
        Me.CMD_VER_CITA.TabIndex = 634
        Me.CMD_VER_CITA.TabStop = false
        Me.CMD_VER_CITA.Text = "Ver citas"
        Me.CMD_VER_CITA.UseVisualStyleBackColor = true
        '
        'CMD_ENVIAR_SMS
        '
        Me.CMD_ENVIAR_SMS.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_ENVIAR_SMS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_ENVIAR_SMS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_ENVIAR_SMS.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_ENVIAR_SMS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
        Me.CMD_ENVIAR_SMS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_ENVIAR_SMS.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CMD_ENVIAR_SMS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.CMD_ENVIAR_SMS.Location = New System.Drawing.Point(229, 78)
        Me.CMD_ENVIAR_SMS.Name = "CMD_ENVIAR_SMS"
        Me.CMD_ENVIAR_SMS.Size = New System.Drawing.Size(122, 29)
        Me.CMD_ENVIAR_SMS.TabIndex = 635
        Me.CMD_ENVIAR_SMS.TabStop = false
        Me.CMD_ENVIAR_SMS.Text = "Enviar SMS"
        Me.CMD_ENVIAR_SMS.UseVisualStyleBackColor = true
        '
        'Label15
        '
        Me.Label15.AutoSize = true
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Label15.Location = New System.Drawing.Point(407, 215)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 19)
        Me.Label15.TabIndex = 637
        Me.Label15.Text = "Edad"
        '
        'TXT_EDAD
        '
        Me.TXT_EDAD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_EDAD.Enabled = false
        Me.TXT_EDAD.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TXT_EDAD.Location = New System.Drawing.Point(457, 211)
        Me.TXT_EDAD.MaxLength = 50
        Me.TXT_EDAD.Name = "TXT_EDAD"
        Me.TXT_EDAD.Size = New System.Drawing.Size(69, 27)
        Me.TXT_EDAD.TabIndex = 636
        '
        'TXT_TELEFONO
        '
        Me.TXT_TELEFONO.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_TELEFONO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TELEFONO.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TXT_TELEFONO.Location = New System.Drawing.Point(11, 385)
        Me.TXT_TELEFONO.MaxLength = 15
        Me.TXT_TELEFONO.Name = "TXT_TELEFONO"
        Me.TXT_TELEFONO.Size = New System.Drawing.Size(124, 27)
        Me.TXT_TELEFONO.TabIndex = 10
        Me.TXT_TELEFONO.Tag = "E+"
        '
        'TXT_SMS
        '
        Me.TXT_SMS.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_SMS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_SMS.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TXT_SMS.Location = New System.Drawing.Point(141, 385)
        Me.TXT_SMS.MaxLength = 15
        Me.TXT_SMS.Name = "TXT_SMS"
        Me.TXT_SMS.Size = New System.Drawing.Size(130, 27)
        Me.TXT_SMS.TabIndex = 11
        Me.TXT_SMS.Tag = "E+"
        '
        'CMD_POBLACIONES
        '
        Me.CMD_POBLACIONES.BackColor = System.Drawing.Color.Transparent
        Me.CMD_POBLACIONES.BackgroundImage = My.Resources.Iconos._20_Nuevo
        Me.CMD_POBLACIONES.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_POBLACIONES.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_POBLACIONES.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_POBLACIONES.FlatAppearance.BorderSize = 0
        Me.CMD_POBLACIONES.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Azure
        Me.CMD_POBLACIONES.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_POBLACIONES.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CMD_POBLACIONES.ForeColor = System.Drawing.Color.Transparent
        Me.CMD_POBLACIONES.Location = New System.Drawing.Point(498, 331)
        Me.CMD_POBLACIONES.Name = "CMD_POBLACIONES"
        Me.CMD_POBLACIONES.Size = New System.Drawing.Size(28, 28)
        Me.CMD_POBLACIONES.TabIndex = 690
        Me.CMD_POBLACIONES.TabStop = false
        Me.CMD_POBLACIONES.UseVisualStyleBackColor = false
        '
        'TAB_FICHAS
        '
        Me.TAB_FICHAS.BackColor = System.Drawing.Color.CornflowerBlue
        Me.TAB_FICHAS.Controls.Add(Me.TP_TICKETS)
        Me.TAB_FICHAS.Controls.Add(Me.TP_DEUDAS)
        Me.TAB_FICHAS.Controls.Add(Me.TP_BONOS)
        Me.TAB_FICHAS.Controls.Add(Me.TP_OPTOMETRIA)
        Me.TAB_FICHAS.Controls.Add(Me.TP_LENTILLAS)
        Me.TAB_FICHAS.Controls.Add(Me.TP_COLOR)
        Me.TAB_FICHAS.Controls.Add(Me.TP_EXPLORACION)
        Me.TAB_FICHAS.Controls.Add(Me.TP_MEDIDAS)
        Me.TAB_FICHAS.Controls.Add(Me.TP_PIEL)
        Me.TAB_FICHAS.Controls.Add(Me.TP_LASER)
        Me.TAB_FICHAS.Controls.Add(Me.TP_DOCUMENTOS)
        Me.TAB_FICHAS.Controls.Add(Me.TP_PUNTOS)
        Me.TAB_FICHAS.Font = New System.Drawing.Font("Tahoma", 12!)
        Me.TAB_FICHAS.HotTrack = true
        Me.TAB_FICHAS.Location = New System.Drawing.Point(533, 78)
        Me.TAB_FICHAS.Multiline = true
        Me.TAB_FICHAS.Name = "TAB_FICHAS"
        Me.TAB_FICHAS.SelectedIndex = 0
        Me.TAB_FICHAS.Size = New System.Drawing.Size(465, 476)
        Me.TAB_FICHAS.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.TAB_FICHAS.TabIndex = 563
        '
        'TP_TICKETS
        '
        Me.TP_TICKETS.Controls.Add(Me.CMD_HISTORIAL)
        Me.TP_TICKETS.Controls.Add(Me.CMD_NUEVO_TICKET)
        Me.TP_TICKETS.Controls.Add(Me.GRID_TICKETS)
        Me.TP_TICKETS.ForeColor = System.Drawing.Color.White
        Me.TP_TICKETS.Location = New System.Drawing.Point(4, 46)
        Me.TP_TICKETS.Name = "TP_TICKETS"
        Me.TP_TICKETS.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_TICKETS.Size = New System.Drawing.Size(457, 426)
        Me.TP_TICKETS.TabIndex = 2
        Me.TP_TICKETS.Text = "Tickets"
        Me.TP_TICKETS.UseVisualStyleBackColor = true
        '
        'CMD_HISTORIAL
        '
        Me.CMD_HISTORIAL.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_HISTORIAL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_HISTORIAL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_HISTORIAL.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_HISTORIAL.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
        Me.CMD_HISTORIAL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_HISTORIAL.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CMD_HISTORIAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.CMD_HISTORIAL.Location = New System.Drawing.Point(254, 6)
        Me.CMD_HISTORIAL.Name = "CMD_HISTORIAL"
        Me.CMD_HISTORIAL.Size = New System.Drawing.Size(197, 32)
        Me.CMD_HISTORIAL.TabIndex = 564
        Me.CMD_HISTORIAL.TabStop = false
        Me.CMD_HISTORIAL.Text = "Historial de referencias"
        Me.CMD_HISTORIAL.UseVisualStyleBackColor = true
        '
        'CMD_NUEVO_TICKET
        '
        Me.CMD_NUEVO_TICKET.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_NUEVO_TICKET.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_NUEVO_TICKET.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_NUEVO_TICKET.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_NUEVO_TICKET.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
        Me.CMD_NUEVO_TICKET.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_NUEVO_TICKET.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CMD_NUEVO_TICKET.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.CMD_NUEVO_TICKET.Location = New System.Drawing.Point(6, 6)
        Me.CMD_NUEVO_TICKET.Name = "CMD_NUEVO_TICKET"
        Me.CMD_NUEVO_TICKET.Size = New System.Drawing.Size(127, 32)
        Me.CMD_NUEVO_TICKET.TabIndex = 563
        Me.CMD_NUEVO_TICKET.TabStop = false
        Me.CMD_NUEVO_TICKET.Text = "Nuevo Ticket"
        Me.CMD_NUEVO_TICKET.UseVisualStyleBackColor = true
        '
        'GRID_TICKETS
        '
        Me.GRID_TICKETS.AllowUserToAddRows = false
        Me.GRID_TICKETS.AllowUserToDeleteRows = false
        Me.GRID_TICKETS.AllowUserToResizeColumns = false
        Me.GRID_TICKETS.AllowUserToResizeRows = false
        Me.GRID_TICKETS.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_TICKETS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_TICKETS.Location = New System.Drawing.Point(6, 44)
        Me.GRID_TICKETS.Name = "GRID_TICKETS"
        Me.GRID_TICKETS.ReadOnly = true
        Me.GRID_TICKETS.RowHeadersVisible = false
        Me.GRID_TICKETS.Size = New System.Drawing.Size(445, 397)
        Me.GRID_TICKETS.TabIndex = 562
        '
        'TP_DEUDAS
        '
        Me.TP_DEUDAS.Controls.Add(Me.CMD_NUEVA_DEUDA)
        Me.TP_DEUDAS.Controls.Add(Me.GRID_DEUDAS)
        Me.TP_DEUDAS.ForeColor = System.Drawing.Color.White
        Me.TP_DEUDAS.Location = New System.Drawing.Point(4, 46)
        Me.TP_DEUDAS.Name = "TP_DEUDAS"
        Me.TP_DEUDAS.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_DEUDAS.Size = New System.Drawing.Size(457, 426)
        Me.TP_DEUDAS.TabIndex = 12
        Me.TP_DEUDAS.Text = "Deudas"
        Me.TP_DEUDAS.UseVisualStyleBackColor = true
        '
        'CMD_NUEVA_DEUDA
        '
        Me.CMD_NUEVA_DEUDA.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_NUEVA_DEUDA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_NUEVA_DEUDA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_NUEVA_DEUDA.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_NUEVA_DEUDA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
        Me.CMD_NUEVA_DEUDA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_NUEVA_DEUDA.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CMD_NUEVA_DEUDA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.CMD_NUEVA_DEUDA.Location = New System.Drawing.Point(6, 6)
        Me.CMD_NUEVA_DEUDA.Name = "CMD_NUEVA_DEUDA"
        Me.CMD_NUEVA_DEUDA.Size = New System.Drawing.Size(127, 32)
        Me.CMD_NUEVA_DEUDA.TabIndex = 564
        Me.CMD_NUEVA_DEUDA.TabStop = false
        Me.CMD_NUEVA_DEUDA.Text = "Nueva deuda"
        Me.CMD_NUEVA_DEUDA.UseVisualStyleBackColor = true
        '
        'GRID_DEUDAS
        '
        Me.GRID_DEUDAS.AllowUserToAddRows = false
        Me.GRID_DEUDAS.AllowUserToDeleteRows = false
        Me.GRID_DEUDAS.AllowUserToResizeColumns = false
        Me.GRID_DEUDAS.AllowUserToResizeRows = false
        Me.GRID_DEUDAS.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_DEUDAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_DEUDAS.Location = New System.Drawing.Point(6, 44)
        Me.GRID_DEUDAS.Name = "GRID_DEUDAS"
        Me.GRID_DEUDAS.ReadOnly = true
        Me.GRID_DEUDAS.RowHeadersVisible = false
        Me.GRID_DEUDAS.Size = New System.Drawing.Size(445, 376)
        Me.GRID_DEUDAS.TabIndex = 562
        '
        'TP_BONOS
        '
        Me.TP_BONOS.Controls.Add(Me.CMD_NUEVO_BONO)
        Me.TP_BONOS.Controls.Add(Me.GRID_BONOS)
        Me.TP_BONOS.ForeColor = System.Drawing.Color.White
        Me.TP_BONOS.Location = New System.Drawing.Point(4, 46)
        Me.TP_BONOS.Name = "TP_BONOS"
        Me.TP_BONOS.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_BONOS.Size = New System.Drawing.Size(457, 426)
        Me.TP_BONOS.TabIndex = 14
        Me.TP_BONOS.Text = "Bonos"
        Me.TP_BONOS.UseVisualStyleBackColor = true
        '
        'CMD_NUEVO_BONO
        '
        Me.CMD_NUEVO_BONO.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_NUEVO_BONO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_NUEVO_BONO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_NUEVO_BONO.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_NUEVO_BONO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
        Me.CMD_NUEVO_BONO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_NUEVO_BONO.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CMD_NUEVO_BONO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.CMD_NUEVO_BONO.Location = New System.Drawing.Point(6, 6)
        Me.CMD_NUEVO_BONO.Name = "CMD_NUEVO_BONO"
        Me.CMD_NUEVO_BONO.Size = New System.Drawing.Size(127, 32)
        Me.CMD_NUEVO_BONO.TabIndex = 564
        Me.CMD_NUEVO_BONO.TabStop = false
        Me.CMD_NUEVO_BONO.Text = "Nuevo Bono"
        Me.CMD_NUEVO_BONO.UseVisualStyleBackColor = true
        '
        'GRID_BONOS
        '
        Me.GRID_BONOS.AllowUserToAddRows = false
        Me.GRID_BONOS.AllowUserToDeleteRows = false
        Me.GRID_BONOS.AllowUserToResizeColumns = false
        Me.GRID_BONOS.AllowUserToResizeRows = false
        Me.GRID_BONOS.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_BONOS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_BONOS.Location = New System.Drawing.Point(6, 44)
        Me.GRID_BONOS.Name = "GRID_BONOS"
        Me.GRID_BONOS.ReadOnly = true
        Me.GRID_BONOS.RowHeadersVisible = false
        Me.GRID_BONOS.Size = New System.Drawing.Size(445, 397)
        Me.GRID_BONOS.TabIndex = 562
        '
        'TP_OPTOMETRIA
        '
        Me.TP_OPTOMETRIA.Controls.Add(Me.CMD_OPTOMETRIA)
        Me.TP_OPTOMETRIA.Controls.Add(Me.GRID_OPTOMETRIA)
        Me.TP_OPTOMETRIA.ForeColor = System.Drawing.Color.White
        Me.TP_OPTOMETRIA.Location = New System.Drawing.Point(4, 46)
        Me.TP_OPTOMETRIA.Name = "TP_OPTOMETRIA"
        Me.TP_OPTOMETRIA.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_OPTOMETRIA.Size = New System.Drawing.Size(457, 426)
        Me.TP_OPTOMETRIA.TabIndex = 15
        Me.TP_OPTOMETRIA.Text = "Optometria"
        Me.TP_OPTOMETRIA.UseVisualStyleBackColor = true
        '
        'CMD_OPTOMETRIA
        '
        Me.CMD_OPTOMETRIA.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_OPTOMETRIA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_OPTOMETRIA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_OPTOMETRIA.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_OPTOMETRIA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
        Me.CMD_OPTOMETRIA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OPTOMETRIA.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CMD_OPTOMETRIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.CMD_OPTOMETRIA.Location = New System.Drawing.Point(6, 6)
        Me.CMD_OPTOMETRIA.Name = "CMD_OPTOMETRIA"
        Me.CMD_OPTOMETRIA.Size = New System.Drawing.Size(168, 32)
        Me.CMD_OPTOMETRIA.TabIndex = 566
        Me.CMD_OPTOMETRIA.TabStop = false
        Me.CMD_OPTOMETRIA.Text = "Nueva Graduacion"
        Me.CMD_OPTOMETRIA.UseVisualStyleBackColor = true
        '
        'GRID_OPTOMETRIA
        '
        Me.GRID_OPTOMETRIA.AllowUserToAddRows = false
        Me.GRID_OPTOMETRIA.AllowUserToDeleteRows = false
        Me.GRID_OPTOMETRIA.AllowUserToResizeColumns = false
        Me.GRID_OPTOMETRIA.AllowUserToResizeRows = false
        Me.GRID_OPTOMETRIA.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_OPTOMETRIA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_OPTOMETRIA.Location = New System.Drawing.Point(6, 44)
        Me.GRID_OPTOMETRIA.Name = "GRID_OPTOMETRIA"
        Me.GRID_OPTOMETRIA.ReadOnly = true
        Me.GRID_OPTOMETRIA.RowHeadersVisible = false
        Me.GRID_OPTOMETRIA.Size = New System.Drawing.Size(445, 397)
        Me.GRID_OPTOMETRIA.TabIndex = 565
        '
        'TP_LENTILLAS
        '
        Me.TP_LENTILLAS.Controls.Add(Me.CMD_LENTILLAS)
        Me.TP_LENTILLAS.Controls.Add(Me.GRID_LENTILLAS)
        Me.TP_LENTILLAS.ForeColor = System.Drawing.Color.White
        Me.TP_LENTILLAS.Location = New System.Drawing.Point(4, 46)
        Me.TP_LENTILLAS.Name = "TP_LENTILLAS"
        Me.TP_LENTILLAS.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_LENTILLAS.Size = New System.Drawing.Size(457, 426)
        Me.TP_LENTILLAS.TabIndex = 16
        Me.TP_LENTILLAS.Text = "Lentillas"
        Me.TP_LENTILLAS.UseVisualStyleBackColor = true
        '
        'CMD_LENTILLAS
        '
        Me.CMD_LENTILLAS.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_LENTILLAS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_LENTILLAS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_LENTILLAS.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_LENTILLAS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
        Me.CMD_LENTILLAS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_LENTILLAS.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CMD_LENTILLAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.CMD_LENTILLAS.Location = New System.Drawing.Point(6, 6)
        Me.CMD_LENTILLAS.Name = "CMD_LENTILLAS"
        Me.CMD_LENTILLAS.Size = New System.Drawing.Size(145, 32)
        Me.CMD_LENTILLAS.TabIndex = 566
        Me.CMD_LENTILLAS.TabStop = false
        Me.CMD_LENTILLAS.Text = "Nuevas Lentillas"
        Me.CMD_LENTILLAS.UseVisualStyleBackColor = true
        '
        'GRID_LENTILLAS
        '
        Me.GRID_LENTILLAS.AllowUserToAddRows = false
        Me.GRID_LENTILLAS.AllowUserToDeleteRows = false
        Me.GRID_LENTILLAS.AllowUserToResizeColumns = false
        Me.GRID_LENTILLAS.AllowUserToResizeRows = false
        Me.GRID_LENTILLAS.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_LENTILLAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_LENTILLAS.Location = New System.Drawing.Point(6, 44)
        Me.GRID_LENTILLAS.Name = "GRID_LENTILLAS"
        Me.GRID_LENTILLAS.ReadOnly = true
        Me.GRID_LENTILLAS.RowHeadersVisible = false
        Me.GRID_LENTILLAS.Size = New System.Drawing.Size(445, 397)
        Me.GRID_LENTILLAS.TabIndex = 565
        '
        'TP_COLOR
        '
        Me.TP_COLOR.Controls.Add(Me.CMD_COLOR)
        Me.TP_COLOR.Controls.Add(Me.GRID_COLOR)
        Me.TP_COLOR.ForeColor = System.Drawing.Color.White
        Me.TP_COLOR.Location = New System.Drawing.Point(4, 46)
        Me.TP_COLOR.Name = "TP_COLOR"
        Me.TP_COLOR.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_COLOR.Size = New System.Drawing.Size(457, 426)
        Me.TP_COLOR.TabIndex = 17
        Me.TP_COLOR.Text = "Color"
        Me.TP_COLOR.UseVisualStyleBackColor = true
        '
        'CMD_COLOR
        '
        Me.CMD_COLOR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_COLOR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_COLOR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_COLOR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_COLOR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
        Me.CMD_COLOR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_COLOR.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CMD_COLOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.CMD_COLOR.Location = New System.Drawing.Point(6, 6)
        Me.CMD_COLOR.Name = "CMD_COLOR"
        Me.CMD_COLOR.Size = New System.Drawing.Size(184, 32)
        Me.CMD_COLOR.TabIndex = 568
        Me.CMD_COLOR.TabStop = false
        Me.CMD_COLOR.Text = "Nuevo ficha de color"
        Me.CMD_COLOR.UseVisualStyleBackColor = true
        '
        'GRID_COLOR
        '
        Me.GRID_COLOR.AllowUserToAddRows = false
        Me.GRID_COLOR.AllowUserToDeleteRows = false
        Me.GRID_COLOR.AllowUserToResizeColumns = false
        Me.GRID_COLOR.AllowUserToResizeRows = false
        Me.GRID_COLOR.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_COLOR.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_COLOR.Location = New System.Drawing.Point(6, 44)
        Me.GRID_COLOR.Name = "GRID_COLOR"
        Me.GRID_COLOR.ReadOnly = true
        Me.GRID_COLOR.RowHeadersVisible = false
        Me.GRID_COLOR.Size = New System.Drawing.Size(445, 397)
        Me.GRID_COLOR.TabIndex = 567
        '
        'TP_EXPLORACION
        '
        Me.TP_EXPLORACION.Controls.Add(Me.CMD_EXPLORACION)
        Me.TP_EXPLORACION.Controls.Add(Me.GRID_EXPLORACION)
        Me.TP_EXPLORACION.ForeColor = System.Drawing.Color.White
        Me.TP_EXPLORACION.Location = New System.Drawing.Point(4, 46)
        Me.TP_EXPLORACION.Name = "TP_EXPLORACION"
        Me.TP_EXPLORACION.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_EXPLORACION.Size = New System.Drawing.Size(457, 426)
        Me.TP_EXPLORACION.TabIndex = 18
        Me.TP_EXPLORACION.Text = "Exploracion"
        Me.TP_EXPLORACION.UseVisualStyleBackColor = true
        '
        'CMD_EXPLORACION
        '
        Me.CMD_EXPLORACION.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_EXPLORACION.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_EXPLORACION.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_EXPLORACION.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_EXPLORACION.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
        Me.CMD_EXPLORACION.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_EXPLORACION.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CMD_EXPLORACION.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.CMD_EXPLORACION.Location = New System.Drawing.Point(6, 6)
        Me.CMD_EXPLORACION.Name = "CMD_EXPLORACION"
        Me.CMD_EXPLORACION.Size = New System.Drawing.Size(222, 32)
        Me.CMD_EXPLORACION.TabIndex = 568
        Me.CMD_EXPLORACION.TabStop = false
        Me.CMD_EXPLORACION.Text = "Nueva ficha de Exploracion"
        Me.CMD_EXPLORACION.UseVisualStyleBackColor = true
        '
        'GRID_EXPLORACION
        '
        Me.GRID_EXPLORACION.AllowUserToAddRows = false
        Me.GRID_EXPLORACION.AllowUserToDeleteRows = false
        Me.GRID_EXPLORACION.AllowUserToResizeColumns = false
        Me.GRID_EXPLORACION.AllowUserToResizeRows = false
        Me.GRID_EXPLORACION.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_EXPLORACION.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_EXPLORACION.Location = New System.Drawing.Point(6, 44)
        Me.GRID_EXPLORACION.Name = "GRID_EXPLORACION"
        Me.GRID_EXPLORACION.ReadOnly = true
        Me.GRID_EXPLORACION.RowHeadersVisible = false
        Me.GRID_EXPLORACION.Size = New System.Drawing.Size(445, 397)
        Me.GRID_EXPLORACION.TabIndex = 567
        '
        'TP_MEDIDAS
        '
        Me.TP_MEDIDAS.Controls.Add(Me.CMD_MEDIDAS)
        Me.TP_MEDIDAS.Controls.Add(Me.GRID_MEDIDAS)
        Me.TP_MEDIDAS.ForeColor = System.Drawing.Color.White
        Me.TP_MEDIDAS.Location = New System.Drawing.Point(4, 46)
        Me.TP_MEDIDAS.Name = "TP_MEDIDAS"
        Me.TP_MEDIDAS.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_MEDIDAS.Size = New System.Drawing.Size(457, 426)
        Me.TP_MEDIDAS.TabIndex = 19
        Me.TP_MEDIDAS.Text = "Medidas"
        Me.TP_MEDIDAS.UseVisualStyleBackColor = true
        '
        'CMD_MEDIDAS
        '
        Me.CMD_MEDIDAS.BackColor = System.Drawing.Color.CornflowerBlue
        Me.CMD_MEDIDAS.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_MEDIDAS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_MEDIDAS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_MEDIDAS.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_MEDIDAS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
        Me.CMD_MEDIDAS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_MEDIDAS.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CMD_MEDIDAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.CMD_MEDIDAS.Location = New System.Drawing.Point(6, 6)
        Me.CMD_MEDIDAS.Name = "CMD_MEDIDAS"
        Me.CMD_MEDIDAS.Size = New System.Drawing.Size(202, 32)
        Me.CMD_MEDIDAS.TabIndex = 568
        Me.CMD_MEDIDAS.TabStop = false
        Me.CMD_MEDIDAS.Text = "Nueva ficha de Medidas"
        Me.CMD_MEDIDAS.UseVisualStyleBackColor = false
        '
        'GRID_MEDIDAS
        '
        Me.GRID_MEDIDAS.AllowUserToAddRows = false
        Me.GRID_MEDIDAS.AllowUserToDeleteRows = false
        Me.GRID_MEDIDAS.AllowUserToResizeColumns = false
        Me.GRID_MEDIDAS.AllowUserToResizeRows = false
        Me.GRID_MEDIDAS.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_MEDIDAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_MEDIDAS.Location = New System.Drawing.Point(6, 44)
        Me.GRID_MEDIDAS.Name = "GRID_MEDIDAS"
        Me.GRID_MEDIDAS.ReadOnly = true
        Me.GRID_MEDIDAS.RowHeadersVisible = false
        Me.GRID_MEDIDAS.Size = New System.Drawing.Size(445, 397)
        Me.GRID_MEDIDAS.TabIndex = 567
        '
        'TP_PIEL
        '
        Me.TP_PIEL.Controls.Add(Me.CMD_PIEL)
        Me.TP_PIEL.Controls.Add(Me.GRID_PIEL)
        Me.TP_PIEL.ForeColor = System.Drawing.Color.White
        Me.TP_PIEL.Location = New System.Drawing.Point(4, 46)
        Me.TP_PIEL.Name = "TP_PIEL"
        Me.TP_PIEL.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_PIEL.Size = New System.Drawing.Size(457, 426)
        Me.TP_PIEL.TabIndex = 20
        Me.TP_PIEL.Text = "Piel"
        Me.TP_PIEL.UseVisualStyleBackColor = true
        '
        'CMD_PIEL
        '
        Me.CMD_PIEL.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_PIEL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_PIEL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_PIEL.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_PIEL.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
        Me.CMD_PIEL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_PIEL.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CMD_PIEL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.CMD_PIEL.Location = New System.Drawing.Point(6, 6)
        Me.CMD_PIEL.Name = "CMD_PIEL"
        Me.CMD_PIEL.Size = New System.Drawing.Size(275, 32)
        Me.CMD_PIEL.TabIndex = 568
        Me.CMD_PIEL.TabStop = false
        Me.CMD_PIEL.Text = "Nueva ficha de diagnóstico de piel"
        Me.CMD_PIEL.UseVisualStyleBackColor = true
        '
        'GRID_PIEL
        '
        Me.GRID_PIEL.AllowUserToAddRows = false
        Me.GRID_PIEL.AllowUserToDeleteRows = false
        Me.GRID_PIEL.AllowUserToResizeColumns = false
        Me.GRID_PIEL.AllowUserToResizeRows = false
        Me.GRID_PIEL.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_PIEL.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_PIEL.Location = New System.Drawing.Point(6, 44)
        Me.GRID_PIEL.Name = "GRID_PIEL"
        Me.GRID_PIEL.ReadOnly = true
        Me.GRID_PIEL.RowHeadersVisible = false
        Me.GRID_PIEL.Size = New System.Drawing.Size(445, 397)
        Me.GRID_PIEL.TabIndex = 567
        '
        'TP_LASER
        '
        Me.TP_LASER.Controls.Add(Me.CMD_LASER)
        Me.TP_LASER.Controls.Add(Me.GRID_LASER)
        Me.TP_LASER.ForeColor = System.Drawing.Color.White
        Me.TP_LASER.Location = New System.Drawing.Point(4, 46)
        Me.TP_LASER.Name = "TP_LASER"
        Me.TP_LASER.Size = New System.Drawing.Size(457, 426)
        Me.TP_LASER.TabIndex = 21
        Me.TP_LASER.Text = "Laser"
        Me.TP_LASER.UseVisualStyleBackColor = true
        '
        'CMD_LASER
        '
        Me.CMD_LASER.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_LASER.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_LASER.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_LASER.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_LASER.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
        Me.CMD_LASER.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_LASER.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CMD_LASER.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.CMD_LASER.Location = New System.Drawing.Point(6, 6)
        Me.CMD_LASER.Name = "CMD_LASER"
        Me.CMD_LASER.Size = New System.Drawing.Size(178, 32)
        Me.CMD_LASER.TabIndex = 568
        Me.CMD_LASER.TabStop = false
        Me.CMD_LASER.Text = "Nueva ficha de laser"
        Me.CMD_LASER.UseVisualStyleBackColor = true
        '
        'GRID_LASER
        '
        Me.GRID_LASER.AllowUserToAddRows = false
        Me.GRID_LASER.AllowUserToDeleteRows = false
        Me.GRID_LASER.AllowUserToResizeColumns = false
        Me.GRID_LASER.AllowUserToResizeRows = false
        Me.GRID_LASER.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_LASER.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_LASER.Location = New System.Drawing.Point(6, 44)
        Me.GRID_LASER.Name = "GRID_LASER"
        Me.GRID_LASER.ReadOnly = true
        Me.GRID_LASER.RowHeadersVisible = false
        Me.GRID_LASER.Size = New System.Drawing.Size(445, 399)
        Me.GRID_LASER.TabIndex = 567
        '
        'TP_DOCUMENTOS
        '
        Me.TP_DOCUMENTOS.Controls.Add(Me.CMD_ABRIR_CARPETA)
        Me.TP_DOCUMENTOS.Controls.Add(Me.GRID_DOCUMENTOS)
        Me.TP_DOCUMENTOS.Controls.Add(Me.TXT_BUSCAR)
        Me.TP_DOCUMENTOS.Controls.Add(Me.CMD_BUSCAR)
        Me.TP_DOCUMENTOS.ForeColor = System.Drawing.Color.White
        Me.TP_DOCUMENTOS.Location = New System.Drawing.Point(4, 46)
        Me.TP_DOCUMENTOS.Name = "TP_DOCUMENTOS"
        Me.TP_DOCUMENTOS.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_DOCUMENTOS.Size = New System.Drawing.Size(457, 426)
        Me.TP_DOCUMENTOS.TabIndex = 13
        Me.TP_DOCUMENTOS.Text = "Documentos"
        Me.TP_DOCUMENTOS.UseVisualStyleBackColor = true
        '
        'CMD_ABRIR_CARPETA
        '
        Me.CMD_ABRIR_CARPETA.BackgroundImage = CType(resources.GetObject("CMD_ABRIR_CARPETA.BackgroundImage"),System.Drawing.Image)
        Me.CMD_ABRIR_CARPETA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_ABRIR_CARPETA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_ABRIR_CARPETA.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_ABRIR_CARPETA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
        Me.CMD_ABRIR_CARPETA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_ABRIR_CARPETA.Font = New System.Drawing.Font("Tahoma", 12!)
        Me.CMD_ABRIR_CARPETA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.CMD_ABRIR_CARPETA.Location = New System.Drawing.Point(6, 6)
        Me.CMD_ABRIR_CARPETA.Name = "CMD_ABRIR_CARPETA"
        Me.CMD_ABRIR_CARPETA.Size = New System.Drawing.Size(172, 31)
        Me.CMD_ABRIR_CARPETA.TabIndex = 561
        Me.CMD_ABRIR_CARPETA.TabStop = false
        Me.CMD_ABRIR_CARPETA.Text = "Abrir carpeta documentos"
        Me.CMD_ABRIR_CARPETA.UseVisualStyleBackColor = false
        '
        'GRID_DOCUMENTOS
        '
        Me.GRID_DOCUMENTOS.AllowUserToAddRows = false
        Me.GRID_DOCUMENTOS.AllowUserToDeleteRows = false
        Me.GRID_DOCUMENTOS.AllowUserToResizeColumns = false
        Me.GRID_DOCUMENTOS.AllowUserToResizeRows = false
        Me.GRID_DOCUMENTOS.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GRID_DOCUMENTOS.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_DOCUMENTOS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_DOCUMENTOS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IMAGEN, Me.NOMBRE, Me.RUTA})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 12!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_DOCUMENTOS.DefaultCellStyle = DataGridViewCellStyle1
        Me.GRID_DOCUMENTOS.GridColor = System.Drawing.Color.Ivory
        Me.GRID_DOCUMENTOS.Location = New System.Drawing.Point(6, 76)
        Me.GRID_DOCUMENTOS.Name = "GRID_DOCUMENTOS"
        Me.GRID_DOCUMENTOS.ReadOnly = true
        Me.GRID_DOCUMENTOS.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.GRID_DOCUMENTOS.RowHeadersVisible = false
        Me.GRID_DOCUMENTOS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GRID_DOCUMENTOS.Size = New System.Drawing.Size(445, 344)
        Me.GRID_DOCUMENTOS.TabIndex = 560
        '
        'IMAGEN
        '
        Me.IMAGEN.HeaderText = ""
        Me.IMAGEN.Name = "IMAGEN"
        Me.IMAGEN.ReadOnly = true
        Me.IMAGEN.Width = 40
        '
        'NOMBRE
        '
        Me.NOMBRE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NOMBRE.HeaderText = "NOMBRE"
        Me.NOMBRE.Name = "NOMBRE"
        Me.NOMBRE.ReadOnly = true
        '
        'RUTA
        '
        Me.RUTA.HeaderText = "RUTA"
        Me.RUTA.Name = "RUTA"
        Me.RUTA.ReadOnly = true
        Me.RUTA.Visible = false
        '
        'TXT_BUSCAR
        '
        Me.TXT_BUSCAR.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_BUSCAR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_BUSCAR.Enabled = false
        Me.TXT_BUSCAR.Font = New System.Drawing.Font("Tahoma", 12!)
        Me.TXT_BUSCAR.Location = New System.Drawing.Point(6, 43)
        Me.TXT_BUSCAR.MaxLength = 100
        Me.TXT_BUSCAR.Name = "TXT_BUSCAR"
        Me.TXT_BUSCAR.Size = New System.Drawing.Size(445, 27)
        Me.TXT_BUSCAR.TabIndex = 559
        '
        'CMD_BUSCAR
        '
        Me.CMD_BUSCAR.BackgroundImage = CType(resources.GetObject("CMD_BUSCAR.BackgroundImage"),System.Drawing.Image)
        Me.CMD_BUSCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_BUSCAR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_BUSCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_BUSCAR.Font = New System.Drawing.Font("Tahoma", 12!)
        Me.CMD_BUSCAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.CMD_BUSCAR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMD_BUSCAR.Location = New System.Drawing.Point(184, 6)
        Me.CMD_BUSCAR.Name = "CMD_BUSCAR"
        Me.CMD_BUSCAR.Size = New System.Drawing.Size(110, 31)
        Me.CMD_BUSCAR.TabIndex = 558
        Me.CMD_BUSCAR.TabStop = false
        Me.CMD_BUSCAR.Text = "Buscar"
        Me.CMD_BUSCAR.UseVisualStyleBackColor = true
        '
        'TP_PUNTOS
        '
        Me.TP_PUNTOS.Controls.Add(Me.Label16)
        Me.TP_PUNTOS.Controls.Add(Me.CMD_CANJEAR)
        Me.TP_PUNTOS.Controls.Add(Me.Label20)
        Me.TP_PUNTOS.Controls.Add(Me.Label19)
        Me.TP_PUNTOS.Controls.Add(Me.TXT_PUNTOS)
        Me.TP_PUNTOS.Controls.Add(Me.DTP_FECHA_CANJEAR)
        Me.TP_PUNTOS.Controls.Add(Me.Label18)
        Me.TP_PUNTOS.Controls.Add(Me.TXT_TOTAL_PUNTOS)
        Me.TP_PUNTOS.Controls.Add(Me.Label17)
        Me.TP_PUNTOS.Controls.Add(Me.DTP_FECHA_PUNTOS)
        Me.TP_PUNTOS.Controls.Add(Me.CHK_ACTIVAR)
        Me.TP_PUNTOS.Controls.Add(Me.GRID_PUNTOS)
        Me.TP_PUNTOS.ForeColor = System.Drawing.Color.White
        Me.TP_PUNTOS.Location = New System.Drawing.Point(4, 46)
        Me.TP_PUNTOS.Name = "TP_PUNTOS"
        Me.TP_PUNTOS.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_PUNTOS.Size = New System.Drawing.Size(457, 426)
        Me.TP_PUNTOS.TabIndex = 11
        Me.TP_PUNTOS.Text = "Puntos"
        Me.TP_PUNTOS.UseVisualStyleBackColor = true
        '
        'Label16
        '
        Me.Label16.AutoSize = true
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 12!)
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(279, 10)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(55, 19)
        Me.Label16.TabIndex = 574
        Me.Label16.Text = "Fecha:"
        '
        'CMD_CANJEAR
        '
        Me.CMD_CANJEAR.BackColor = System.Drawing.Color.Transparent
        Me.CMD_CANJEAR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_CANJEAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_CANJEAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_CANJEAR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_CANJEAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
        Me.CMD_CANJEAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_CANJEAR.Font = New System.Drawing.Font("Tahoma", 12!)
        Me.CMD_CANJEAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.CMD_CANJEAR.Location = New System.Drawing.Point(344, 410)
        Me.CMD_CANJEAR.Name = "CMD_CANJEAR"
        Me.CMD_CANJEAR.Size = New System.Drawing.Size(108, 35)
        Me.CMD_CANJEAR.TabIndex = 569
        Me.CMD_CANJEAR.TabStop = false
        Me.CMD_CANJEAR.Text = "Canjear"
        Me.CMD_CANJEAR.UseVisualStyleBackColor = false
        '
        'Label20
        '
        Me.Label20.AutoSize = true
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 12!)
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(130, 399)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(57, 19)
        Me.Label20.TabIndex = 573
        Me.Label20.Text = "Puntos"
        '
        'Label19
        '
        Me.Label19.AutoSize = true
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 12!)
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(4, 399)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(49, 19)
        Me.Label19.TabIndex = 572
        Me.Label19.Text = "Fecha"
        '
        'TXT_PUNTOS
        '
        Me.TXT_PUNTOS.AcceptsTab = true
        Me.TXT_PUNTOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PUNTOS.Font = New System.Drawing.Font("Tahoma", 12!)
        Me.TXT_PUNTOS.Location = New System.Drawing.Point(133, 418)
        Me.TXT_PUNTOS.MaxLength = 5
        Me.TXT_PUNTOS.Name = "TXT_PUNTOS"
        Me.TXT_PUNTOS.Size = New System.Drawing.Size(88, 27)
        Me.TXT_PUNTOS.TabIndex = 568
        '
        'DTP_FECHA_CANJEAR
        '
        Me.DTP_FECHA_CANJEAR.Font = New System.Drawing.Font("Tahoma", 12!)
        Me.DTP_FECHA_CANJEAR.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_FECHA_CANJEAR.Location = New System.Drawing.Point(7, 418)
        Me.DTP_FECHA_CANJEAR.Name = "DTP_FECHA_CANJEAR"
        Me.DTP_FECHA_CANJEAR.Size = New System.Drawing.Size(120, 27)
        Me.DTP_FECHA_CANJEAR.TabIndex = 567
        Me.DTP_FECHA_CANJEAR.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'Label18
        '
        Me.Label18.AutoSize = true
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 12!)
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(315, 46)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(45, 19)
        Me.Label18.TabIndex = 571
        Me.Label18.Text = "Total"
        '
        'TXT_TOTAL_PUNTOS
        '
        Me.TXT_TOTAL_PUNTOS.AcceptsTab = true
        Me.TXT_TOTAL_PUNTOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TOTAL_PUNTOS.Enabled = false
        Me.TXT_TOTAL_PUNTOS.Font = New System.Drawing.Font("Tahoma", 12!)
        Me.TXT_TOTAL_PUNTOS.Location = New System.Drawing.Point(363, 40)
        Me.TXT_TOTAL_PUNTOS.MaxLength = 5
        Me.TXT_TOTAL_PUNTOS.Name = "TXT_TOTAL_PUNTOS"
        Me.TXT_TOTAL_PUNTOS.ReadOnly = true
        Me.TXT_TOTAL_PUNTOS.Size = New System.Drawing.Size(88, 27)
        Me.TXT_TOTAL_PUNTOS.TabIndex = 565
        Me.TXT_TOTAL_PUNTOS.TabStop = false
        '
        'Label17
        '
        Me.Label17.AutoSize = true
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 12!)
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(7, 46)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(149, 19)
        Me.Label17.TabIndex = 570
        Me.Label17.Text = "Resumen de puntos"
        '
        'DTP_FECHA_PUNTOS
        '
        Me.DTP_FECHA_PUNTOS.Font = New System.Drawing.Font("Tahoma", 12!)
        Me.DTP_FECHA_PUNTOS.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_FECHA_PUNTOS.Location = New System.Drawing.Point(340, 7)
        Me.DTP_FECHA_PUNTOS.Name = "DTP_FECHA_PUNTOS"
        Me.DTP_FECHA_PUNTOS.Size = New System.Drawing.Size(111, 27)
        Me.DTP_FECHA_PUNTOS.TabIndex = 564
        Me.DTP_FECHA_PUNTOS.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'CHK_ACTIVAR
        '
        Me.CHK_ACTIVAR.AutoSize = true
        Me.CHK_ACTIVAR.BackColor = System.Drawing.Color.Transparent
        Me.CHK_ACTIVAR.Font = New System.Drawing.Font("Tahoma", 12!)
        Me.CHK_ACTIVAR.ForeColor = System.Drawing.Color.White
        Me.CHK_ACTIVAR.Location = New System.Drawing.Point(7, 9)
        Me.CHK_ACTIVAR.Name = "CHK_ACTIVAR"
        Me.CHK_ACTIVAR.Size = New System.Drawing.Size(226, 23)
        Me.CHK_ACTIVAR.TabIndex = 563
        Me.CHK_ACTIVAR.Text = "Activar programa de puntos"
        Me.CHK_ACTIVAR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHK_ACTIVAR.UseVisualStyleBackColor = false
        '
        'GRID_PUNTOS
        '
        Me.GRID_PUNTOS.AllowUserToAddRows = false
        Me.GRID_PUNTOS.AllowUserToDeleteRows = false
        Me.GRID_PUNTOS.AllowUserToResizeColumns = false
        Me.GRID_PUNTOS.AllowUserToResizeRows = false
        Me.GRID_PUNTOS.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_PUNTOS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_PUNTOS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ELIMINAR})
        Me.GRID_PUNTOS.Location = New System.Drawing.Point(6, 73)
        Me.GRID_PUNTOS.Name = "GRID_PUNTOS"
        Me.GRID_PUNTOS.ReadOnly = true
        Me.GRID_PUNTOS.RowHeadersVisible = false
        Me.GRID_PUNTOS.Size = New System.Drawing.Size(445, 323)
        Me.GRID_PUNTOS.TabIndex = 566
        Me.GRID_PUNTOS.TabStop = false
        '
        'ELIMINAR
        '
        Me.ELIMINAR.HeaderText = ""
        Me.ELIMINAR.Name = "ELIMINAR"
        Me.ELIMINAR.ReadOnly = true
        Me.ELIMINAR.Text = "E"
        Me.ELIMINAR.UseColumnTextForButtonValue = true
        Me.ELIMINAR.Width = 35
        '
        'FRM_CLIENTES_DETALLE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158,Byte),Integer), CType(CType(196,Byte),Integer), CType(CType(243,Byte),Integer))
        Me.ClientSize = New System.Drawing.Size(1002, 558)
        Me.ControlBox = false
        Me.Controls.Add(Me.CMD_POBLACIONES)
        Me.Controls.Add(Me.TXT_SMS)
        Me.Controls.Add(Me.TXT_TELEFONO)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TXT_EDAD)
        Me.Controls.Add(Me.CMD_ENVIAR_SMS)
        Me.Controls.Add(Me.CMD_VER_CITA)
        Me.Controls.Add(Me.TAB_FICHAS)
        Me.Controls.Add(Me.TXT_POBLACION)
        Me.Controls.Add(Me.TXT_PROVINCIA)
        Me.Controls.Add(Me.CMD_CITA)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TXT_EMAIL)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TXT_CODIGO_POSTAL)
        Me.Controls.Add(Me.TXT_DOMICILIO)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CHK_ENVIAR)
        Me.Controls.Add(Me.TXT_CODIGO)
        Me.Controls.Add(Me.DTP_FECHA_NACIMIENTO)
        Me.Controls.Add(Me.TXT_NOMBRE)
        Me.Controls.Add(Me.TXT_APELLIDOS)
        Me.Controls.Add(Me.TXT_DNI)
        Me.Controls.Add(Me.TXT_OBSERVACIONES)
        Me.Controls.Add(Me.CMB_SEXO)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_CLIENTES_DETALLE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Añadir o modificar Cliente"
        Me.TST_BOTONERA.ResumeLayout(false)
        Me.TST_BOTONERA.PerformLayout
        Me.TAB_FICHAS.ResumeLayout(false)
        Me.TP_TICKETS.ResumeLayout(false)
        CType(Me.GRID_TICKETS,System.ComponentModel.ISupportInitialize).EndInit
        Me.TP_DEUDAS.ResumeLayout(false)
        CType(Me.GRID_DEUDAS,System.ComponentModel.ISupportInitialize).EndInit
        Me.TP_BONOS.ResumeLayout(false)
        CType(Me.GRID_BONOS,System.ComponentModel.ISupportInitialize).EndInit
        Me.TP_OPTOMETRIA.ResumeLayout(false)
        CType(Me.GRID_OPTOMETRIA,System.ComponentModel.ISupportInitialize).EndInit
        Me.TP_LENTILLAS.ResumeLayout(false)
        CType(Me.GRID_LENTILLAS,System.ComponentModel.ISupportInitialize).EndInit
        Me.TP_COLOR.ResumeLayout(false)
        CType(Me.GRID_COLOR,System.ComponentModel.ISupportInitialize).EndInit
        Me.TP_EXPLORACION.ResumeLayout(false)
        CType(Me.GRID_EXPLORACION,System.ComponentModel.ISupportInitialize).EndInit
        Me.TP_MEDIDAS.ResumeLayout(false)
        CType(Me.GRID_MEDIDAS,System.ComponentModel.ISupportInitialize).EndInit
        Me.TP_PIEL.ResumeLayout(false)
        CType(Me.GRID_PIEL,System.ComponentModel.ISupportInitialize).EndInit
        Me.TP_LASER.ResumeLayout(false)
        CType(Me.GRID_LASER,System.ComponentModel.ISupportInitialize).EndInit
        Me.TP_DOCUMENTOS.ResumeLayout(false)
        Me.TP_DOCUMENTOS.PerformLayout
        CType(Me.GRID_DOCUMENTOS,System.ComponentModel.ISupportInitialize).EndInit
        Me.TP_PUNTOS.ResumeLayout(false)
        Me.TP_PUNTOS.PerformLayout
        CType(Me.GRID_PUNTOS,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

End Class
