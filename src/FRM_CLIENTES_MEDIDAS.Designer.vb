<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_CLIENTES_MEDIDAS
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
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton
        Me.CMD_ELIMINAR = New System.Windows.Forms.ToolStripButton
        Me.Panel147 = New System.Windows.Forms.Panel
        Me.Label92 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.TXT_TORAX2 = New System.Windows.Forms.TextBox
        Me.TXT_PESO2 = New System.Windows.Forms.TextBox
        Me.TXT_MUSLO_IZQUIERDO2 = New System.Windows.Forms.TextBox
        Me.TXT_RODILLA_IZQUIERDA2 = New System.Windows.Forms.TextBox
        Me.TXT_MUSLO_DERECHO2 = New System.Windows.Forms.TextBox
        Me.TXT_TOBILLO_DERECHO2 = New System.Windows.Forms.TextBox
        Me.TXT_CADERA2 = New System.Windows.Forms.TextBox
        Me.TXT_TOBILLO_IZQUIERDO2 = New System.Windows.Forms.TextBox
        Me.TXT_CINTURA2 = New System.Windows.Forms.TextBox
        Me.TXT_BRAZO_DERECHO2 = New System.Windows.Forms.TextBox
        Me.TXT_RODILLA_DERECHA2 = New System.Windows.Forms.TextBox
        Me.TXT_BRAZO_IZQUIERDO2 = New System.Windows.Forms.TextBox
        Me.Panel146 = New System.Windows.Forms.Panel
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.TXT_TORAX1 = New System.Windows.Forms.TextBox
        Me.TXT_PESO1 = New System.Windows.Forms.TextBox
        Me.TXT_MUSLO_IZQUIERDO1 = New System.Windows.Forms.TextBox
        Me.TXT_RODILLA_IZQUIERDA1 = New System.Windows.Forms.TextBox
        Me.TXT_MUSLO_DERECHO1 = New System.Windows.Forms.TextBox
        Me.TXT_TOBILLO_DERECHO1 = New System.Windows.Forms.TextBox
        Me.TXT_CADERA1 = New System.Windows.Forms.TextBox
        Me.TXT_TOBILLO_IZQUIERDO1 = New System.Windows.Forms.TextBox
        Me.TXT_CINTURA1 = New System.Windows.Forms.TextBox
        Me.TXT_BRAZO_DERECHO1 = New System.Windows.Forms.TextBox
        Me.TXT_RODILLA_DERECHA1 = New System.Windows.Forms.TextBox
        Me.TXT_BRAZO_IZQUIERDO1 = New System.Windows.Forms.TextBox
        Me.Label91 = New System.Windows.Forms.Label
        Me.TXT_ALTURA = New System.Windows.Forms.TextBox
        Me.DTP_FECHA = New System.Windows.Forms.DateTimePicker
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.TST_BOTONERA.SuspendLayout()
        Me.Panel147.SuspendLayout()
        Me.Panel146.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(8, 53)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(560, 24)
        Me.TextBox2.TabIndex = 549
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "Anote las medidas de su cliente. Especifique la fecha, la altura y las medidas."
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
        Me.TST_BOTONERA.Size = New System.Drawing.Size(572, 43)
        Me.TST_BOTONERA.TabIndex = 548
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
        'Panel147
        '
        Me.Panel147.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel147.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel147.Controls.Add(Me.Label92)
        Me.Panel147.Controls.Add(Me.Label65)
        Me.Panel147.Controls.Add(Me.Label66)
        Me.Panel147.Controls.Add(Me.Label67)
        Me.Panel147.Controls.Add(Me.Label68)
        Me.Panel147.Controls.Add(Me.Label69)
        Me.Panel147.Controls.Add(Me.Label70)
        Me.Panel147.Controls.Add(Me.Label71)
        Me.Panel147.Controls.Add(Me.Label72)
        Me.Panel147.Controls.Add(Me.Label73)
        Me.Panel147.Controls.Add(Me.Label74)
        Me.Panel147.Controls.Add(Me.Label75)
        Me.Panel147.Controls.Add(Me.Label76)
        Me.Panel147.Controls.Add(Me.TXT_TORAX2)
        Me.Panel147.Controls.Add(Me.TXT_PESO2)
        Me.Panel147.Controls.Add(Me.TXT_MUSLO_IZQUIERDO2)
        Me.Panel147.Controls.Add(Me.TXT_RODILLA_IZQUIERDA2)
        Me.Panel147.Controls.Add(Me.TXT_MUSLO_DERECHO2)
        Me.Panel147.Controls.Add(Me.TXT_TOBILLO_DERECHO2)
        Me.Panel147.Controls.Add(Me.TXT_CADERA2)
        Me.Panel147.Controls.Add(Me.TXT_TOBILLO_IZQUIERDO2)
        Me.Panel147.Controls.Add(Me.TXT_CINTURA2)
        Me.Panel147.Controls.Add(Me.TXT_BRAZO_DERECHO2)
        Me.Panel147.Controls.Add(Me.TXT_RODILLA_DERECHA2)
        Me.Panel147.Controls.Add(Me.TXT_BRAZO_IZQUIERDO2)
        Me.Panel147.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Panel147.Location = New System.Drawing.Point(12, 363)
        Me.Panel147.Name = "Panel147"
        Me.Panel147.Size = New System.Drawing.Size(549, 208)
        Me.Panel147.TabIndex = 3
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.BackColor = System.Drawing.Color.White
        Me.Label92.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label92.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label92.Location = New System.Drawing.Point(2, 2)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(78, 21)
        Me.Label92.TabIndex = 0
        Me.Label92.Text = "DESPUÉS"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label65.ForeColor = System.Drawing.Color.White
        Me.Label65.Location = New System.Drawing.Point(384, 173)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(42, 19)
        Me.Label65.TabIndex = 507
        Me.Label65.Text = "Peso"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label66.ForeColor = System.Drawing.Color.White
        Me.Label66.Location = New System.Drawing.Point(308, 141)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(118, 19)
        Me.Label66.TabIndex = 506
        Me.Label66.Text = "Brazo izquierdo"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label67.ForeColor = System.Drawing.Color.White
        Me.Label67.Location = New System.Drawing.Point(317, 109)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(109, 19)
        Me.Label67.TabIndex = 505
        Me.Label67.Text = "Brazo derecho"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label68.ForeColor = System.Drawing.Color.White
        Me.Label68.Location = New System.Drawing.Point(298, 77)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(128, 19)
        Me.Label68.TabIndex = 504
        Me.Label68.Text = "Tobillo izquierdo"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label69.ForeColor = System.Drawing.Color.White
        Me.Label69.Location = New System.Drawing.Point(307, 45)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(119, 19)
        Me.Label69.TabIndex = 503
        Me.Label69.Text = "Tobillo derecho"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label70.ForeColor = System.Drawing.Color.White
        Me.Label70.Location = New System.Drawing.Point(300, 13)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(126, 19)
        Me.Label70.TabIndex = 491
        Me.Label70.Text = "Rodilla izquierda"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label71.ForeColor = System.Drawing.Color.White
        Me.Label71.Location = New System.Drawing.Point(41, 173)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(117, 19)
        Me.Label71.TabIndex = 502
        Me.Label71.Text = "Rodilla derecha"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label72.ForeColor = System.Drawing.Color.White
        Me.Label72.Location = New System.Drawing.Point(38, 143)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(120, 19)
        Me.Label72.TabIndex = 501
        Me.Label72.Text = "Muslo izquierdo"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label73.ForeColor = System.Drawing.Color.White
        Me.Label73.Location = New System.Drawing.Point(47, 111)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(111, 19)
        Me.Label73.TabIndex = 500
        Me.Label73.Text = "Muslo derecho"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label74.ForeColor = System.Drawing.Color.White
        Me.Label74.Location = New System.Drawing.Point(100, 79)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(58, 19)
        Me.Label74.TabIndex = 499
        Me.Label74.Text = "Cadera"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label75.ForeColor = System.Drawing.Color.White
        Me.Label75.Location = New System.Drawing.Point(98, 47)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(60, 19)
        Me.Label75.TabIndex = 498
        Me.Label75.Text = "Cintura"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label76.ForeColor = System.Drawing.Color.White
        Me.Label76.Location = New System.Drawing.Point(108, 15)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(50, 19)
        Me.Label76.TabIndex = 497
        Me.Label76.Text = "Torax"
        '
        'TXT_TORAX2
        '
        Me.TXT_TORAX2.AcceptsTab = True
        Me.TXT_TORAX2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TORAX2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_TORAX2.Location = New System.Drawing.Point(168, 11)
        Me.TXT_TORAX2.MaxLength = 8
        Me.TXT_TORAX2.Name = "TXT_TORAX2"
        Me.TXT_TORAX2.Size = New System.Drawing.Size(100, 27)
        Me.TXT_TORAX2.TabIndex = 0
        '
        'TXT_PESO2
        '
        Me.TXT_PESO2.AcceptsTab = True
        Me.TXT_PESO2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PESO2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_PESO2.Location = New System.Drawing.Point(434, 169)
        Me.TXT_PESO2.MaxLength = 8
        Me.TXT_PESO2.Name = "TXT_PESO2"
        Me.TXT_PESO2.Size = New System.Drawing.Size(100, 27)
        Me.TXT_PESO2.TabIndex = 11
        '
        'TXT_MUSLO_IZQUIERDO2
        '
        Me.TXT_MUSLO_IZQUIERDO2.AcceptsTab = True
        Me.TXT_MUSLO_IZQUIERDO2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_MUSLO_IZQUIERDO2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_MUSLO_IZQUIERDO2.Location = New System.Drawing.Point(168, 139)
        Me.TXT_MUSLO_IZQUIERDO2.MaxLength = 8
        Me.TXT_MUSLO_IZQUIERDO2.Name = "TXT_MUSLO_IZQUIERDO2"
        Me.TXT_MUSLO_IZQUIERDO2.Size = New System.Drawing.Size(100, 27)
        Me.TXT_MUSLO_IZQUIERDO2.TabIndex = 4
        '
        'TXT_RODILLA_IZQUIERDA2
        '
        Me.TXT_RODILLA_IZQUIERDA2.AcceptsTab = True
        Me.TXT_RODILLA_IZQUIERDA2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_RODILLA_IZQUIERDA2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_RODILLA_IZQUIERDA2.Location = New System.Drawing.Point(434, 9)
        Me.TXT_RODILLA_IZQUIERDA2.MaxLength = 8
        Me.TXT_RODILLA_IZQUIERDA2.Name = "TXT_RODILLA_IZQUIERDA2"
        Me.TXT_RODILLA_IZQUIERDA2.Size = New System.Drawing.Size(100, 27)
        Me.TXT_RODILLA_IZQUIERDA2.TabIndex = 6
        '
        'TXT_MUSLO_DERECHO2
        '
        Me.TXT_MUSLO_DERECHO2.AcceptsTab = True
        Me.TXT_MUSLO_DERECHO2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_MUSLO_DERECHO2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_MUSLO_DERECHO2.Location = New System.Drawing.Point(168, 107)
        Me.TXT_MUSLO_DERECHO2.MaxLength = 8
        Me.TXT_MUSLO_DERECHO2.Name = "TXT_MUSLO_DERECHO2"
        Me.TXT_MUSLO_DERECHO2.Size = New System.Drawing.Size(100, 27)
        Me.TXT_MUSLO_DERECHO2.TabIndex = 3
        '
        'TXT_TOBILLO_DERECHO2
        '
        Me.TXT_TOBILLO_DERECHO2.AcceptsTab = True
        Me.TXT_TOBILLO_DERECHO2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TOBILLO_DERECHO2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_TOBILLO_DERECHO2.Location = New System.Drawing.Point(434, 41)
        Me.TXT_TOBILLO_DERECHO2.MaxLength = 8
        Me.TXT_TOBILLO_DERECHO2.Name = "TXT_TOBILLO_DERECHO2"
        Me.TXT_TOBILLO_DERECHO2.Size = New System.Drawing.Size(100, 27)
        Me.TXT_TOBILLO_DERECHO2.TabIndex = 7
        '
        'TXT_CADERA2
        '
        Me.TXT_CADERA2.AcceptsTab = True
        Me.TXT_CADERA2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CADERA2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_CADERA2.Location = New System.Drawing.Point(168, 75)
        Me.TXT_CADERA2.MaxLength = 8
        Me.TXT_CADERA2.Name = "TXT_CADERA2"
        Me.TXT_CADERA2.Size = New System.Drawing.Size(100, 27)
        Me.TXT_CADERA2.TabIndex = 2
        '
        'TXT_TOBILLO_IZQUIERDO2
        '
        Me.TXT_TOBILLO_IZQUIERDO2.AcceptsTab = True
        Me.TXT_TOBILLO_IZQUIERDO2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TOBILLO_IZQUIERDO2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_TOBILLO_IZQUIERDO2.Location = New System.Drawing.Point(434, 73)
        Me.TXT_TOBILLO_IZQUIERDO2.MaxLength = 8
        Me.TXT_TOBILLO_IZQUIERDO2.Name = "TXT_TOBILLO_IZQUIERDO2"
        Me.TXT_TOBILLO_IZQUIERDO2.Size = New System.Drawing.Size(100, 27)
        Me.TXT_TOBILLO_IZQUIERDO2.TabIndex = 8
        '
        'TXT_CINTURA2
        '
        Me.TXT_CINTURA2.AcceptsTab = True
        Me.TXT_CINTURA2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CINTURA2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_CINTURA2.Location = New System.Drawing.Point(168, 43)
        Me.TXT_CINTURA2.MaxLength = 8
        Me.TXT_CINTURA2.Name = "TXT_CINTURA2"
        Me.TXT_CINTURA2.Size = New System.Drawing.Size(100, 27)
        Me.TXT_CINTURA2.TabIndex = 1
        '
        'TXT_BRAZO_DERECHO2
        '
        Me.TXT_BRAZO_DERECHO2.AcceptsTab = True
        Me.TXT_BRAZO_DERECHO2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_BRAZO_DERECHO2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_BRAZO_DERECHO2.Location = New System.Drawing.Point(434, 105)
        Me.TXT_BRAZO_DERECHO2.MaxLength = 8
        Me.TXT_BRAZO_DERECHO2.Name = "TXT_BRAZO_DERECHO2"
        Me.TXT_BRAZO_DERECHO2.Size = New System.Drawing.Size(100, 27)
        Me.TXT_BRAZO_DERECHO2.TabIndex = 9
        '
        'TXT_RODILLA_DERECHA2
        '
        Me.TXT_RODILLA_DERECHA2.AcceptsTab = True
        Me.TXT_RODILLA_DERECHA2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_RODILLA_DERECHA2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_RODILLA_DERECHA2.Location = New System.Drawing.Point(168, 171)
        Me.TXT_RODILLA_DERECHA2.MaxLength = 8
        Me.TXT_RODILLA_DERECHA2.Name = "TXT_RODILLA_DERECHA2"
        Me.TXT_RODILLA_DERECHA2.Size = New System.Drawing.Size(100, 27)
        Me.TXT_RODILLA_DERECHA2.TabIndex = 5
        '
        'TXT_BRAZO_IZQUIERDO2
        '
        Me.TXT_BRAZO_IZQUIERDO2.AcceptsTab = True
        Me.TXT_BRAZO_IZQUIERDO2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_BRAZO_IZQUIERDO2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_BRAZO_IZQUIERDO2.Location = New System.Drawing.Point(434, 137)
        Me.TXT_BRAZO_IZQUIERDO2.MaxLength = 8
        Me.TXT_BRAZO_IZQUIERDO2.Name = "TXT_BRAZO_IZQUIERDO2"
        Me.TXT_BRAZO_IZQUIERDO2.Size = New System.Drawing.Size(100, 27)
        Me.TXT_BRAZO_IZQUIERDO2.TabIndex = 10
        '
        'Panel146
        '
        Me.Panel146.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel146.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel146.Controls.Add(Me.Label62)
        Me.Panel146.Controls.Add(Me.Label63)
        Me.Panel146.Controls.Add(Me.Label64)
        Me.Panel146.Controls.Add(Me.Label59)
        Me.Panel146.Controls.Add(Me.Label60)
        Me.Panel146.Controls.Add(Me.Label61)
        Me.Panel146.Controls.Add(Me.Label58)
        Me.Panel146.Controls.Add(Me.Label57)
        Me.Panel146.Controls.Add(Me.Label56)
        Me.Panel146.Controls.Add(Me.Label55)
        Me.Panel146.Controls.Add(Me.Label54)
        Me.Panel146.Controls.Add(Me.Label53)
        Me.Panel146.Controls.Add(Me.TXT_TORAX1)
        Me.Panel146.Controls.Add(Me.TXT_PESO1)
        Me.Panel146.Controls.Add(Me.TXT_MUSLO_IZQUIERDO1)
        Me.Panel146.Controls.Add(Me.TXT_RODILLA_IZQUIERDA1)
        Me.Panel146.Controls.Add(Me.TXT_MUSLO_DERECHO1)
        Me.Panel146.Controls.Add(Me.TXT_TOBILLO_DERECHO1)
        Me.Panel146.Controls.Add(Me.TXT_CADERA1)
        Me.Panel146.Controls.Add(Me.TXT_TOBILLO_IZQUIERDO1)
        Me.Panel146.Controls.Add(Me.TXT_CINTURA1)
        Me.Panel146.Controls.Add(Me.TXT_BRAZO_DERECHO1)
        Me.Panel146.Controls.Add(Me.TXT_RODILLA_DERECHA1)
        Me.Panel146.Controls.Add(Me.TXT_BRAZO_IZQUIERDO1)
        Me.Panel146.Controls.Add(Me.Label91)
        Me.Panel146.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Panel146.Location = New System.Drawing.Point(12, 135)
        Me.Panel146.Name = "Panel146"
        Me.Panel146.Size = New System.Drawing.Size(549, 210)
        Me.Panel146.TabIndex = 2
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label62.ForeColor = System.Drawing.Color.White
        Me.Label62.Location = New System.Drawing.Point(385, 174)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(42, 19)
        Me.Label62.TabIndex = 481
        Me.Label62.Text = "Peso"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label63.ForeColor = System.Drawing.Color.White
        Me.Label63.Location = New System.Drawing.Point(309, 143)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(118, 19)
        Me.Label63.TabIndex = 480
        Me.Label63.Text = "Brazo izquierdo"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label64.ForeColor = System.Drawing.Color.White
        Me.Label64.Location = New System.Drawing.Point(318, 111)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(109, 19)
        Me.Label64.TabIndex = 479
        Me.Label64.Text = "Brazo derecho"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label59.ForeColor = System.Drawing.Color.White
        Me.Label59.Location = New System.Drawing.Point(299, 79)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(128, 19)
        Me.Label59.TabIndex = 478
        Me.Label59.Text = "Tobillo izquierdo"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label60.ForeColor = System.Drawing.Color.White
        Me.Label60.Location = New System.Drawing.Point(308, 47)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(119, 19)
        Me.Label60.TabIndex = 477
        Me.Label60.Text = "Tobillo derecho"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label61.ForeColor = System.Drawing.Color.White
        Me.Label61.Location = New System.Drawing.Point(301, 15)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(126, 19)
        Me.Label61.TabIndex = 476
        Me.Label61.Text = "Rodilla izquierda"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label58.ForeColor = System.Drawing.Color.White
        Me.Label58.Location = New System.Drawing.Point(41, 174)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(117, 19)
        Me.Label58.TabIndex = 475
        Me.Label58.Text = "Rodilla derecha"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label57.ForeColor = System.Drawing.Color.White
        Me.Label57.Location = New System.Drawing.Point(38, 144)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(120, 19)
        Me.Label57.TabIndex = 474
        Me.Label57.Text = "Muslo izquierdo"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label56.ForeColor = System.Drawing.Color.White
        Me.Label56.Location = New System.Drawing.Point(47, 112)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(111, 19)
        Me.Label56.TabIndex = 473
        Me.Label56.Text = "Muslo derecho"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label55.ForeColor = System.Drawing.Color.White
        Me.Label55.Location = New System.Drawing.Point(100, 80)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(58, 19)
        Me.Label55.TabIndex = 472
        Me.Label55.Text = "Cadera"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label54.ForeColor = System.Drawing.Color.White
        Me.Label54.Location = New System.Drawing.Point(98, 48)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(60, 19)
        Me.Label54.TabIndex = 471
        Me.Label54.Text = "Cintura"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label53.ForeColor = System.Drawing.Color.White
        Me.Label53.Location = New System.Drawing.Point(108, 16)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(50, 19)
        Me.Label53.TabIndex = 470
        Me.Label53.Text = "Torax"
        '
        'TXT_TORAX1
        '
        Me.TXT_TORAX1.AcceptsTab = True
        Me.TXT_TORAX1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TORAX1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_TORAX1.Location = New System.Drawing.Point(168, 12)
        Me.TXT_TORAX1.MaxLength = 8
        Me.TXT_TORAX1.Name = "TXT_TORAX1"
        Me.TXT_TORAX1.Size = New System.Drawing.Size(100, 27)
        Me.TXT_TORAX1.TabIndex = 0
        '
        'TXT_PESO1
        '
        Me.TXT_PESO1.AcceptsTab = True
        Me.TXT_PESO1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PESO1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_PESO1.Location = New System.Drawing.Point(434, 172)
        Me.TXT_PESO1.MaxLength = 8
        Me.TXT_PESO1.Name = "TXT_PESO1"
        Me.TXT_PESO1.Size = New System.Drawing.Size(100, 27)
        Me.TXT_PESO1.TabIndex = 11
        '
        'TXT_MUSLO_IZQUIERDO1
        '
        Me.TXT_MUSLO_IZQUIERDO1.AcceptsTab = True
        Me.TXT_MUSLO_IZQUIERDO1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_MUSLO_IZQUIERDO1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_MUSLO_IZQUIERDO1.Location = New System.Drawing.Point(168, 140)
        Me.TXT_MUSLO_IZQUIERDO1.MaxLength = 8
        Me.TXT_MUSLO_IZQUIERDO1.Name = "TXT_MUSLO_IZQUIERDO1"
        Me.TXT_MUSLO_IZQUIERDO1.Size = New System.Drawing.Size(100, 27)
        Me.TXT_MUSLO_IZQUIERDO1.TabIndex = 4
        '
        'TXT_RODILLA_IZQUIERDA1
        '
        Me.TXT_RODILLA_IZQUIERDA1.AcceptsTab = True
        Me.TXT_RODILLA_IZQUIERDA1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_RODILLA_IZQUIERDA1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_RODILLA_IZQUIERDA1.Location = New System.Drawing.Point(434, 12)
        Me.TXT_RODILLA_IZQUIERDA1.MaxLength = 8
        Me.TXT_RODILLA_IZQUIERDA1.Name = "TXT_RODILLA_IZQUIERDA1"
        Me.TXT_RODILLA_IZQUIERDA1.Size = New System.Drawing.Size(100, 27)
        Me.TXT_RODILLA_IZQUIERDA1.TabIndex = 6
        '
        'TXT_MUSLO_DERECHO1
        '
        Me.TXT_MUSLO_DERECHO1.AcceptsTab = True
        Me.TXT_MUSLO_DERECHO1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_MUSLO_DERECHO1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_MUSLO_DERECHO1.Location = New System.Drawing.Point(168, 108)
        Me.TXT_MUSLO_DERECHO1.MaxLength = 8
        Me.TXT_MUSLO_DERECHO1.Name = "TXT_MUSLO_DERECHO1"
        Me.TXT_MUSLO_DERECHO1.Size = New System.Drawing.Size(100, 27)
        Me.TXT_MUSLO_DERECHO1.TabIndex = 3
        '
        'TXT_TOBILLO_DERECHO1
        '
        Me.TXT_TOBILLO_DERECHO1.AcceptsTab = True
        Me.TXT_TOBILLO_DERECHO1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TOBILLO_DERECHO1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_TOBILLO_DERECHO1.Location = New System.Drawing.Point(434, 44)
        Me.TXT_TOBILLO_DERECHO1.MaxLength = 8
        Me.TXT_TOBILLO_DERECHO1.Name = "TXT_TOBILLO_DERECHO1"
        Me.TXT_TOBILLO_DERECHO1.Size = New System.Drawing.Size(100, 27)
        Me.TXT_TOBILLO_DERECHO1.TabIndex = 7
        '
        'TXT_CADERA1
        '
        Me.TXT_CADERA1.AcceptsTab = True
        Me.TXT_CADERA1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CADERA1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_CADERA1.Location = New System.Drawing.Point(168, 76)
        Me.TXT_CADERA1.MaxLength = 8
        Me.TXT_CADERA1.Name = "TXT_CADERA1"
        Me.TXT_CADERA1.Size = New System.Drawing.Size(100, 27)
        Me.TXT_CADERA1.TabIndex = 2
        '
        'TXT_TOBILLO_IZQUIERDO1
        '
        Me.TXT_TOBILLO_IZQUIERDO1.AcceptsTab = True
        Me.TXT_TOBILLO_IZQUIERDO1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TOBILLO_IZQUIERDO1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_TOBILLO_IZQUIERDO1.Location = New System.Drawing.Point(434, 76)
        Me.TXT_TOBILLO_IZQUIERDO1.MaxLength = 8
        Me.TXT_TOBILLO_IZQUIERDO1.Name = "TXT_TOBILLO_IZQUIERDO1"
        Me.TXT_TOBILLO_IZQUIERDO1.Size = New System.Drawing.Size(100, 27)
        Me.TXT_TOBILLO_IZQUIERDO1.TabIndex = 8
        '
        'TXT_CINTURA1
        '
        Me.TXT_CINTURA1.AcceptsTab = True
        Me.TXT_CINTURA1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CINTURA1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_CINTURA1.Location = New System.Drawing.Point(168, 44)
        Me.TXT_CINTURA1.MaxLength = 8
        Me.TXT_CINTURA1.Name = "TXT_CINTURA1"
        Me.TXT_CINTURA1.Size = New System.Drawing.Size(100, 27)
        Me.TXT_CINTURA1.TabIndex = 1
        '
        'TXT_BRAZO_DERECHO1
        '
        Me.TXT_BRAZO_DERECHO1.AcceptsTab = True
        Me.TXT_BRAZO_DERECHO1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_BRAZO_DERECHO1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_BRAZO_DERECHO1.Location = New System.Drawing.Point(434, 108)
        Me.TXT_BRAZO_DERECHO1.MaxLength = 8
        Me.TXT_BRAZO_DERECHO1.Name = "TXT_BRAZO_DERECHO1"
        Me.TXT_BRAZO_DERECHO1.Size = New System.Drawing.Size(100, 27)
        Me.TXT_BRAZO_DERECHO1.TabIndex = 9
        '
        'TXT_RODILLA_DERECHA1
        '
        Me.TXT_RODILLA_DERECHA1.AcceptsTab = True
        Me.TXT_RODILLA_DERECHA1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_RODILLA_DERECHA1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_RODILLA_DERECHA1.Location = New System.Drawing.Point(168, 172)
        Me.TXT_RODILLA_DERECHA1.MaxLength = 8
        Me.TXT_RODILLA_DERECHA1.Name = "TXT_RODILLA_DERECHA1"
        Me.TXT_RODILLA_DERECHA1.Size = New System.Drawing.Size(100, 27)
        Me.TXT_RODILLA_DERECHA1.TabIndex = 5
        '
        'TXT_BRAZO_IZQUIERDO1
        '
        Me.TXT_BRAZO_IZQUIERDO1.AcceptsTab = True
        Me.TXT_BRAZO_IZQUIERDO1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_BRAZO_IZQUIERDO1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_BRAZO_IZQUIERDO1.Location = New System.Drawing.Point(434, 140)
        Me.TXT_BRAZO_IZQUIERDO1.MaxLength = 8
        Me.TXT_BRAZO_IZQUIERDO1.Name = "TXT_BRAZO_IZQUIERDO1"
        Me.TXT_BRAZO_IZQUIERDO1.Size = New System.Drawing.Size(100, 27)
        Me.TXT_BRAZO_IZQUIERDO1.TabIndex = 10
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.BackColor = System.Drawing.Color.White
        Me.Label91.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label91.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label91.Location = New System.Drawing.Point(2, 2)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(61, 21)
        Me.Label91.TabIndex = 458
        Me.Label91.Text = "ANTES"
        '
        'TXT_ALTURA
        '
        Me.TXT_ALTURA.AcceptsTab = True
        Me.TXT_ALTURA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ALTURA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_ALTURA.Location = New System.Drawing.Point(137, 102)
        Me.TXT_ALTURA.MaxLength = 8
        Me.TXT_ALTURA.Name = "TXT_ALTURA"
        Me.TXT_ALTURA.Size = New System.Drawing.Size(118, 27)
        Me.TXT_ALTURA.TabIndex = 1
        '
        'DTP_FECHA
        '
        Me.DTP_FECHA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.DTP_FECHA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_FECHA.Location = New System.Drawing.Point(12, 102)
        Me.DTP_FECHA.Name = "DTP_FECHA"
        Me.DTP_FECHA.Size = New System.Drawing.Size(119, 27)
        Me.DTP_FECHA.TabIndex = 0
        Me.DTP_FECHA.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label31.Location = New System.Drawing.Point(12, 80)
        Me.Label31.Margin = New System.Windows.Forms.Padding(3)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(49, 19)
        Me.Label31.TabIndex = 205
        Me.Label31.Text = "Fecha"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label52.Location = New System.Drawing.Point(134, 80)
        Me.Label52.Margin = New System.Windows.Forms.Padding(3)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(52, 19)
        Me.Label52.TabIndex = 205
        Me.Label52.Text = "Altura"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'FRM_CLIENTES_MEDIDAS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(572, 579)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Panel147)
        Me.Controls.Add(Me.Panel146)
        Me.Controls.Add(Me.TXT_ALTURA)
        Me.Controls.Add(Me.DTP_FECHA)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_CLIENTES_MEDIDAS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes medidas"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.Panel147.ResumeLayout(False)
        Me.Panel147.PerformLayout()
        Me.Panel146.ResumeLayout(False)
        Me.Panel146.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_ELIMINAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel147 As System.Windows.Forms.Panel
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents TXT_TORAX2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_PESO2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_MUSLO_IZQUIERDO2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_RODILLA_IZQUIERDA2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_MUSLO_DERECHO2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_TOBILLO_DERECHO2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CADERA2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_TOBILLO_IZQUIERDO2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CINTURA2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_BRAZO_DERECHO2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_RODILLA_DERECHA2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_BRAZO_IZQUIERDO2 As System.Windows.Forms.TextBox
    Friend WithEvents Panel146 As System.Windows.Forms.Panel
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents TXT_TORAX1 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_PESO1 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_MUSLO_IZQUIERDO1 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_RODILLA_IZQUIERDA1 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_MUSLO_DERECHO1 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_TOBILLO_DERECHO1 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CADERA1 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_TOBILLO_IZQUIERDO1 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CINTURA1 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_BRAZO_DERECHO1 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_RODILLA_DERECHA1 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_BRAZO_IZQUIERDO1 As System.Windows.Forms.TextBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents TXT_ALTURA As System.Windows.Forms.TextBox
    Friend WithEvents DTP_FECHA As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
End Class
