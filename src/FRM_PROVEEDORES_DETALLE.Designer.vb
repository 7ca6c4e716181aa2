<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_PROVEEDORES_DETALLE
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
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton
        Me.CMD_ELIMINAR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.TXT_CODIGO = New System.Windows.Forms.TextBox
        Me.TXT_RAZON_SOCIAL = New System.Windows.Forms.TextBox
        Me.TXT_DNI = New System.Windows.Forms.TextBox
        Me.TXT_OBSERVACIONES = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.TXT_EMAIL = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.TXT_CODIGO_POSTAL = New System.Windows.Forms.TextBox
        Me.TXT_DOMICILIO = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TXT_POBLACION = New System.Windows.Forms.TextBox
        Me.TXT_PROVINCIA = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TXT_TELEFONO = New System.Windows.Forms.TextBox
        Me.TXT_FAX = New System.Windows.Forms.TextBox
        Me.TXT_SMS = New System.Windows.Forms.TextBox
        Me.TXT_CUENTA = New System.Windows.Forms.TextBox
        Me.CMD_PRESUPUESTO = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.TXT_NOMBRE_C = New System.Windows.Forms.TextBox
        Me.TST_BOTONERA.SuspendLayout()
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
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_GUARDAR, Me.CMD_ELIMINAR, Me.ToolStripLabel4})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(636, 43)
        Me.TST_BOTONERA.TabIndex = 14
        '
        'CMD_SALIR
        '
        Me.CMD_SALIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_SALIR.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_SALIR.Image = My.Resources.Iconos._37_Salir
        Me.CMD_SALIR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_SALIR.Name = "CMD_SALIR"
        Me.CMD_SALIR.Size = New System.Drawing.Size(80, 40)
        Me.CMD_SALIR.Text = "Salir"
        '
        'CMD_GUARDAR
        '
        Me.CMD_GUARDAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_GUARDAR.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_GUARDAR.Image = My.Resources.Iconos._13_Guardar
        Me.CMD_GUARDAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_GUARDAR.Name = "CMD_GUARDAR"
        Me.CMD_GUARDAR.Size = New System.Drawing.Size(106, 40)
        Me.CMD_GUARDAR.Text = "Guardar"
        '
        'CMD_ELIMINAR
        '
        Me.CMD_ELIMINAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_ELIMINAR.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        'TXT_CODIGO
        '
        Me.TXT_CODIGO.AcceptsTab = True
        Me.TXT_CODIGO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CODIGO.Enabled = False
        Me.TXT_CODIGO.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_CODIGO.Location = New System.Drawing.Point(8, 119)
        Me.TXT_CODIGO.MaxLength = 5
        Me.TXT_CODIGO.Name = "TXT_CODIGO"
        Me.TXT_CODIGO.Size = New System.Drawing.Size(119, 27)
        Me.TXT_CODIGO.TabIndex = 0
        '
        'TXT_RAZON_SOCIAL
        '
        Me.TXT_RAZON_SOCIAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_RAZON_SOCIAL.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_RAZON_SOCIAL.Location = New System.Drawing.Point(8, 168)
        Me.TXT_RAZON_SOCIAL.MaxLength = 100
        Me.TXT_RAZON_SOCIAL.Name = "TXT_RAZON_SOCIAL"
        Me.TXT_RAZON_SOCIAL.Size = New System.Drawing.Size(297, 27)
        Me.TXT_RAZON_SOCIAL.TabIndex = 2
        '
        'TXT_DNI
        '
        Me.TXT_DNI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DNI.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_DNI.Location = New System.Drawing.Point(133, 119)
        Me.TXT_DNI.MaxLength = 15
        Me.TXT_DNI.Name = "TXT_DNI"
        Me.TXT_DNI.Size = New System.Drawing.Size(151, 27)
        Me.TXT_DNI.TabIndex = 1
        '
        'TXT_OBSERVACIONES
        '
        Me.TXT_OBSERVACIONES.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXT_OBSERVACIONES.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_OBSERVACIONES.Location = New System.Drawing.Point(8, 416)
        Me.TXT_OBSERVACIONES.MaxLength = 0
        Me.TXT_OBSERVACIONES.Multiline = True
        Me.TXT_OBSERVACIONES.Name = "TXT_OBSERVACIONES"
        Me.TXT_OBSERVACIONES.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TXT_OBSERVACIONES.Size = New System.Drawing.Size(616, 121)
        Me.TXT_OBSERVACIONES.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(5, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 19)
        Me.Label1.TabIndex = 398
        Me.Label1.Text = "Código"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(130, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 19)
        Me.Label2.TabIndex = 399
        Me.Label2.Text = "DNI/NIF"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(6, 148)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 19)
        Me.Label3.TabIndex = 400
        Me.Label3.Text = "Razón social"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(6, 356)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(138, 19)
        Me.Label13.TabIndex = 543
        Me.Label13.Text = "Correo electrónico"
        '
        'TXT_EMAIL
        '
        Me.TXT_EMAIL.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_EMAIL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_EMAIL.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_EMAIL.Location = New System.Drawing.Point(8, 377)
        Me.TXT_EMAIL.MaxLength = 100
        Me.TXT_EMAIL.Name = "TXT_EMAIL"
        Me.TXT_EMAIL.Size = New System.Drawing.Size(616, 27)
        Me.TXT_EMAIL.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(248, 303)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 19)
        Me.Label7.TabIndex = 541
        Me.Label7.Text = "Teléfono movil"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(9, 303)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 19)
        Me.Label8.TabIndex = 540
        Me.Label8.Text = "Teléfono"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(272, 250)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 19)
        Me.Label11.TabIndex = 539
        Me.Label11.Text = "Población"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(115, 252)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 19)
        Me.Label10.TabIndex = 538
        Me.Label10.Text = "Provincia"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(9, 252)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(106, 19)
        Me.Label9.TabIndex = 537
        Me.Label9.Text = "Código postal"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(6, 199)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(445, 19)
        Me.Label12.TabIndex = 536
        Me.Label12.Text = "Introduzca la dirección del proveedor: (ej. c/Pintor 23, 3º 2ª)"
        '
        'TXT_CODIGO_POSTAL
        '
        Me.TXT_CODIGO_POSTAL.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_CODIGO_POSTAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CODIGO_POSTAL.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_CODIGO_POSTAL.Location = New System.Drawing.Point(9, 272)
        Me.TXT_CODIGO_POSTAL.MaxLength = 10
        Me.TXT_CODIGO_POSTAL.Name = "TXT_CODIGO_POSTAL"
        Me.TXT_CODIGO_POSTAL.Size = New System.Drawing.Size(97, 27)
        Me.TXT_CODIGO_POSTAL.TabIndex = 4
        Me.TXT_CODIGO_POSTAL.Tag = "E"
        '
        'TXT_DOMICILIO
        '
        Me.TXT_DOMICILIO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DOMICILIO.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_DOMICILIO.Location = New System.Drawing.Point(8, 221)
        Me.TXT_DOMICILIO.MaxLength = 255
        Me.TXT_DOMICILIO.Name = "TXT_DOMICILIO"
        Me.TXT_DOMICILIO.Size = New System.Drawing.Size(616, 27)
        Me.TXT_DOMICILIO.TabIndex = 3
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(7, 51)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(608, 45)
        Me.TextBox2.TabIndex = 546
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "Introduzca los datos del proveedor, Presione sobre guardar para guardar los cambi" & _
            "os, eliminar para eliminar el cliente y salir para salir de la pantalla."
        '
        'TXT_POBLACION
        '
        Me.TXT_POBLACION.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_POBLACION.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_POBLACION.Location = New System.Drawing.Point(275, 272)
        Me.TXT_POBLACION.MaxLength = 255
        Me.TXT_POBLACION.Name = "TXT_POBLACION"
        Me.TXT_POBLACION.Size = New System.Drawing.Size(315, 27)
        Me.TXT_POBLACION.TabIndex = 6
        '
        'TXT_PROVINCIA
        '
        Me.TXT_PROVINCIA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PROVINCIA.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_PROVINCIA.Location = New System.Drawing.Point(118, 273)
        Me.TXT_PROVINCIA.MaxLength = 255
        Me.TXT_PROVINCIA.Name = "TXT_PROVINCIA"
        Me.TXT_PROVINCIA.Size = New System.Drawing.Size(145, 27)
        Me.TXT_PROVINCIA.TabIndex = 5
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label47.Location = New System.Drawing.Point(385, 303)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(79, 19)
        Me.Label47.TabIndex = 671
        Me.Label47.Text = "Nº cuenta"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(127, 303)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 19)
        Me.Label4.TabIndex = 669
        Me.Label4.Text = "Fax"
        '
        'TXT_TELEFONO
        '
        Me.TXT_TELEFONO.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_TELEFONO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TELEFONO.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_TELEFONO.Location = New System.Drawing.Point(9, 326)
        Me.TXT_TELEFONO.MaxLength = 15
        Me.TXT_TELEFONO.Name = "TXT_TELEFONO"
        Me.TXT_TELEFONO.Size = New System.Drawing.Size(115, 27)
        Me.TXT_TELEFONO.TabIndex = 7
        Me.TXT_TELEFONO.Tag = "E+"
        '
        'TXT_FAX
        '
        Me.TXT_FAX.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_FAX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_FAX.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_FAX.Location = New System.Drawing.Point(130, 326)
        Me.TXT_FAX.MaxLength = 15
        Me.TXT_FAX.Name = "TXT_FAX"
        Me.TXT_FAX.Size = New System.Drawing.Size(118, 27)
        Me.TXT_FAX.TabIndex = 8
        Me.TXT_FAX.Tag = "E+"
        '
        'TXT_SMS
        '
        Me.TXT_SMS.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_SMS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_SMS.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_SMS.Location = New System.Drawing.Point(254, 326)
        Me.TXT_SMS.MaxLength = 15
        Me.TXT_SMS.Name = "TXT_SMS"
        Me.TXT_SMS.Size = New System.Drawing.Size(125, 27)
        Me.TXT_SMS.TabIndex = 9
        Me.TXT_SMS.Tag = "E+"
        '
        'TXT_CUENTA
        '
        Me.TXT_CUENTA.BackColor = System.Drawing.Color.SeaShell
        Me.TXT_CUENTA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CUENTA.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_CUENTA.Location = New System.Drawing.Point(385, 326)
        Me.TXT_CUENTA.MaxLength = 30
        Me.TXT_CUENTA.Name = "TXT_CUENTA"
        Me.TXT_CUENTA.Size = New System.Drawing.Size(239, 27)
        Me.TXT_CUENTA.TabIndex = 10
        Me.TXT_CUENTA.Tag = "E+"
        '
        'CMD_PRESUPUESTO
        '
        Me.CMD_PRESUPUESTO.BackColor = System.Drawing.Color.Transparent
        Me.CMD_PRESUPUESTO.BackgroundImage = My.Resources.Iconos._20_Nuevo
        Me.CMD_PRESUPUESTO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_PRESUPUESTO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_PRESUPUESTO.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_PRESUPUESTO.FlatAppearance.BorderSize = 0
        Me.CMD_PRESUPUESTO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Azure
        Me.CMD_PRESUPUESTO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_PRESUPUESTO.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_PRESUPUESTO.ForeColor = System.Drawing.Color.Transparent
        Me.CMD_PRESUPUESTO.Location = New System.Drawing.Point(596, 271)
        Me.CMD_PRESUPUESTO.Name = "CMD_PRESUPUESTO"
        Me.CMD_PRESUPUESTO.Size = New System.Drawing.Size(28, 28)
        Me.CMD_PRESUPUESTO.TabIndex = 690
        Me.CMD_PRESUPUESTO.TabStop = False
        Me.CMD_PRESUPUESTO.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(311, 148)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(152, 19)
        Me.Label6.TabIndex = 692
        Me.Label6.Text = "Nombre de contacto"
        '
        'TXT_NOMBRE_C
        '
        Me.TXT_NOMBRE_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_NOMBRE_C.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_NOMBRE_C.Location = New System.Drawing.Point(311, 168)
        Me.TXT_NOMBRE_C.MaxLength = 100
        Me.TXT_NOMBRE_C.Name = "TXT_NOMBRE_C"
        Me.TXT_NOMBRE_C.Size = New System.Drawing.Size(313, 27)
        Me.TXT_NOMBRE_C.TabIndex = 691
        '
        'FRM_PROVEEDORES_DETALLE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(636, 548)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TXT_NOMBRE_C)
        Me.Controls.Add(Me.CMD_PRESUPUESTO)
        Me.Controls.Add(Me.TXT_CUENTA)
        Me.Controls.Add(Me.TXT_SMS)
        Me.Controls.Add(Me.TXT_FAX)
        Me.Controls.Add(Me.TXT_TELEFONO)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TXT_POBLACION)
        Me.Controls.Add(Me.TXT_PROVINCIA)
        Me.Controls.Add(Me.TextBox2)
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
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TXT_CODIGO)
        Me.Controls.Add(Me.TXT_RAZON_SOCIAL)
        Me.Controls.Add(Me.TXT_DNI)
        Me.Controls.Add(Me.TXT_OBSERVACIONES)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_PROVEEDORES_DETALLE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Añadir o modificar proveedor"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_ELIMINAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents TXT_CODIGO As System.Windows.Forms.TextBox
    Friend WithEvents TXT_RAZON_SOCIAL As System.Windows.Forms.TextBox
    Friend WithEvents TXT_DNI As System.Windows.Forms.TextBox
    Friend WithEvents TXT_OBSERVACIONES As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TXT_EMAIL As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TXT_CODIGO_POSTAL As System.Windows.Forms.TextBox
    Friend WithEvents TXT_DOMICILIO As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_POBLACION As System.Windows.Forms.TextBox
    Friend WithEvents TXT_PROVINCIA As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TXT_TELEFONO As System.Windows.Forms.TextBox
    Friend WithEvents TXT_FAX As System.Windows.Forms.TextBox
    Friend WithEvents TXT_SMS As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CUENTA As System.Windows.Forms.TextBox
    Friend WithEvents CMD_PRESUPUESTO As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TXT_NOMBRE_C As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
End Class
