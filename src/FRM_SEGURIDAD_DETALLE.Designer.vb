Partial Class FRM_SEGURIDAD_DETALLE
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TXT_PASSWORD = New System.Windows.Forms.TextBox()
        Me.TXT_CONFIRMAR = New System.Windows.Forms.TextBox()
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_ELIMINAR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.TXT_USUARIO = New System.Windows.Forms.TextBox()
        Me.PNL_TABLAS_PRINCIPALES = New System.Windows.Forms.Panel()
        Me.CHK_AUXILIARES2 = New System.Windows.Forms.CheckBox()
        Me.CHK_AUXILIARES1 = New System.Windows.Forms.CheckBox()
        Me.CHK_STOCK2 = New System.Windows.Forms.CheckBox()
        Me.CHK_STOCK1 = New System.Windows.Forms.CheckBox()
        Me.CHK_REFERENCIAS2 = New System.Windows.Forms.CheckBox()
        Me.CHK_REFERENCIAS1 = New System.Windows.Forms.CheckBox()
        Me.CHK_PROVEEDORES2 = New System.Windows.Forms.CheckBox()
        Me.CHK_PROVEEDORES1 = New System.Windows.Forms.CheckBox()
        Me.CHK_CLIENTES2 = New System.Windows.Forms.CheckBox()
        Me.CHK_CLIENTES1 = New System.Windows.Forms.CheckBox()
        Me.CHK_DIETARIO2 = New System.Windows.Forms.CheckBox()
        Me.CHK_DIETARIO1 = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.PNL_CONFIGURACIONES = New System.Windows.Forms.Panel()
        Me.CHK_CONFIGIMPRESORA2 = New System.Windows.Forms.CheckBox()
        Me.CHK_CONFIGIMPRESORA1 = New System.Windows.Forms.CheckBox()
        Me.CHK_DATOSEMPRESA2 = New System.Windows.Forms.CheckBox()
        Me.CHK_DATOSEMPRESA1 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.PNL_VENTAS = New System.Windows.Forms.Panel()
        Me.CHK_TOTALCAJA2 = New System.Windows.Forms.CheckBox()
        Me.CHK_TOTALCAJA1 = New System.Windows.Forms.CheckBox()
        Me.CHK_GASTOS2 = New System.Windows.Forms.CheckBox()
        Me.CHK_GASTOS1 = New System.Windows.Forms.CheckBox()
        Me.CHK_DEUDAS2 = New System.Windows.Forms.CheckBox()
        Me.CHK_DEUDAS1 = New System.Windows.Forms.CheckBox()
        Me.CHK_FACTURAS2 = New System.Windows.Forms.CheckBox()
        Me.CHK_FACTURAS1 = New System.Windows.Forms.CheckBox()
        Me.CHK_TICKETS2 = New System.Windows.Forms.CheckBox()
        Me.CHK_TICKETS1 = New System.Windows.Forms.CheckBox()
        Me.CHK_PRESUPUESTOS2 = New System.Windows.Forms.CheckBox()
        Me.CHK_PRESUPUESTOS1 = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.PNL_COMPRAS = New System.Windows.Forms.Panel()
        Me.CHK_VENCIMIENTOS2 = New System.Windows.Forms.CheckBox()
        Me.CHK_VENCIMIENTOS1 = New System.Windows.Forms.CheckBox()
        Me.CHK_FACPROVEEDOR2 = New System.Windows.Forms.CheckBox()
        Me.CHK_FACPROVEEDOR1 = New System.Windows.Forms.CheckBox()
        Me.CHK_PEDIDOS2 = New System.Windows.Forms.CheckBox()
        Me.CHK_PEDIDOS1 = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PNL_LISTADOS = New System.Windows.Forms.Panel()
        Me.CHK_ANALISIS2 = New System.Windows.Forms.CheckBox()
        Me.CHK_ANALISIS1 = New System.Windows.Forms.CheckBox()
        Me.CHK_RENDIMIENTO2 = New System.Windows.Forms.CheckBox()
        Me.CHK_RENDIMIENTO1 = New System.Windows.Forms.CheckBox()
        Me.CHK_LISTADOS2 = New System.Windows.Forms.CheckBox()
        Me.CHK_LISTADOS1 = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.PNL_SMS = New System.Windows.Forms.Panel()
        Me.CHK_ENVIARPROMO2 = New System.Windows.Forms.CheckBox()
        Me.CHK_ENVIARPROMO1 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CHK_VENTACRUZADA2 = New System.Windows.Forms.CheckBox()
        Me.CHK_VENTACRUZADA1 = New System.Windows.Forms.CheckBox()
        Me.CHK_PUNTOS2 = New System.Windows.Forms.CheckBox()
        Me.CHK_PUNTOS1 = New System.Windows.Forms.CheckBox()
        Me.CHK_ENVIARCITAS2 = New System.Windows.Forms.CheckBox()
        Me.CHK_ENVIARCITAS1 = New System.Windows.Forms.CheckBox()
        Me.CHK_ENVIARCUMPLE2 = New System.Windows.Forms.CheckBox()
        Me.CHK_ENVIARCUMPLE1 = New System.Windows.Forms.CheckBox()
        Me.CHK_CONFIGSMS2 = New System.Windows.Forms.CheckBox()
        Me.CHK_CONFIGSMS1 = New System.Windows.Forms.CheckBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.PNL_OTROS = New System.Windows.Forms.Panel()
        Me.CHK_DATOSCLIENTES2 = New System.Windows.Forms.CheckBox()
        Me.CHK_DATOSCLIENTES1 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CHK_VERSOLOHOY2 = New System.Windows.Forms.CheckBox()
        Me.CHK_VERSOLOHOY1 = New System.Windows.Forms.CheckBox()
        Me.CHK_CAJA2FECHAS2 = New System.Windows.Forms.CheckBox()
        Me.CHK_CAJA2FECHAS1 = New System.Windows.Forms.CheckBox()
        Me.CHK_ELIMINARADMIN2 = New System.Windows.Forms.CheckBox()
        Me.CHK_ELIMINARADMIN1 = New System.Windows.Forms.CheckBox()
        Me.CHK_SOLOLECTURA2 = New System.Windows.Forms.CheckBox()
        Me.CHK_SOLOLECTURA1 = New System.Windows.Forms.CheckBox()
        Me.CHK_OCULTARPVC2 = New System.Windows.Forms.CheckBox()
        Me.CHK_OCULTARPVC1 = New System.Windows.Forms.CheckBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.PNL_DATOS_ACCESO = New System.Windows.Forms.Panel()
        Me.CMB_EMPLEADO = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.TST_BOTONERA.SuspendLayout()
        Me.PNL_TABLAS_PRINCIPALES.SuspendLayout()
        Me.PNL_CONFIGURACIONES.SuspendLayout()
        Me.PNL_VENTAS.SuspendLayout()
        Me.PNL_COMPRAS.SuspendLayout()
        Me.PNL_LISTADOS.SuspendLayout()
        Me.PNL_SMS.SuspendLayout()
        Me.PNL_OTROS.SuspendLayout()
        Me.PNL_DATOS_ACCESO.SuspendLayout()
        Me.SuspendLayout()
        '
        'TXT_PASSWORD
        '
        Me.TXT_PASSWORD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PASSWORD.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.TXT_PASSWORD.Location = New System.Drawing.Point(82, 53)
        Me.TXT_PASSWORD.MaxLength = 20
        Me.TXT_PASSWORD.Name = "TXT_PASSWORD"
        Me.TXT_PASSWORD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TXT_PASSWORD.Size = New System.Drawing.Size(190, 20)
        Me.TXT_PASSWORD.TabIndex = 1
        '
        'TXT_CONFIRMAR
        '
        Me.TXT_CONFIRMAR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CONFIRMAR.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.TXT_CONFIRMAR.Location = New System.Drawing.Point(82, 78)
        Me.TXT_CONFIRMAR.MaxLength = 20
        Me.TXT_CONFIRMAR.Name = "TXT_CONFIRMAR"
        Me.TXT_CONFIRMAR.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TXT_CONFIRMAR.Size = New System.Drawing.Size(190, 20)
        Me.TXT_CONFIRMAR.TabIndex = 2
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_GUARDAR, Me.CMD_ELIMINAR, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripButton1, Me.ToolStripLabel4})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(894, 43)
        Me.TST_BOTONERA.TabIndex = 549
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 43)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton2.Image = My.Resources.Iconos.calendar_48x48
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(163, 40)
        Me.ToolStripButton2.Text = "Desactivar Todo"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton1.Image = My.Resources.Iconos.calendar_48x48
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(140, 40)
        Me.ToolStripButton1.Text = "Activar Todo"
        '
        'TXT_USUARIO
        '
        Me.TXT_USUARIO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_USUARIO.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.TXT_USUARIO.Location = New System.Drawing.Point(82, 28)
        Me.TXT_USUARIO.MaxLength = 50
        Me.TXT_USUARIO.Name = "TXT_USUARIO"
        Me.TXT_USUARIO.Size = New System.Drawing.Size(190, 20)
        Me.TXT_USUARIO.TabIndex = 0
        '
        'PNL_TABLAS_PRINCIPALES
        '
        Me.PNL_TABLAS_PRINCIPALES.BackColor = System.Drawing.Color.CornflowerBlue
        Me.PNL_TABLAS_PRINCIPALES.Controls.Add(Me.CHK_AUXILIARES2)
        Me.PNL_TABLAS_PRINCIPALES.Controls.Add(Me.CHK_AUXILIARES1)
        Me.PNL_TABLAS_PRINCIPALES.Controls.Add(Me.CHK_STOCK2)
        Me.PNL_TABLAS_PRINCIPALES.Controls.Add(Me.CHK_STOCK1)
        Me.PNL_TABLAS_PRINCIPALES.Controls.Add(Me.CHK_REFERENCIAS2)
        Me.PNL_TABLAS_PRINCIPALES.Controls.Add(Me.CHK_REFERENCIAS1)
        Me.PNL_TABLAS_PRINCIPALES.Controls.Add(Me.CHK_PROVEEDORES2)
        Me.PNL_TABLAS_PRINCIPALES.Controls.Add(Me.CHK_PROVEEDORES1)
        Me.PNL_TABLAS_PRINCIPALES.Controls.Add(Me.CHK_CLIENTES2)
        Me.PNL_TABLAS_PRINCIPALES.Controls.Add(Me.CHK_CLIENTES1)
        Me.PNL_TABLAS_PRINCIPALES.Controls.Add(Me.CHK_DIETARIO2)
        Me.PNL_TABLAS_PRINCIPALES.Controls.Add(Me.CHK_DIETARIO1)
        Me.PNL_TABLAS_PRINCIPALES.Controls.Add(Me.Label7)
        Me.PNL_TABLAS_PRINCIPALES.Controls.Add(Me.Label6)
        Me.PNL_TABLAS_PRINCIPALES.Controls.Add(Me.Label5)
        Me.PNL_TABLAS_PRINCIPALES.Controls.Add(Me.Label33)
        Me.PNL_TABLAS_PRINCIPALES.Controls.Add(Me.Label46)
        Me.PNL_TABLAS_PRINCIPALES.Controls.Add(Me.Label45)
        Me.PNL_TABLAS_PRINCIPALES.Controls.Add(Me.Label44)
        Me.PNL_TABLAS_PRINCIPALES.Controls.Add(Me.Label43)
        Me.PNL_TABLAS_PRINCIPALES.Controls.Add(Me.Label42)
        Me.PNL_TABLAS_PRINCIPALES.Location = New System.Drawing.Point(12, 199)
        Me.PNL_TABLAS_PRINCIPALES.Name = "PNL_TABLAS_PRINCIPALES"
        Me.PNL_TABLAS_PRINCIPALES.Size = New System.Drawing.Size(287, 185)
        Me.PNL_TABLAS_PRINCIPALES.TabIndex = 1
        '
        'CHK_AUXILIARES2
        '
        Me.CHK_AUXILIARES2.AutoSize = True
        Me.CHK_AUXILIARES2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_AUXILIARES2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_AUXILIARES2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_AUXILIARES2.Location = New System.Drawing.Point(239, 159)
        Me.CHK_AUXILIARES2.Name = "CHK_AUXILIARES2"
        Me.CHK_AUXILIARES2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_AUXILIARES2.TabIndex = 11
        Me.CHK_AUXILIARES2.TabStop = False
        Me.CHK_AUXILIARES2.UseVisualStyleBackColor = False
        '
        'CHK_AUXILIARES1
        '
        Me.CHK_AUXILIARES1.AutoSize = True
        Me.CHK_AUXILIARES1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_AUXILIARES1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_AUXILIARES1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_AUXILIARES1.Location = New System.Drawing.Point(172, 159)
        Me.CHK_AUXILIARES1.Name = "CHK_AUXILIARES1"
        Me.CHK_AUXILIARES1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_AUXILIARES1.TabIndex = 10
        Me.CHK_AUXILIARES1.TabStop = False
        Me.CHK_AUXILIARES1.UseVisualStyleBackColor = False
        '
        'CHK_STOCK2
        '
        Me.CHK_STOCK2.AutoSize = True
        Me.CHK_STOCK2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_STOCK2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_STOCK2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_STOCK2.Location = New System.Drawing.Point(239, 134)
        Me.CHK_STOCK2.Name = "CHK_STOCK2"
        Me.CHK_STOCK2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_STOCK2.TabIndex = 9
        Me.CHK_STOCK2.TabStop = False
        Me.CHK_STOCK2.UseVisualStyleBackColor = False
        '
        'CHK_STOCK1
        '
        Me.CHK_STOCK1.AutoSize = True
        Me.CHK_STOCK1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_STOCK1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_STOCK1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_STOCK1.Location = New System.Drawing.Point(172, 134)
        Me.CHK_STOCK1.Name = "CHK_STOCK1"
        Me.CHK_STOCK1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_STOCK1.TabIndex = 8
        Me.CHK_STOCK1.TabStop = False
        Me.CHK_STOCK1.UseVisualStyleBackColor = False
        '
        'CHK_REFERENCIAS2
        '
        Me.CHK_REFERENCIAS2.AutoSize = True
        Me.CHK_REFERENCIAS2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_REFERENCIAS2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_REFERENCIAS2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_REFERENCIAS2.Location = New System.Drawing.Point(239, 107)
        Me.CHK_REFERENCIAS2.Name = "CHK_REFERENCIAS2"
        Me.CHK_REFERENCIAS2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_REFERENCIAS2.TabIndex = 7
        Me.CHK_REFERENCIAS2.TabStop = False
        Me.CHK_REFERENCIAS2.UseVisualStyleBackColor = False
        '
        'CHK_REFERENCIAS1
        '
        Me.CHK_REFERENCIAS1.AutoSize = True
        Me.CHK_REFERENCIAS1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_REFERENCIAS1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_REFERENCIAS1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_REFERENCIAS1.Location = New System.Drawing.Point(172, 107)
        Me.CHK_REFERENCIAS1.Name = "CHK_REFERENCIAS1"
        Me.CHK_REFERENCIAS1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_REFERENCIAS1.TabIndex = 6
        Me.CHK_REFERENCIAS1.TabStop = False
        Me.CHK_REFERENCIAS1.UseVisualStyleBackColor = False
        '
        'CHK_PROVEEDORES2
        '
        Me.CHK_PROVEEDORES2.AutoSize = True
        Me.CHK_PROVEEDORES2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_PROVEEDORES2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_PROVEEDORES2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_PROVEEDORES2.Location = New System.Drawing.Point(239, 82)
        Me.CHK_PROVEEDORES2.Name = "CHK_PROVEEDORES2"
        Me.CHK_PROVEEDORES2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_PROVEEDORES2.TabIndex = 5
        Me.CHK_PROVEEDORES2.TabStop = False
        Me.CHK_PROVEEDORES2.UseVisualStyleBackColor = False
        '
        'CHK_PROVEEDORES1
        '
        Me.CHK_PROVEEDORES1.AutoSize = True
        Me.CHK_PROVEEDORES1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_PROVEEDORES1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_PROVEEDORES1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_PROVEEDORES1.Location = New System.Drawing.Point(172, 82)
        Me.CHK_PROVEEDORES1.Name = "CHK_PROVEEDORES1"
        Me.CHK_PROVEEDORES1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_PROVEEDORES1.TabIndex = 4
        Me.CHK_PROVEEDORES1.TabStop = False
        Me.CHK_PROVEEDORES1.UseVisualStyleBackColor = False
        '
        'CHK_CLIENTES2
        '
        Me.CHK_CLIENTES2.AutoSize = True
        Me.CHK_CLIENTES2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_CLIENTES2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_CLIENTES2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_CLIENTES2.Location = New System.Drawing.Point(239, 57)
        Me.CHK_CLIENTES2.Name = "CHK_CLIENTES2"
        Me.CHK_CLIENTES2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_CLIENTES2.TabIndex = 3
        Me.CHK_CLIENTES2.TabStop = False
        Me.CHK_CLIENTES2.UseVisualStyleBackColor = False
        '
        'CHK_CLIENTES1
        '
        Me.CHK_CLIENTES1.AutoSize = True
        Me.CHK_CLIENTES1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_CLIENTES1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_CLIENTES1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_CLIENTES1.Location = New System.Drawing.Point(172, 57)
        Me.CHK_CLIENTES1.Name = "CHK_CLIENTES1"
        Me.CHK_CLIENTES1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_CLIENTES1.TabIndex = 2
        Me.CHK_CLIENTES1.TabStop = False
        Me.CHK_CLIENTES1.UseVisualStyleBackColor = False
        '
        'CHK_DIETARIO2
        '
        Me.CHK_DIETARIO2.AutoSize = True
        Me.CHK_DIETARIO2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_DIETARIO2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_DIETARIO2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_DIETARIO2.Location = New System.Drawing.Point(239, 32)
        Me.CHK_DIETARIO2.Name = "CHK_DIETARIO2"
        Me.CHK_DIETARIO2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_DIETARIO2.TabIndex = 1
        Me.CHK_DIETARIO2.TabStop = False
        Me.CHK_DIETARIO2.UseVisualStyleBackColor = False
        '
        'CHK_DIETARIO1
        '
        Me.CHK_DIETARIO1.AutoSize = True
        Me.CHK_DIETARIO1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_DIETARIO1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_DIETARIO1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_DIETARIO1.Location = New System.Drawing.Point(172, 32)
        Me.CHK_DIETARIO1.Name = "CHK_DIETARIO1"
        Me.CHK_DIETARIO1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_DIETARIO1.TabIndex = 0
        Me.CHK_DIETARIO1.TabStop = False
        Me.CHK_DIETARIO1.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(208, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 18)
        Me.Label7.TabIndex = 570
        Me.Label7.Text = "No Acceso"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(146, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 18)
        Me.Label6.TabIndex = 569
        Me.Label6.Text = "Acceso"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(1, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(121, 18)
        Me.Label5.TabIndex = 568
        Me.Label5.Text = "Tablas Principales"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(10, 30)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(56, 18)
        Me.Label33.TabIndex = 614
        Me.Label33.Text = "Dietario"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label46.ForeColor = System.Drawing.Color.White
        Me.Label46.Location = New System.Drawing.Point(10, 55)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(57, 18)
        Me.Label46.TabIndex = 605
        Me.Label46.Text = "Clientes"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label45.ForeColor = System.Drawing.Color.White
        Me.Label45.Location = New System.Drawing.Point(10, 80)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(89, 18)
        Me.Label45.TabIndex = 606
        Me.Label45.Text = "Proveedores"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Location = New System.Drawing.Point(10, 105)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(140, 18)
        Me.Label44.TabIndex = 607
        Me.Label44.Text = "Referencias y bonos"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label43.ForeColor = System.Drawing.Color.White
        Me.Label43.Location = New System.Drawing.Point(10, 131)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(123, 18)
        Me.Label43.TabIndex = 608
        Me.Label43.Text = "Referencias Stock"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label42.ForeColor = System.Drawing.Color.White
        Me.Label42.Location = New System.Drawing.Point(10, 157)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(115, 18)
        Me.Label42.TabIndex = 609
        Me.Label42.Text = "Tablas Auxiliares"
        '
        'PNL_CONFIGURACIONES
        '
        Me.PNL_CONFIGURACIONES.BackColor = System.Drawing.Color.CornflowerBlue
        Me.PNL_CONFIGURACIONES.Controls.Add(Me.CHK_CONFIGIMPRESORA2)
        Me.PNL_CONFIGURACIONES.Controls.Add(Me.CHK_CONFIGIMPRESORA1)
        Me.PNL_CONFIGURACIONES.Controls.Add(Me.CHK_DATOSEMPRESA2)
        Me.PNL_CONFIGURACIONES.Controls.Add(Me.CHK_DATOSEMPRESA1)
        Me.PNL_CONFIGURACIONES.Controls.Add(Me.Label4)
        Me.PNL_CONFIGURACIONES.Controls.Add(Me.Label51)
        Me.PNL_CONFIGURACIONES.Controls.Add(Me.Label52)
        Me.PNL_CONFIGURACIONES.Controls.Add(Me.Label53)
        Me.PNL_CONFIGURACIONES.Controls.Add(Me.Label54)
        Me.PNL_CONFIGURACIONES.Location = New System.Drawing.Point(12, 390)
        Me.PNL_CONFIGURACIONES.Name = "PNL_CONFIGURACIONES"
        Me.PNL_CONFIGURACIONES.Size = New System.Drawing.Size(287, 81)
        Me.PNL_CONFIGURACIONES.TabIndex = 3
        '
        'CHK_CONFIGIMPRESORA2
        '
        Me.CHK_CONFIGIMPRESORA2.AutoSize = True
        Me.CHK_CONFIGIMPRESORA2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_CONFIGIMPRESORA2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_CONFIGIMPRESORA2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_CONFIGIMPRESORA2.Location = New System.Drawing.Point(239, 57)
        Me.CHK_CONFIGIMPRESORA2.Name = "CHK_CONFIGIMPRESORA2"
        Me.CHK_CONFIGIMPRESORA2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_CONFIGIMPRESORA2.TabIndex = 3
        Me.CHK_CONFIGIMPRESORA2.TabStop = False
        Me.CHK_CONFIGIMPRESORA2.UseVisualStyleBackColor = False
        '
        'CHK_CONFIGIMPRESORA1
        '
        Me.CHK_CONFIGIMPRESORA1.AutoSize = True
        Me.CHK_CONFIGIMPRESORA1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_CONFIGIMPRESORA1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_CONFIGIMPRESORA1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_CONFIGIMPRESORA1.Location = New System.Drawing.Point(172, 57)
        Me.CHK_CONFIGIMPRESORA1.Name = "CHK_CONFIGIMPRESORA1"
        Me.CHK_CONFIGIMPRESORA1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_CONFIGIMPRESORA1.TabIndex = 2
        Me.CHK_CONFIGIMPRESORA1.TabStop = False
        Me.CHK_CONFIGIMPRESORA1.UseVisualStyleBackColor = False
        '
        'CHK_DATOSEMPRESA2
        '
        Me.CHK_DATOSEMPRESA2.AutoSize = True
        Me.CHK_DATOSEMPRESA2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_DATOSEMPRESA2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_DATOSEMPRESA2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_DATOSEMPRESA2.Location = New System.Drawing.Point(239, 32)
        Me.CHK_DATOSEMPRESA2.Name = "CHK_DATOSEMPRESA2"
        Me.CHK_DATOSEMPRESA2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_DATOSEMPRESA2.TabIndex = 1
        Me.CHK_DATOSEMPRESA2.TabStop = False
        Me.CHK_DATOSEMPRESA2.UseVisualStyleBackColor = False
        '
        'CHK_DATOSEMPRESA1
        '
        Me.CHK_DATOSEMPRESA1.AutoSize = True
        Me.CHK_DATOSEMPRESA1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_DATOSEMPRESA1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_DATOSEMPRESA1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_DATOSEMPRESA1.Location = New System.Drawing.Point(172, 32)
        Me.CHK_DATOSEMPRESA1.Name = "CHK_DATOSEMPRESA1"
        Me.CHK_DATOSEMPRESA1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_DATOSEMPRESA1.TabIndex = 0
        Me.CHK_DATOSEMPRESA1.TabStop = False
        Me.CHK_DATOSEMPRESA1.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(208, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 18)
        Me.Label4.TabIndex = 570
        Me.Label4.Text = "No Acceso"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label51.ForeColor = System.Drawing.Color.White
        Me.Label51.Location = New System.Drawing.Point(146, 5)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(54, 18)
        Me.Label51.TabIndex = 569
        Me.Label51.Text = "Acceso"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label52.ForeColor = System.Drawing.Color.White
        Me.Label52.Location = New System.Drawing.Point(1, 5)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(109, 18)
        Me.Label52.TabIndex = 568
        Me.Label52.Text = "Configuraciones"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label53.ForeColor = System.Drawing.Color.White
        Me.Label53.Location = New System.Drawing.Point(10, 30)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(129, 18)
        Me.Label53.TabIndex = 614
        Me.Label53.Text = "Datos de Empresa"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label54.ForeColor = System.Drawing.Color.White
        Me.Label54.Location = New System.Drawing.Point(10, 55)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(147, 18)
        Me.Label54.TabIndex = 605
        Me.Label54.Text = "Configurar Impresora"
        '
        'PNL_VENTAS
        '
        Me.PNL_VENTAS.BackColor = System.Drawing.Color.CornflowerBlue
        Me.PNL_VENTAS.Controls.Add(Me.CHK_TOTALCAJA2)
        Me.PNL_VENTAS.Controls.Add(Me.CHK_TOTALCAJA1)
        Me.PNL_VENTAS.Controls.Add(Me.CHK_GASTOS2)
        Me.PNL_VENTAS.Controls.Add(Me.CHK_GASTOS1)
        Me.PNL_VENTAS.Controls.Add(Me.CHK_DEUDAS2)
        Me.PNL_VENTAS.Controls.Add(Me.CHK_DEUDAS1)
        Me.PNL_VENTAS.Controls.Add(Me.CHK_FACTURAS2)
        Me.PNL_VENTAS.Controls.Add(Me.CHK_FACTURAS1)
        Me.PNL_VENTAS.Controls.Add(Me.CHK_TICKETS2)
        Me.PNL_VENTAS.Controls.Add(Me.CHK_TICKETS1)
        Me.PNL_VENTAS.Controls.Add(Me.CHK_PRESUPUESTOS2)
        Me.PNL_VENTAS.Controls.Add(Me.CHK_PRESUPUESTOS1)
        Me.PNL_VENTAS.Controls.Add(Me.Label22)
        Me.PNL_VENTAS.Controls.Add(Me.Label23)
        Me.PNL_VENTAS.Controls.Add(Me.Label24)
        Me.PNL_VENTAS.Controls.Add(Me.Label25)
        Me.PNL_VENTAS.Controls.Add(Me.Label26)
        Me.PNL_VENTAS.Controls.Add(Me.Label27)
        Me.PNL_VENTAS.Controls.Add(Me.Label28)
        Me.PNL_VENTAS.Controls.Add(Me.Label32)
        Me.PNL_VENTAS.Controls.Add(Me.Label41)
        Me.PNL_VENTAS.Location = New System.Drawing.Point(303, 64)
        Me.PNL_VENTAS.Name = "PNL_VENTAS"
        Me.PNL_VENTAS.Size = New System.Drawing.Size(287, 185)
        Me.PNL_VENTAS.TabIndex = 4
        '
        'CHK_TOTALCAJA2
        '
        Me.CHK_TOTALCAJA2.AutoSize = True
        Me.CHK_TOTALCAJA2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_TOTALCAJA2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_TOTALCAJA2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_TOTALCAJA2.Location = New System.Drawing.Point(239, 159)
        Me.CHK_TOTALCAJA2.Name = "CHK_TOTALCAJA2"
        Me.CHK_TOTALCAJA2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_TOTALCAJA2.TabIndex = 11
        Me.CHK_TOTALCAJA2.TabStop = False
        Me.CHK_TOTALCAJA2.UseVisualStyleBackColor = False
        '
        'CHK_TOTALCAJA1
        '
        Me.CHK_TOTALCAJA1.AutoSize = True
        Me.CHK_TOTALCAJA1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_TOTALCAJA1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_TOTALCAJA1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_TOTALCAJA1.Location = New System.Drawing.Point(172, 159)
        Me.CHK_TOTALCAJA1.Name = "CHK_TOTALCAJA1"
        Me.CHK_TOTALCAJA1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_TOTALCAJA1.TabIndex = 10
        Me.CHK_TOTALCAJA1.TabStop = False
        Me.CHK_TOTALCAJA1.UseVisualStyleBackColor = False
        '
        'CHK_GASTOS2
        '
        Me.CHK_GASTOS2.AutoSize = True
        Me.CHK_GASTOS2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_GASTOS2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_GASTOS2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_GASTOS2.Location = New System.Drawing.Point(239, 134)
        Me.CHK_GASTOS2.Name = "CHK_GASTOS2"
        Me.CHK_GASTOS2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_GASTOS2.TabIndex = 9
        Me.CHK_GASTOS2.TabStop = False
        Me.CHK_GASTOS2.UseVisualStyleBackColor = False
        '
        'CHK_GASTOS1
        '
        Me.CHK_GASTOS1.AutoSize = True
        Me.CHK_GASTOS1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_GASTOS1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_GASTOS1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_GASTOS1.Location = New System.Drawing.Point(172, 134)
        Me.CHK_GASTOS1.Name = "CHK_GASTOS1"
        Me.CHK_GASTOS1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_GASTOS1.TabIndex = 8
        Me.CHK_GASTOS1.TabStop = False
        Me.CHK_GASTOS1.UseVisualStyleBackColor = False
        '
        'CHK_DEUDAS2
        '
        Me.CHK_DEUDAS2.AutoSize = True
        Me.CHK_DEUDAS2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_DEUDAS2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_DEUDAS2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_DEUDAS2.Location = New System.Drawing.Point(239, 109)
        Me.CHK_DEUDAS2.Name = "CHK_DEUDAS2"
        Me.CHK_DEUDAS2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_DEUDAS2.TabIndex = 7
        Me.CHK_DEUDAS2.TabStop = False
        Me.CHK_DEUDAS2.UseVisualStyleBackColor = False
        '
        'CHK_DEUDAS1
        '
        Me.CHK_DEUDAS1.AutoSize = True
        Me.CHK_DEUDAS1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_DEUDAS1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_DEUDAS1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_DEUDAS1.Location = New System.Drawing.Point(172, 109)
        Me.CHK_DEUDAS1.Name = "CHK_DEUDAS1"
        Me.CHK_DEUDAS1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_DEUDAS1.TabIndex = 6
        Me.CHK_DEUDAS1.TabStop = False
        Me.CHK_DEUDAS1.UseVisualStyleBackColor = False
        '
        'CHK_FACTURAS2
        '
        Me.CHK_FACTURAS2.AutoSize = True
        Me.CHK_FACTURAS2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_FACTURAS2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_FACTURAS2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_FACTURAS2.Location = New System.Drawing.Point(239, 84)
        Me.CHK_FACTURAS2.Name = "CHK_FACTURAS2"
        Me.CHK_FACTURAS2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_FACTURAS2.TabIndex = 5
        Me.CHK_FACTURAS2.TabStop = False
        Me.CHK_FACTURAS2.UseVisualStyleBackColor = False
        '
        'CHK_FACTURAS1
        '
        Me.CHK_FACTURAS1.AutoSize = True
        Me.CHK_FACTURAS1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_FACTURAS1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_FACTURAS1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_FACTURAS1.Location = New System.Drawing.Point(172, 84)
        Me.CHK_FACTURAS1.Name = "CHK_FACTURAS1"
        Me.CHK_FACTURAS1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_FACTURAS1.TabIndex = 4
        Me.CHK_FACTURAS1.TabStop = False
        Me.CHK_FACTURAS1.UseVisualStyleBackColor = False
        '
        'CHK_TICKETS2
        '
        Me.CHK_TICKETS2.AutoSize = True
        Me.CHK_TICKETS2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_TICKETS2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_TICKETS2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_TICKETS2.Location = New System.Drawing.Point(239, 57)
        Me.CHK_TICKETS2.Name = "CHK_TICKETS2"
        Me.CHK_TICKETS2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_TICKETS2.TabIndex = 3
        Me.CHK_TICKETS2.TabStop = False
        Me.CHK_TICKETS2.UseVisualStyleBackColor = False
        '
        'CHK_TICKETS1
        '
        Me.CHK_TICKETS1.AutoSize = True
        Me.CHK_TICKETS1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_TICKETS1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_TICKETS1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_TICKETS1.Location = New System.Drawing.Point(172, 57)
        Me.CHK_TICKETS1.Name = "CHK_TICKETS1"
        Me.CHK_TICKETS1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_TICKETS1.TabIndex = 2
        Me.CHK_TICKETS1.TabStop = False
        Me.CHK_TICKETS1.UseVisualStyleBackColor = False
        '
        'CHK_PRESUPUESTOS2
        '
        Me.CHK_PRESUPUESTOS2.AutoSize = True
        Me.CHK_PRESUPUESTOS2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_PRESUPUESTOS2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_PRESUPUESTOS2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_PRESUPUESTOS2.Location = New System.Drawing.Point(239, 32)
        Me.CHK_PRESUPUESTOS2.Name = "CHK_PRESUPUESTOS2"
        Me.CHK_PRESUPUESTOS2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_PRESUPUESTOS2.TabIndex = 1
        Me.CHK_PRESUPUESTOS2.TabStop = False
        Me.CHK_PRESUPUESTOS2.UseVisualStyleBackColor = False
        '
        'CHK_PRESUPUESTOS1
        '
        Me.CHK_PRESUPUESTOS1.AutoSize = True
        Me.CHK_PRESUPUESTOS1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_PRESUPUESTOS1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_PRESUPUESTOS1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_PRESUPUESTOS1.Location = New System.Drawing.Point(172, 32)
        Me.CHK_PRESUPUESTOS1.Name = "CHK_PRESUPUESTOS1"
        Me.CHK_PRESUPUESTOS1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_PRESUPUESTOS1.TabIndex = 0
        Me.CHK_PRESUPUESTOS1.TabStop = False
        Me.CHK_PRESUPUESTOS1.UseVisualStyleBackColor = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(208, 5)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(77, 18)
        Me.Label22.TabIndex = 570
        Me.Label22.Text = "No Acceso"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(146, 5)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(54, 18)
        Me.Label23.TabIndex = 569
        Me.Label23.Text = "Acceso"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(1, 5)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(53, 18)
        Me.Label24.TabIndex = 568
        Me.Label24.Text = "Ventas"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(10, 30)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(95, 18)
        Me.Label25.TabIndex = 614
        Me.Label25.Text = "Presupuestos"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(10, 55)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(54, 18)
        Me.Label26.TabIndex = 605
        Me.Label26.Text = "Tickets"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(10, 82)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(64, 18)
        Me.Label27.TabIndex = 606
        Me.Label27.Text = "Facturas"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(10, 107)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(132, 18)
        Me.Label28.TabIndex = 607
        Me.Label28.Text = "Deudas / Encargos"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Location = New System.Drawing.Point(10, 131)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(150, 18)
        Me.Label32.TabIndex = 608
        Me.Label32.Text = "Gastos / Movimientos"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label41.ForeColor = System.Drawing.Color.White
        Me.Label41.Location = New System.Drawing.Point(10, 157)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(75, 18)
        Me.Label41.TabIndex = 609
        Me.Label41.Text = "Total Caja"
        '
        'PNL_COMPRAS
        '
        Me.PNL_COMPRAS.BackColor = System.Drawing.Color.CornflowerBlue
        Me.PNL_COMPRAS.Controls.Add(Me.CHK_VENCIMIENTOS2)
        Me.PNL_COMPRAS.Controls.Add(Me.CHK_VENCIMIENTOS1)
        Me.PNL_COMPRAS.Controls.Add(Me.CHK_FACPROVEEDOR2)
        Me.PNL_COMPRAS.Controls.Add(Me.CHK_FACPROVEEDOR1)
        Me.PNL_COMPRAS.Controls.Add(Me.CHK_PEDIDOS2)
        Me.PNL_COMPRAS.Controls.Add(Me.CHK_PEDIDOS1)
        Me.PNL_COMPRAS.Controls.Add(Me.Label8)
        Me.PNL_COMPRAS.Controls.Add(Me.Label9)
        Me.PNL_COMPRAS.Controls.Add(Me.Label10)
        Me.PNL_COMPRAS.Controls.Add(Me.Label11)
        Me.PNL_COMPRAS.Controls.Add(Me.Label12)
        Me.PNL_COMPRAS.Controls.Add(Me.Label13)
        Me.PNL_COMPRAS.Location = New System.Drawing.Point(303, 254)
        Me.PNL_COMPRAS.Name = "PNL_COMPRAS"
        Me.PNL_COMPRAS.Size = New System.Drawing.Size(289, 103)
        Me.PNL_COMPRAS.TabIndex = 2
        '
        'CHK_VENCIMIENTOS2
        '
        Me.CHK_VENCIMIENTOS2.AutoSize = True
        Me.CHK_VENCIMIENTOS2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_VENCIMIENTOS2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_VENCIMIENTOS2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_VENCIMIENTOS2.Location = New System.Drawing.Point(239, 81)
        Me.CHK_VENCIMIENTOS2.Name = "CHK_VENCIMIENTOS2"
        Me.CHK_VENCIMIENTOS2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_VENCIMIENTOS2.TabIndex = 5
        Me.CHK_VENCIMIENTOS2.TabStop = False
        Me.CHK_VENCIMIENTOS2.UseVisualStyleBackColor = False
        '
        'CHK_VENCIMIENTOS1
        '
        Me.CHK_VENCIMIENTOS1.AutoSize = True
        Me.CHK_VENCIMIENTOS1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_VENCIMIENTOS1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_VENCIMIENTOS1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_VENCIMIENTOS1.Location = New System.Drawing.Point(172, 81)
        Me.CHK_VENCIMIENTOS1.Name = "CHK_VENCIMIENTOS1"
        Me.CHK_VENCIMIENTOS1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_VENCIMIENTOS1.TabIndex = 4
        Me.CHK_VENCIMIENTOS1.TabStop = False
        Me.CHK_VENCIMIENTOS1.UseVisualStyleBackColor = False
        '
        'CHK_FACPROVEEDOR2
        '
        Me.CHK_FACPROVEEDOR2.AutoSize = True
        Me.CHK_FACPROVEEDOR2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_FACPROVEEDOR2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_FACPROVEEDOR2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_FACPROVEEDOR2.Location = New System.Drawing.Point(239, 56)
        Me.CHK_FACPROVEEDOR2.Name = "CHK_FACPROVEEDOR2"
        Me.CHK_FACPROVEEDOR2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_FACPROVEEDOR2.TabIndex = 3
        Me.CHK_FACPROVEEDOR2.TabStop = False
        Me.CHK_FACPROVEEDOR2.UseVisualStyleBackColor = False
        '
        'CHK_FACPROVEEDOR1
        '
        Me.CHK_FACPROVEEDOR1.AutoSize = True
        Me.CHK_FACPROVEEDOR1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_FACPROVEEDOR1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_FACPROVEEDOR1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_FACPROVEEDOR1.Location = New System.Drawing.Point(172, 56)
        Me.CHK_FACPROVEEDOR1.Name = "CHK_FACPROVEEDOR1"
        Me.CHK_FACPROVEEDOR1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_FACPROVEEDOR1.TabIndex = 2
        Me.CHK_FACPROVEEDOR1.TabStop = False
        Me.CHK_FACPROVEEDOR1.UseVisualStyleBackColor = False
        '
        'CHK_PEDIDOS2
        '
        Me.CHK_PEDIDOS2.AutoSize = True
        Me.CHK_PEDIDOS2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_PEDIDOS2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_PEDIDOS2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_PEDIDOS2.Location = New System.Drawing.Point(239, 31)
        Me.CHK_PEDIDOS2.Name = "CHK_PEDIDOS2"
        Me.CHK_PEDIDOS2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_PEDIDOS2.TabIndex = 1
        Me.CHK_PEDIDOS2.TabStop = False
        Me.CHK_PEDIDOS2.UseVisualStyleBackColor = False
        '
        'CHK_PEDIDOS1
        '
        Me.CHK_PEDIDOS1.AutoSize = True
        Me.CHK_PEDIDOS1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_PEDIDOS1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_PEDIDOS1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_PEDIDOS1.Location = New System.Drawing.Point(172, 31)
        Me.CHK_PEDIDOS1.Name = "CHK_PEDIDOS1"
        Me.CHK_PEDIDOS1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_PEDIDOS1.TabIndex = 0
        Me.CHK_PEDIDOS1.TabStop = False
        Me.CHK_PEDIDOS1.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(208, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 18)
        Me.Label8.TabIndex = 570
        Me.Label8.Text = "No Acceso"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(146, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(54, 18)
        Me.Label9.TabIndex = 569
        Me.Label9.Text = "Acceso"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(1, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 18)
        Me.Label10.TabIndex = 568
        Me.Label10.Text = "Compras"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(10, 29)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 18)
        Me.Label11.TabIndex = 614
        Me.Label11.Text = "Pedidos"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(10, 54)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(135, 18)
        Me.Label12.TabIndex = 605
        Me.Label12.Text = "Facturas Proveedor"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(10, 79)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(93, 18)
        Me.Label13.TabIndex = 606
        Me.Label13.Text = "Vencimientos"
        '
        'PNL_LISTADOS
        '
        Me.PNL_LISTADOS.BackColor = System.Drawing.Color.CornflowerBlue
        Me.PNL_LISTADOS.Controls.Add(Me.CHK_ANALISIS2)
        Me.PNL_LISTADOS.Controls.Add(Me.CHK_ANALISIS1)
        Me.PNL_LISTADOS.Controls.Add(Me.CHK_RENDIMIENTO2)
        Me.PNL_LISTADOS.Controls.Add(Me.CHK_RENDIMIENTO1)
        Me.PNL_LISTADOS.Controls.Add(Me.CHK_LISTADOS2)
        Me.PNL_LISTADOS.Controls.Add(Me.CHK_LISTADOS1)
        Me.PNL_LISTADOS.Controls.Add(Me.Label15)
        Me.PNL_LISTADOS.Controls.Add(Me.Label18)
        Me.PNL_LISTADOS.Controls.Add(Me.Label19)
        Me.PNL_LISTADOS.Controls.Add(Me.Label20)
        Me.PNL_LISTADOS.Controls.Add(Me.Label21)
        Me.PNL_LISTADOS.Controls.Add(Me.Label48)
        Me.PNL_LISTADOS.Location = New System.Drawing.Point(305, 363)
        Me.PNL_LISTADOS.Name = "PNL_LISTADOS"
        Me.PNL_LISTADOS.Size = New System.Drawing.Size(287, 108)
        Me.PNL_LISTADOS.TabIndex = 5
        '
        'CHK_ANALISIS2
        '
        Me.CHK_ANALISIS2.AutoSize = True
        Me.CHK_ANALISIS2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_ANALISIS2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_ANALISIS2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_ANALISIS2.Location = New System.Drawing.Point(239, 84)
        Me.CHK_ANALISIS2.Name = "CHK_ANALISIS2"
        Me.CHK_ANALISIS2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_ANALISIS2.TabIndex = 5
        Me.CHK_ANALISIS2.TabStop = False
        Me.CHK_ANALISIS2.UseVisualStyleBackColor = False
        '
        'CHK_ANALISIS1
        '
        Me.CHK_ANALISIS1.AutoSize = True
        Me.CHK_ANALISIS1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_ANALISIS1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_ANALISIS1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_ANALISIS1.Location = New System.Drawing.Point(172, 84)
        Me.CHK_ANALISIS1.Name = "CHK_ANALISIS1"
        Me.CHK_ANALISIS1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_ANALISIS1.TabIndex = 4
        Me.CHK_ANALISIS1.TabStop = False
        Me.CHK_ANALISIS1.UseVisualStyleBackColor = False
        '
        'CHK_RENDIMIENTO2
        '
        Me.CHK_RENDIMIENTO2.AutoSize = True
        Me.CHK_RENDIMIENTO2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_RENDIMIENTO2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_RENDIMIENTO2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_RENDIMIENTO2.Location = New System.Drawing.Point(239, 57)
        Me.CHK_RENDIMIENTO2.Name = "CHK_RENDIMIENTO2"
        Me.CHK_RENDIMIENTO2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_RENDIMIENTO2.TabIndex = 3
        Me.CHK_RENDIMIENTO2.TabStop = False
        Me.CHK_RENDIMIENTO2.UseVisualStyleBackColor = False
        '
        'CHK_RENDIMIENTO1
        '
        Me.CHK_RENDIMIENTO1.AutoSize = True
        Me.CHK_RENDIMIENTO1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_RENDIMIENTO1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_RENDIMIENTO1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_RENDIMIENTO1.Location = New System.Drawing.Point(172, 57)
        Me.CHK_RENDIMIENTO1.Name = "CHK_RENDIMIENTO1"
        Me.CHK_RENDIMIENTO1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_RENDIMIENTO1.TabIndex = 2
        Me.CHK_RENDIMIENTO1.TabStop = False
        Me.CHK_RENDIMIENTO1.UseVisualStyleBackColor = False
        '
        'CHK_LISTADOS2
        '
        Me.CHK_LISTADOS2.AutoSize = True
        Me.CHK_LISTADOS2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_LISTADOS2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_LISTADOS2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_LISTADOS2.Location = New System.Drawing.Point(239, 32)
        Me.CHK_LISTADOS2.Name = "CHK_LISTADOS2"
        Me.CHK_LISTADOS2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_LISTADOS2.TabIndex = 1
        Me.CHK_LISTADOS2.TabStop = False
        Me.CHK_LISTADOS2.UseVisualStyleBackColor = False
        '
        'CHK_LISTADOS1
        '
        Me.CHK_LISTADOS1.AutoSize = True
        Me.CHK_LISTADOS1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_LISTADOS1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_LISTADOS1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_LISTADOS1.Location = New System.Drawing.Point(172, 32)
        Me.CHK_LISTADOS1.Name = "CHK_LISTADOS1"
        Me.CHK_LISTADOS1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_LISTADOS1.TabIndex = 0
        Me.CHK_LISTADOS1.TabStop = False
        Me.CHK_LISTADOS1.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(208, 5)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 18)
        Me.Label15.TabIndex = 570
        Me.Label15.Text = "No Acceso"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(146, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(54, 18)
        Me.Label18.TabIndex = 569
        Me.Label18.Text = "Acceso"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(1, 5)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 18)
        Me.Label19.TabIndex = 568
        Me.Label19.Text = "Listados"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(10, 30)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(60, 18)
        Me.Label20.TabIndex = 614
        Me.Label20.Text = "Listados"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(10, 55)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(155, 18)
        Me.Label21.TabIndex = 605
        Me.Label21.Text = "Rendimiento Empleado"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label48.ForeColor = System.Drawing.Color.White
        Me.Label48.Location = New System.Drawing.Point(10, 82)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(136, 18)
        Me.Label48.TabIndex = 606
        Me.Label48.Text = "Analisis de Empresa"
        '
        'PNL_SMS
        '
        Me.PNL_SMS.BackColor = System.Drawing.Color.CornflowerBlue
        Me.PNL_SMS.Controls.Add(Me.CHK_ENVIARPROMO2)
        Me.PNL_SMS.Controls.Add(Me.CHK_ENVIARPROMO1)
        Me.PNL_SMS.Controls.Add(Me.Label2)
        Me.PNL_SMS.Controls.Add(Me.CHK_VENTACRUZADA2)
        Me.PNL_SMS.Controls.Add(Me.CHK_VENTACRUZADA1)
        Me.PNL_SMS.Controls.Add(Me.CHK_PUNTOS2)
        Me.PNL_SMS.Controls.Add(Me.CHK_PUNTOS1)
        Me.PNL_SMS.Controls.Add(Me.CHK_ENVIARCITAS2)
        Me.PNL_SMS.Controls.Add(Me.CHK_ENVIARCITAS1)
        Me.PNL_SMS.Controls.Add(Me.CHK_ENVIARCUMPLE2)
        Me.PNL_SMS.Controls.Add(Me.CHK_ENVIARCUMPLE1)
        Me.PNL_SMS.Controls.Add(Me.CHK_CONFIGSMS2)
        Me.PNL_SMS.Controls.Add(Me.CHK_CONFIGSMS1)
        Me.PNL_SMS.Controls.Add(Me.Label35)
        Me.PNL_SMS.Controls.Add(Me.Label36)
        Me.PNL_SMS.Controls.Add(Me.Label37)
        Me.PNL_SMS.Controls.Add(Me.Label38)
        Me.PNL_SMS.Controls.Add(Me.Label56)
        Me.PNL_SMS.Controls.Add(Me.Label57)
        Me.PNL_SMS.Controls.Add(Me.Label58)
        Me.PNL_SMS.Controls.Add(Me.Label59)
        Me.PNL_SMS.Location = New System.Drawing.Point(598, 59)
        Me.PNL_SMS.Name = "PNL_SMS"
        Me.PNL_SMS.Size = New System.Drawing.Size(287, 221)
        Me.PNL_SMS.TabIndex = 6
        '
        'CHK_ENVIARPROMO2
        '
        Me.CHK_ENVIARPROMO2.AutoSize = True
        Me.CHK_ENVIARPROMO2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_ENVIARPROMO2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_ENVIARPROMO2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_ENVIARPROMO2.Location = New System.Drawing.Point(239, 105)
        Me.CHK_ENVIARPROMO2.Name = "CHK_ENVIARPROMO2"
        Me.CHK_ENVIARPROMO2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_ENVIARPROMO2.TabIndex = 616
        Me.CHK_ENVIARPROMO2.TabStop = False
        Me.CHK_ENVIARPROMO2.UseVisualStyleBackColor = False
        '
        'CHK_ENVIARPROMO1
        '
        Me.CHK_ENVIARPROMO1.AutoSize = True
        Me.CHK_ENVIARPROMO1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_ENVIARPROMO1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_ENVIARPROMO1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_ENVIARPROMO1.Location = New System.Drawing.Point(172, 105)
        Me.CHK_ENVIARPROMO1.Name = "CHK_ENVIARPROMO1"
        Me.CHK_ENVIARPROMO1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_ENVIARPROMO1.TabIndex = 615
        Me.CHK_ENVIARPROMO1.TabStop = False
        Me.CHK_ENVIARPROMO1.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(10, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 18)
        Me.Label2.TabIndex = 619
        Me.Label2.Text = "Enviar Promociones"
        '
        'CHK_VENTACRUZADA2
        '
        Me.CHK_VENTACRUZADA2.AutoSize = True
        Me.CHK_VENTACRUZADA2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_VENTACRUZADA2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_VENTACRUZADA2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_VENTACRUZADA2.Location = New System.Drawing.Point(239, 152)
        Me.CHK_VENTACRUZADA2.Name = "CHK_VENTACRUZADA2"
        Me.CHK_VENTACRUZADA2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_VENTACRUZADA2.TabIndex = 9
        Me.CHK_VENTACRUZADA2.TabStop = False
        Me.CHK_VENTACRUZADA2.UseVisualStyleBackColor = False
        '
        'CHK_VENTACRUZADA1
        '
        Me.CHK_VENTACRUZADA1.AutoSize = True
        Me.CHK_VENTACRUZADA1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_VENTACRUZADA1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_VENTACRUZADA1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_VENTACRUZADA1.Location = New System.Drawing.Point(172, 152)
        Me.CHK_VENTACRUZADA1.Name = "CHK_VENTACRUZADA1"
        Me.CHK_VENTACRUZADA1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_VENTACRUZADA1.TabIndex = 8
        Me.CHK_VENTACRUZADA1.TabStop = False
        Me.CHK_VENTACRUZADA1.UseVisualStyleBackColor = False
        '
        'CHK_PUNTOS2
        '
        Me.CHK_PUNTOS2.AutoSize = True
        Me.CHK_PUNTOS2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_PUNTOS2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_PUNTOS2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_PUNTOS2.Location = New System.Drawing.Point(239, 129)
        Me.CHK_PUNTOS2.Name = "CHK_PUNTOS2"
        Me.CHK_PUNTOS2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_PUNTOS2.TabIndex = 7
        Me.CHK_PUNTOS2.TabStop = False
        Me.CHK_PUNTOS2.UseVisualStyleBackColor = False
        '
        'CHK_PUNTOS1
        '
        Me.CHK_PUNTOS1.AutoSize = True
        Me.CHK_PUNTOS1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_PUNTOS1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_PUNTOS1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_PUNTOS1.Location = New System.Drawing.Point(172, 129)
        Me.CHK_PUNTOS1.Name = "CHK_PUNTOS1"
        Me.CHK_PUNTOS1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_PUNTOS1.TabIndex = 6
        Me.CHK_PUNTOS1.TabStop = False
        Me.CHK_PUNTOS1.UseVisualStyleBackColor = False
        '
        'CHK_ENVIARCITAS2
        '
        Me.CHK_ENVIARCITAS2.AutoSize = True
        Me.CHK_ENVIARCITAS2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_ENVIARCITAS2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_ENVIARCITAS2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_ENVIARCITAS2.Location = New System.Drawing.Point(239, 81)
        Me.CHK_ENVIARCITAS2.Name = "CHK_ENVIARCITAS2"
        Me.CHK_ENVIARCITAS2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_ENVIARCITAS2.TabIndex = 5
        Me.CHK_ENVIARCITAS2.TabStop = False
        Me.CHK_ENVIARCITAS2.UseVisualStyleBackColor = False
        '
        'CHK_ENVIARCITAS1
        '
        Me.CHK_ENVIARCITAS1.AutoSize = True
        Me.CHK_ENVIARCITAS1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_ENVIARCITAS1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_ENVIARCITAS1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_ENVIARCITAS1.Location = New System.Drawing.Point(172, 81)
        Me.CHK_ENVIARCITAS1.Name = "CHK_ENVIARCITAS1"
        Me.CHK_ENVIARCITAS1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_ENVIARCITAS1.TabIndex = 4
        Me.CHK_ENVIARCITAS1.TabStop = False
        Me.CHK_ENVIARCITAS1.UseVisualStyleBackColor = False
        '
        'CHK_ENVIARCUMPLE2
        '
        Me.CHK_ENVIARCUMPLE2.AutoSize = True
        Me.CHK_ENVIARCUMPLE2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_ENVIARCUMPLE2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_ENVIARCUMPLE2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_ENVIARCUMPLE2.Location = New System.Drawing.Point(239, 57)
        Me.CHK_ENVIARCUMPLE2.Name = "CHK_ENVIARCUMPLE2"
        Me.CHK_ENVIARCUMPLE2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_ENVIARCUMPLE2.TabIndex = 3
        Me.CHK_ENVIARCUMPLE2.TabStop = False
        Me.CHK_ENVIARCUMPLE2.UseVisualStyleBackColor = False
        '
        'CHK_ENVIARCUMPLE1
        '
        Me.CHK_ENVIARCUMPLE1.AutoSize = True
        Me.CHK_ENVIARCUMPLE1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_ENVIARCUMPLE1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_ENVIARCUMPLE1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_ENVIARCUMPLE1.Location = New System.Drawing.Point(172, 57)
        Me.CHK_ENVIARCUMPLE1.Name = "CHK_ENVIARCUMPLE1"
        Me.CHK_ENVIARCUMPLE1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_ENVIARCUMPLE1.TabIndex = 2
        Me.CHK_ENVIARCUMPLE1.TabStop = False
        Me.CHK_ENVIARCUMPLE1.UseVisualStyleBackColor = False
        '
        'CHK_CONFIGSMS2
        '
        Me.CHK_CONFIGSMS2.AutoSize = True
        Me.CHK_CONFIGSMS2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_CONFIGSMS2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_CONFIGSMS2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_CONFIGSMS2.Location = New System.Drawing.Point(239, 33)
        Me.CHK_CONFIGSMS2.Name = "CHK_CONFIGSMS2"
        Me.CHK_CONFIGSMS2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_CONFIGSMS2.TabIndex = 1
        Me.CHK_CONFIGSMS2.TabStop = False
        Me.CHK_CONFIGSMS2.UseVisualStyleBackColor = False
        '
        'CHK_CONFIGSMS1
        '
        Me.CHK_CONFIGSMS1.AutoSize = True
        Me.CHK_CONFIGSMS1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_CONFIGSMS1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_CONFIGSMS1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_CONFIGSMS1.Location = New System.Drawing.Point(172, 33)
        Me.CHK_CONFIGSMS1.Name = "CHK_CONFIGSMS1"
        Me.CHK_CONFIGSMS1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_CONFIGSMS1.TabIndex = 0
        Me.CHK_CONFIGSMS1.TabStop = False
        Me.CHK_CONFIGSMS1.UseVisualStyleBackColor = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(208, 5)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(77, 18)
        Me.Label35.TabIndex = 570
        Me.Label35.Text = "No Acceso"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label36.ForeColor = System.Drawing.Color.White
        Me.Label36.Location = New System.Drawing.Point(146, 5)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(54, 18)
        Me.Label36.TabIndex = 569
        Me.Label36.Text = "Acceso"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Location = New System.Drawing.Point(1, 5)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(71, 18)
        Me.Label37.TabIndex = 568
        Me.Label37.Text = "Marketing"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.Location = New System.Drawing.Point(10, 31)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(127, 18)
        Me.Label38.TabIndex = 614
        Me.Label38.Text = "Configuracion SMS"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label56.ForeColor = System.Drawing.Color.White
        Me.Label56.Location = New System.Drawing.Point(10, 55)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(131, 18)
        Me.Label56.TabIndex = 605
        Me.Label56.Text = "Enviar Cumpleaños"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label57.ForeColor = System.Drawing.Color.White
        Me.Label57.Location = New System.Drawing.Point(10, 79)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(81, 18)
        Me.Label57.TabIndex = 606
        Me.Label57.Text = "Enviar citas"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label58.ForeColor = System.Drawing.Color.White
        Me.Label58.Location = New System.Drawing.Point(10, 125)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(52, 18)
        Me.Label58.TabIndex = 607
        Me.Label58.Text = "Puntos"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label59.ForeColor = System.Drawing.Color.White
        Me.Label59.Location = New System.Drawing.Point(10, 149)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(102, 18)
        Me.Label59.TabIndex = 608
        Me.Label59.Text = "Venta cruzada"
        '
        'PNL_OTROS
        '
        Me.PNL_OTROS.BackColor = System.Drawing.Color.CornflowerBlue
        Me.PNL_OTROS.Controls.Add(Me.CHK_DATOSCLIENTES2)
        Me.PNL_OTROS.Controls.Add(Me.CHK_DATOSCLIENTES1)
        Me.PNL_OTROS.Controls.Add(Me.Label1)
        Me.PNL_OTROS.Controls.Add(Me.CHK_VERSOLOHOY2)
        Me.PNL_OTROS.Controls.Add(Me.CHK_VERSOLOHOY1)
        Me.PNL_OTROS.Controls.Add(Me.CHK_CAJA2FECHAS2)
        Me.PNL_OTROS.Controls.Add(Me.CHK_CAJA2FECHAS1)
        Me.PNL_OTROS.Controls.Add(Me.CHK_ELIMINARADMIN2)
        Me.PNL_OTROS.Controls.Add(Me.CHK_ELIMINARADMIN1)
        Me.PNL_OTROS.Controls.Add(Me.CHK_SOLOLECTURA2)
        Me.PNL_OTROS.Controls.Add(Me.CHK_SOLOLECTURA1)
        Me.PNL_OTROS.Controls.Add(Me.CHK_OCULTARPVC2)
        Me.PNL_OTROS.Controls.Add(Me.CHK_OCULTARPVC1)
        Me.PNL_OTROS.Controls.Add(Me.Label60)
        Me.PNL_OTROS.Controls.Add(Me.Label61)
        Me.PNL_OTROS.Controls.Add(Me.Label62)
        Me.PNL_OTROS.Controls.Add(Me.Label63)
        Me.PNL_OTROS.Controls.Add(Me.Label64)
        Me.PNL_OTROS.Controls.Add(Me.Label65)
        Me.PNL_OTROS.Controls.Add(Me.Label66)
        Me.PNL_OTROS.Controls.Add(Me.Label67)
        Me.PNL_OTROS.Location = New System.Drawing.Point(598, 286)
        Me.PNL_OTROS.Name = "PNL_OTROS"
        Me.PNL_OTROS.Size = New System.Drawing.Size(287, 185)
        Me.PNL_OTROS.TabIndex = 7
        '
        'CHK_DATOSCLIENTES2
        '
        Me.CHK_DATOSCLIENTES2.AutoSize = True
        Me.CHK_DATOSCLIENTES2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_DATOSCLIENTES2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_DATOSCLIENTES2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_DATOSCLIENTES2.Location = New System.Drawing.Point(262, 157)
        Me.CHK_DATOSCLIENTES2.Name = "CHK_DATOSCLIENTES2"
        Me.CHK_DATOSCLIENTES2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_DATOSCLIENTES2.TabIndex = 11
        Me.CHK_DATOSCLIENTES2.TabStop = False
        Me.CHK_DATOSCLIENTES2.UseVisualStyleBackColor = False
        '
        'CHK_DATOSCLIENTES1
        '
        Me.CHK_DATOSCLIENTES1.AutoSize = True
        Me.CHK_DATOSCLIENTES1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_DATOSCLIENTES1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_DATOSCLIENTES1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_DATOSCLIENTES1.Location = New System.Drawing.Point(211, 157)
        Me.CHK_DATOSCLIENTES1.Name = "CHK_DATOSCLIENTES1"
        Me.CHK_DATOSCLIENTES1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_DATOSCLIENTES1.TabIndex = 10
        Me.CHK_DATOSCLIENTES1.TabStop = False
        Me.CHK_DATOSCLIENTES1.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(10, 154)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(167, 18)
        Me.Label1.TabIndex = 625
        Me.Label1.Text = "Ocultar contacto clientes"
        '
        'CHK_VERSOLOHOY2
        '
        Me.CHK_VERSOLOHOY2.AutoSize = True
        Me.CHK_VERSOLOHOY2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_VERSOLOHOY2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_VERSOLOHOY2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_VERSOLOHOY2.Location = New System.Drawing.Point(262, 132)
        Me.CHK_VERSOLOHOY2.Name = "CHK_VERSOLOHOY2"
        Me.CHK_VERSOLOHOY2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_VERSOLOHOY2.TabIndex = 9
        Me.CHK_VERSOLOHOY2.TabStop = False
        Me.CHK_VERSOLOHOY2.UseVisualStyleBackColor = False
        '
        'CHK_VERSOLOHOY1
        '
        Me.CHK_VERSOLOHOY1.AutoSize = True
        Me.CHK_VERSOLOHOY1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_VERSOLOHOY1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_VERSOLOHOY1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_VERSOLOHOY1.Location = New System.Drawing.Point(211, 132)
        Me.CHK_VERSOLOHOY1.Name = "CHK_VERSOLOHOY1"
        Me.CHK_VERSOLOHOY1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_VERSOLOHOY1.TabIndex = 8
        Me.CHK_VERSOLOHOY1.TabStop = False
        Me.CHK_VERSOLOHOY1.UseVisualStyleBackColor = False
        '
        'CHK_CAJA2FECHAS2
        '
        Me.CHK_CAJA2FECHAS2.AutoSize = True
        Me.CHK_CAJA2FECHAS2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_CAJA2FECHAS2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_CAJA2FECHAS2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_CAJA2FECHAS2.Location = New System.Drawing.Point(262, 107)
        Me.CHK_CAJA2FECHAS2.Name = "CHK_CAJA2FECHAS2"
        Me.CHK_CAJA2FECHAS2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_CAJA2FECHAS2.TabIndex = 7
        Me.CHK_CAJA2FECHAS2.TabStop = False
        Me.CHK_CAJA2FECHAS2.UseVisualStyleBackColor = False
        '
        'CHK_CAJA2FECHAS1
        '
        Me.CHK_CAJA2FECHAS1.AutoSize = True
        Me.CHK_CAJA2FECHAS1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_CAJA2FECHAS1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_CAJA2FECHAS1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_CAJA2FECHAS1.Location = New System.Drawing.Point(211, 107)
        Me.CHK_CAJA2FECHAS1.Name = "CHK_CAJA2FECHAS1"
        Me.CHK_CAJA2FECHAS1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_CAJA2FECHAS1.TabIndex = 6
        Me.CHK_CAJA2FECHAS1.TabStop = False
        Me.CHK_CAJA2FECHAS1.UseVisualStyleBackColor = False
        '
        'CHK_ELIMINARADMIN2
        '
        Me.CHK_ELIMINARADMIN2.AutoSize = True
        Me.CHK_ELIMINARADMIN2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_ELIMINARADMIN2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_ELIMINARADMIN2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_ELIMINARADMIN2.Location = New System.Drawing.Point(262, 82)
        Me.CHK_ELIMINARADMIN2.Name = "CHK_ELIMINARADMIN2"
        Me.CHK_ELIMINARADMIN2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_ELIMINARADMIN2.TabIndex = 5
        Me.CHK_ELIMINARADMIN2.TabStop = False
        Me.CHK_ELIMINARADMIN2.UseVisualStyleBackColor = False
        '
        'CHK_ELIMINARADMIN1
        '
        Me.CHK_ELIMINARADMIN1.AutoSize = True
        Me.CHK_ELIMINARADMIN1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_ELIMINARADMIN1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_ELIMINARADMIN1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_ELIMINARADMIN1.Location = New System.Drawing.Point(211, 82)
        Me.CHK_ELIMINARADMIN1.Name = "CHK_ELIMINARADMIN1"
        Me.CHK_ELIMINARADMIN1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_ELIMINARADMIN1.TabIndex = 4
        Me.CHK_ELIMINARADMIN1.TabStop = False
        Me.CHK_ELIMINARADMIN1.UseVisualStyleBackColor = False
        '
        'CHK_SOLOLECTURA2
        '
        Me.CHK_SOLOLECTURA2.AutoSize = True
        Me.CHK_SOLOLECTURA2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_SOLOLECTURA2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_SOLOLECTURA2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_SOLOLECTURA2.Location = New System.Drawing.Point(262, 57)
        Me.CHK_SOLOLECTURA2.Name = "CHK_SOLOLECTURA2"
        Me.CHK_SOLOLECTURA2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_SOLOLECTURA2.TabIndex = 3
        Me.CHK_SOLOLECTURA2.TabStop = False
        Me.CHK_SOLOLECTURA2.UseVisualStyleBackColor = False
        '
        'CHK_SOLOLECTURA1
        '
        Me.CHK_SOLOLECTURA1.AutoSize = True
        Me.CHK_SOLOLECTURA1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_SOLOLECTURA1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_SOLOLECTURA1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_SOLOLECTURA1.Location = New System.Drawing.Point(211, 57)
        Me.CHK_SOLOLECTURA1.Name = "CHK_SOLOLECTURA1"
        Me.CHK_SOLOLECTURA1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_SOLOLECTURA1.TabIndex = 2
        Me.CHK_SOLOLECTURA1.TabStop = False
        Me.CHK_SOLOLECTURA1.UseVisualStyleBackColor = False
        '
        'CHK_OCULTARPVC2
        '
        Me.CHK_OCULTARPVC2.AutoSize = True
        Me.CHK_OCULTARPVC2.BackColor = System.Drawing.Color.Transparent
        Me.CHK_OCULTARPVC2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_OCULTARPVC2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_OCULTARPVC2.Location = New System.Drawing.Point(262, 32)
        Me.CHK_OCULTARPVC2.Name = "CHK_OCULTARPVC2"
        Me.CHK_OCULTARPVC2.Size = New System.Drawing.Size(15, 14)
        Me.CHK_OCULTARPVC2.TabIndex = 1
        Me.CHK_OCULTARPVC2.TabStop = False
        Me.CHK_OCULTARPVC2.UseVisualStyleBackColor = False
        '
        'CHK_OCULTARPVC1
        '
        Me.CHK_OCULTARPVC1.AutoSize = True
        Me.CHK_OCULTARPVC1.BackColor = System.Drawing.Color.Transparent
        Me.CHK_OCULTARPVC1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CHK_OCULTARPVC1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_OCULTARPVC1.Location = New System.Drawing.Point(211, 32)
        Me.CHK_OCULTARPVC1.Name = "CHK_OCULTARPVC1"
        Me.CHK_OCULTARPVC1.Size = New System.Drawing.Size(15, 14)
        Me.CHK_OCULTARPVC1.TabIndex = 0
        Me.CHK_OCULTARPVC1.TabStop = False
        Me.CHK_OCULTARPVC1.UseVisualStyleBackColor = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label60.ForeColor = System.Drawing.Color.White
        Me.Label60.Location = New System.Drawing.Point(259, 5)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(26, 18)
        Me.Label60.TabIndex = 570
        Me.Label60.Text = "No"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label61.ForeColor = System.Drawing.Color.White
        Me.Label61.Location = New System.Drawing.Point(208, 5)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(18, 18)
        Me.Label61.TabIndex = 569
        Me.Label61.Text = "Si"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label62.ForeColor = System.Drawing.Color.White
        Me.Label62.Location = New System.Drawing.Point(1, 5)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(44, 18)
        Me.Label62.TabIndex = 568
        Me.Label62.Text = "Otros"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label63.ForeColor = System.Drawing.Color.White
        Me.Label63.Location = New System.Drawing.Point(10, 30)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(85, 18)
        Me.Label63.TabIndex = 614
        Me.Label63.Text = "Ocultar PVC"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label64.ForeColor = System.Drawing.Color.White
        Me.Label64.Location = New System.Drawing.Point(10, 55)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(122, 18)
        Me.Label64.TabIndex = 605
        Me.Label64.Text = "Modo solo lectura"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label65.ForeColor = System.Drawing.Color.White
        Me.Label65.Location = New System.Drawing.Point(10, 80)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(179, 18)
        Me.Label65.TabIndex = 606
        Me.Label65.Text = "Eliminar solo Administrador"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label66.ForeColor = System.Drawing.Color.White
        Me.Label66.Location = New System.Drawing.Point(10, 105)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(158, 18)
        Me.Label66.TabIndex = 607
        Me.Label66.Text = "Denegar Caja 2 fechas"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label67.ForeColor = System.Drawing.Color.White
        Me.Label67.Location = New System.Drawing.Point(10, 129)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(156, 18)
        Me.Label67.TabIndex = 608
        Me.Label67.Text = "Ver solo hoy en tickets"
        '
        'PNL_DATOS_ACCESO
        '
        Me.PNL_DATOS_ACCESO.BackColor = System.Drawing.Color.SteelBlue
        Me.PNL_DATOS_ACCESO.Controls.Add(Me.CMB_EMPLEADO)
        Me.PNL_DATOS_ACCESO.Controls.Add(Me.Label3)
        Me.PNL_DATOS_ACCESO.Controls.Add(Me.Label17)
        Me.PNL_DATOS_ACCESO.Controls.Add(Me.Label29)
        Me.PNL_DATOS_ACCESO.Controls.Add(Me.Label30)
        Me.PNL_DATOS_ACCESO.Controls.Add(Me.Label31)
        Me.PNL_DATOS_ACCESO.Controls.Add(Me.TXT_USUARIO)
        Me.PNL_DATOS_ACCESO.Controls.Add(Me.TXT_PASSWORD)
        Me.PNL_DATOS_ACCESO.Controls.Add(Me.TXT_CONFIRMAR)
        Me.PNL_DATOS_ACCESO.Location = New System.Drawing.Point(12, 58)
        Me.PNL_DATOS_ACCESO.Name = "PNL_DATOS_ACCESO"
        Me.PNL_DATOS_ACCESO.Size = New System.Drawing.Size(287, 135)
        Me.PNL_DATOS_ACCESO.TabIndex = 0
        '
        'CMB_EMPLEADO
        '
        Me.CMB_EMPLEADO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_EMPLEADO.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CMB_EMPLEADO.FormattingEnabled = True
        Me.CMB_EMPLEADO.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.CMB_EMPLEADO.Location = New System.Drawing.Point(82, 102)
        Me.CMB_EMPLEADO.Name = "CMB_EMPLEADO"
        Me.CMB_EMPLEADO.Size = New System.Drawing.Size(63, 26)
        Me.CMB_EMPLEADO.TabIndex = 617
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(10, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 18)
        Me.Label3.TabIndex = 616
        Me.Label3.Text = "Empleado"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(2, 4)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(118, 18)
        Me.Label17.TabIndex = 568
        Me.Label17.Text = "Datos de Acceso"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(10, 28)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(56, 18)
        Me.Label29.TabIndex = 614
        Me.Label29.Text = "Usuario"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(10, 53)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(69, 18)
        Me.Label30.TabIndex = 605
        Me.Label30.Text = "Password"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(10, 78)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(71, 18)
        Me.Label31.TabIndex = 606
        Me.Label31.Text = "Confirmar"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'FRM_SEGURIDAD_DETALLE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(894, 479)
        Me.ControlBox = False
        Me.Controls.Add(Me.PNL_DATOS_ACCESO)
        Me.Controls.Add(Me.PNL_OTROS)
        Me.Controls.Add(Me.PNL_SMS)
        Me.Controls.Add(Me.PNL_LISTADOS)
        Me.Controls.Add(Me.PNL_COMPRAS)
        Me.Controls.Add(Me.PNL_VENTAS)
        Me.Controls.Add(Me.PNL_CONFIGURACIONES)
        Me.Controls.Add(Me.PNL_TABLAS_PRINCIPALES)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "FRM_SEGURIDAD_DETALLE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Seguridad detalle"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.PNL_TABLAS_PRINCIPALES.ResumeLayout(False)
        Me.PNL_TABLAS_PRINCIPALES.PerformLayout()
        Me.PNL_CONFIGURACIONES.ResumeLayout(False)
        Me.PNL_CONFIGURACIONES.PerformLayout()
        Me.PNL_VENTAS.ResumeLayout(False)
        Me.PNL_VENTAS.PerformLayout()
        Me.PNL_COMPRAS.ResumeLayout(False)
        Me.PNL_COMPRAS.PerformLayout()
        Me.PNL_LISTADOS.ResumeLayout(False)
        Me.PNL_LISTADOS.PerformLayout()
        Me.PNL_SMS.ResumeLayout(False)
        Me.PNL_SMS.PerformLayout()
        Me.PNL_OTROS.ResumeLayout(False)
        Me.PNL_OTROS.PerformLayout()
        Me.PNL_DATOS_ACCESO.ResumeLayout(False)
        Me.PNL_DATOS_ACCESO.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
