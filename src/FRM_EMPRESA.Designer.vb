<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_EMPRESA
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
        Me.TXT_GERENTE = New System.Windows.Forms.TextBox()
        Me.CMB_ACTIVIDAD = New ComboBoxMono()
        Me.TXT_DNI = New System.Windows.Forms.TextBox()
        Me.TXT_CODIGO_POSTAL = New System.Windows.Forms.TextBox()
        Me.TXT_DOMICILIO = New System.Windows.Forms.TextBox()
        Me.TXT_NOMBRE = New System.Windows.Forms.TextBox()
        Me.CMB_EMPLEADOS = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TXT_EMAIL = New System.Windows.Forms.TextBox()
        Me.TXT_POBLACION = New System.Windows.Forms.TextBox()
        Me.TXT_PROVINCIA = New System.Windows.Forms.TextBox()
        Me.TXT_TELEFONO = New System.Windows.Forms.TextBox()
        Me.TXT_MOVIL = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TXT_CONFIRMAR = New System.Windows.Forms.MaskedTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TXT_USUARIO = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LBL_CONTRASENA = New System.Windows.Forms.Label()
        Me.TXT_CONTRASEÑA = New System.Windows.Forms.MaskedTextBox()
        Me.CMD_PRESUPUESTO = New System.Windows.Forms.Button()
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_VIDEO = New System.Windows.Forms.ToolStripButton()
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.TXT_COLEGIADO = New System.Windows.Forms.TextBox()
        Me.LBL_COLEGIADO = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.TST_BOTONERA.SuspendLayout()
        Me.SuspendLayout()
        '
        'TXT_GERENTE
        '
        Me.TXT_GERENTE.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_GERENTE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_GERENTE.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_GERENTE.Location = New System.Drawing.Point(238, 325)
        Me.TXT_GERENTE.MaxLength = 255
        Me.TXT_GERENTE.Name = "TXT_GERENTE"
        Me.TXT_GERENTE.Size = New System.Drawing.Size(502, 27)
        Me.TXT_GERENTE.TabIndex = 4
        '
        'CMB_ACTIVIDAD
        '
        Me.CMB_ACTIVIDAD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_ACTIVIDAD.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMB_ACTIVIDAD.FormattingEnabled = True
        Me.CMB_ACTIVIDAD.Location = New System.Drawing.Point(239, 291)
        Me.CMB_ACTIVIDAD.Name = "CMB_ACTIVIDAD"
        Me.CMB_ACTIVIDAD.Size = New System.Drawing.Size(300, 27)
        Me.CMB_ACTIVIDAD.TabIndex = 3
        '
        'TXT_DNI
        '
        Me.TXT_DNI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DNI.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_DNI.Location = New System.Drawing.Point(497, 211)
        Me.TXT_DNI.MaxLength = 15
        Me.TXT_DNI.Name = "TXT_DNI"
        Me.TXT_DNI.Size = New System.Drawing.Size(242, 27)
        Me.TXT_DNI.TabIndex = 1
        '
        'TXT_CODIGO_POSTAL
        '
        Me.TXT_CODIGO_POSTAL.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_CODIGO_POSTAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CODIGO_POSTAL.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_CODIGO_POSTAL.Location = New System.Drawing.Point(13, 443)
        Me.TXT_CODIGO_POSTAL.MaxLength = 10
        Me.TXT_CODIGO_POSTAL.Name = "TXT_CODIGO_POSTAL"
        Me.TXT_CODIGO_POSTAL.Size = New System.Drawing.Size(106, 27)
        Me.TXT_CODIGO_POSTAL.TabIndex = 7
        Me.TXT_CODIGO_POSTAL.Tag = "E"
        '
        'TXT_DOMICILIO
        '
        Me.TXT_DOMICILIO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DOMICILIO.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_DOMICILIO.Location = New System.Drawing.Point(12, 388)
        Me.TXT_DOMICILIO.MaxLength = 255
        Me.TXT_DOMICILIO.Name = "TXT_DOMICILIO"
        Me.TXT_DOMICILIO.Size = New System.Drawing.Size(727, 27)
        Me.TXT_DOMICILIO.TabIndex = 5
        '
        'TXT_NOMBRE
        '
        Me.TXT_NOMBRE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_NOMBRE.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_NOMBRE.Location = New System.Drawing.Point(12, 211)
        Me.TXT_NOMBRE.MaxLength = 255
        Me.TXT_NOMBRE.Name = "TXT_NOMBRE"
        Me.TXT_NOMBRE.Size = New System.Drawing.Size(479, 27)
        Me.TXT_NOMBRE.TabIndex = 0
        '
        'CMB_EMPLEADOS
        '
        Me.CMB_EMPLEADOS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_EMPLEADOS.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMB_EMPLEADOS.FormattingEnabled = True
        Me.CMB_EMPLEADOS.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.CMB_EMPLEADOS.Location = New System.Drawing.Point(239, 256)
        Me.CMB_EMPLEADOS.Name = "CMB_EMPLEADOS"
        Me.CMB_EMPLEADOS.Size = New System.Drawing.Size(63, 27)
        Me.CMB_EMPLEADOS.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(10, 190)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(276, 19)
        Me.Label1.TabIndex = 516
        Me.Label1.Text = "Introduzca el nombre de la empresa: "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(495, 190)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(178, 19)
        Me.Label2.TabIndex = 517
        Me.Label2.Text = "Introduzca el NIF o DNI"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(9, 259)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(223, 19)
        Me.Label5.TabIndex = 518
        Me.Label5.Text = "¿cuantos empleados trabajan?"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(52, 293)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(180, 19)
        Me.Label6.TabIndex = 519
        Me.Label6.Text = "Seleccione una actividad"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(123, 329)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(109, 19)
        Me.Label8.TabIndex = 520
        Me.Label8.Text = "Nombre Fiscal"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(10, 365)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(279, 19)
        Me.Label4.TabIndex = 521
        Me.Label4.Text = "Introduzca la dirección de la empresa:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(13, 420)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(106, 19)
        Me.Label9.TabIndex = 522
        Me.Label9.Text = "Código postal"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(124, 420)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 19)
        Me.Label10.TabIndex = 523
        Me.Label10.Text = "Provincia"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(313, 420)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 19)
        Me.Label11.TabIndex = 524
        Me.Label11.Text = "Población"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(12, 477)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 19)
        Me.Label3.TabIndex = 525
        Me.Label3.Text = "Teléfono"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(153, 477)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 19)
        Me.Label7.TabIndex = 526
        Me.Label7.Text = "Teléfono movil"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(305, 262)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(221, 19)
        Me.Label12.TabIndex = 527
        Me.Label12.Text = "(Seleccione 1 si es autonomo)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(313, 477)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(138, 19)
        Me.Label13.TabIndex = 529
        Me.Label13.Text = "Correo electrónico"
        '
        'TXT_EMAIL
        '
        Me.TXT_EMAIL.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_EMAIL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_EMAIL.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_EMAIL.Location = New System.Drawing.Point(316, 499)
        Me.TXT_EMAIL.MaxLength = 100
        Me.TXT_EMAIL.Name = "TXT_EMAIL"
        Me.TXT_EMAIL.Size = New System.Drawing.Size(423, 27)
        Me.TXT_EMAIL.TabIndex = 12
        '
        'TXT_POBLACION
        '
        Me.TXT_POBLACION.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_POBLACION.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_POBLACION.Location = New System.Drawing.Point(316, 443)
        Me.TXT_POBLACION.MaxLength = 255
        Me.TXT_POBLACION.Name = "TXT_POBLACION"
        Me.TXT_POBLACION.Size = New System.Drawing.Size(382, 27)
        Me.TXT_POBLACION.TabIndex = 9
        '
        'TXT_PROVINCIA
        '
        Me.TXT_PROVINCIA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PROVINCIA.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_PROVINCIA.Location = New System.Drawing.Point(127, 443)
        Me.TXT_PROVINCIA.MaxLength = 255
        Me.TXT_PROVINCIA.Name = "TXT_PROVINCIA"
        Me.TXT_PROVINCIA.Size = New System.Drawing.Size(180, 27)
        Me.TXT_PROVINCIA.TabIndex = 8
        '
        'TXT_TELEFONO
        '
        Me.TXT_TELEFONO.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_TELEFONO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TELEFONO.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_TELEFONO.Location = New System.Drawing.Point(14, 499)
        Me.TXT_TELEFONO.MaxLength = 15
        Me.TXT_TELEFONO.Name = "TXT_TELEFONO"
        Me.TXT_TELEFONO.Size = New System.Drawing.Size(137, 27)
        Me.TXT_TELEFONO.TabIndex = 10
        Me.TXT_TELEFONO.Tag = "E+"
        '
        'TXT_MOVIL
        '
        Me.TXT_MOVIL.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_MOVIL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_MOVIL.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_MOVIL.Location = New System.Drawing.Point(157, 499)
        Me.TXT_MOVIL.MaxLength = 15
        Me.TXT_MOVIL.Name = "TXT_MOVIL"
        Me.TXT_MOVIL.Size = New System.Drawing.Size(150, 27)
        Me.TXT_MOVIL.TabIndex = 11
        Me.TXT_MOVIL.Tag = "E+"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.TXT_CONFIRMAR)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.TXT_USUARIO)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.LBL_CONTRASENA)
        Me.Panel1.Controls.Add(Me.TXT_CONTRASEÑA)
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 44)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(752, 129)
        Me.Panel1.TabIndex = 690
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(34, 74)
        Me.Label16.Margin = New System.Windows.Forms.Padding(3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(85, 38)
        Me.Label16.TabIndex = 383
        Me.Label16.Text = "Confirmar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "contraseña"
        '
        'TXT_CONFIRMAR
        '
        Me.TXT_CONFIRMAR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CONFIRMAR.Location = New System.Drawing.Point(124, 83)
        Me.TXT_CONFIRMAR.Name = "TXT_CONFIRMAR"
        Me.TXT_CONFIRMAR.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TXT_CONFIRMAR.Size = New System.Drawing.Size(296, 27)
        Me.TXT_CONFIRMAR.SkipLiterals = False
        Me.TXT_CONFIRMAR.TabIndex = 382
        Me.TXT_CONFIRMAR.UseSystemPasswordChar = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(452, 18)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(284, 57)
        Me.Label15.TabIndex = 381
        Me.Label15.Text = "Escriba aqui el usuario y la contraseña " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "con la" & _
            " que desea iniciar  sesion en el " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "programa Intacto Red"
        '
        'TXT_USUARIO
        '
        Me.TXT_USUARIO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_USUARIO.Location = New System.Drawing.Point(124, 17)
        Me.TXT_USUARIO.MaxLength = 20
        Me.TXT_USUARIO.Name = "TXT_USUARIO"
        Me.TXT_USUARIO.Size = New System.Drawing.Size(296, 27)
        Me.TXT_USUARIO.TabIndex = 377
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(50, 20)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(63, 19)
        Me.Label14.TabIndex = 380
        Me.Label14.Text = "Usuario"
        '
        'LBL_CONTRASENA
        '
        Me.LBL_CONTRASENA.AutoSize = True
        Me.LBL_CONTRASENA.BackColor = System.Drawing.Color.Transparent
        Me.LBL_CONTRASENA.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_CONTRASENA.ForeColor = System.Drawing.Color.White
        Me.LBL_CONTRASENA.Location = New System.Drawing.Point(30, 51)
        Me.LBL_CONTRASENA.Margin = New System.Windows.Forms.Padding(3)
        Me.LBL_CONTRASENA.Name = "LBL_CONTRASENA"
        Me.LBL_CONTRASENA.Size = New System.Drawing.Size(88, 19)
        Me.LBL_CONTRASENA.TabIndex = 379
        Me.LBL_CONTRASENA.Text = "Contraseña"
        '
        'TXT_CONTRASEÑA
        '
        Me.TXT_CONTRASEÑA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CONTRASEÑA.Location = New System.Drawing.Point(124, 50)
        Me.TXT_CONTRASEÑA.Name = "TXT_CONTRASEÑA"
        Me.TXT_CONTRASEÑA.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TXT_CONTRASEÑA.Size = New System.Drawing.Size(296, 27)
        Me.TXT_CONTRASEÑA.SkipLiterals = False
        Me.TXT_CONTRASEÑA.TabIndex = 378
        Me.TXT_CONTRASEÑA.UseSystemPasswordChar = True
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
        Me.CMD_PRESUPUESTO.Location = New System.Drawing.Point(711, 438)
        Me.CMD_PRESUPUESTO.Name = "CMD_PRESUPUESTO"
        Me.CMD_PRESUPUESTO.Size = New System.Drawing.Size(28, 28)
        Me.CMD_PRESUPUESTO.TabIndex = 689
        Me.CMD_PRESUPUESTO.TabStop = False
        Me.CMD_PRESUPUESTO.UseVisualStyleBackColor = False
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_VIDEO, Me.CMD_GUARDAR, Me.ToolStripLabel4})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(752, 43)
        Me.TST_BOTONERA.TabIndex = 15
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
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'TXT_COLEGIADO
        '
        Me.TXT_COLEGIADO.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_COLEGIADO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_COLEGIADO.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_COLEGIADO.Location = New System.Drawing.Point(545, 291)
        Me.TXT_COLEGIADO.MaxLength = 100
        Me.TXT_COLEGIADO.Name = "TXT_COLEGIADO"
        Me.TXT_COLEGIADO.Size = New System.Drawing.Size(195, 27)
        Me.TXT_COLEGIADO.TabIndex = 691
        '
        'LBL_COLEGIADO
        '
        Me.LBL_COLEGIADO.AutoSize = True
        Me.LBL_COLEGIADO.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.LBL_COLEGIADO.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_COLEGIADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_COLEGIADO.Location = New System.Drawing.Point(541, 262)
        Me.LBL_COLEGIADO.Name = "LBL_COLEGIADO"
        Me.LBL_COLEGIADO.Size = New System.Drawing.Size(201, 19)
        Me.LBL_COLEGIADO.TabIndex = 692
        Me.LBL_COLEGIADO.Text = "Colegiado (num y nombre)"
        '
        'FRM_EMPRESA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(752, 543)
        Me.ControlBox = False
        Me.Controls.Add(Me.LBL_COLEGIADO)
        Me.Controls.Add(Me.TXT_COLEGIADO)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CMD_PRESUPUESTO)
        Me.Controls.Add(Me.TXT_MOVIL)
        Me.Controls.Add(Me.TXT_TELEFONO)
        Me.Controls.Add(Me.TXT_POBLACION)
        Me.Controls.Add(Me.TXT_PROVINCIA)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TXT_EMAIL)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CMB_EMPLEADOS)
        Me.Controls.Add(Me.TXT_GERENTE)
        Me.Controls.Add(Me.CMB_ACTIVIDAD)
        Me.Controls.Add(Me.TXT_DNI)
        Me.Controls.Add(Me.TXT_CODIGO_POSTAL)
        Me.Controls.Add(Me.TXT_DOMICILIO)
        Me.Controls.Add(Me.TXT_NOMBRE)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_EMPRESA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Empresa"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TXT_GERENTE As System.Windows.Forms.TextBox
    Friend WithEvents CMB_ACTIVIDAD As ComboBoxMono
    Friend WithEvents TXT_DNI As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CODIGO_POSTAL As System.Windows.Forms.TextBox
    Friend WithEvents TXT_DOMICILIO As System.Windows.Forms.TextBox
    Friend WithEvents TXT_NOMBRE As System.Windows.Forms.TextBox
    Friend WithEvents CMB_EMPLEADOS As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TXT_EMAIL As System.Windows.Forms.TextBox
    Friend WithEvents TXT_POBLACION As System.Windows.Forms.TextBox
    Friend WithEvents TXT_PROVINCIA As System.Windows.Forms.TextBox
    Friend WithEvents TXT_TELEFONO As System.Windows.Forms.TextBox
    Friend WithEvents TXT_MOVIL As System.Windows.Forms.TextBox
    Friend WithEvents CMD_PRESUPUESTO As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TXT_USUARIO As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents LBL_CONTRASENA As System.Windows.Forms.Label
    Friend WithEvents TXT_CONTRASEÑA As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TXT_COLEGIADO As System.Windows.Forms.TextBox
    Friend WithEvents LBL_COLEGIADO As System.Windows.Forms.Label
    Friend WithEvents CMD_VIDEO As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TXT_CONFIRMAR As System.Windows.Forms.MaskedTextBox
End Class
