<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_FACTURAS_CONFIGURACION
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
        Me.components = New System.ComponentModel.Container()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton()
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CMD_PROBAR = New System.Windows.Forms.Button()
        Me.CMB_IMPRESORAS = New System.Windows.Forms.ComboBox()
        Me.RB_TIKETS = New System.Windows.Forms.RadioButton()
        Me.RB_A4 = New System.Windows.Forms.RadioButton()
        Me.DLG_IMAGEN = New System.Windows.Forms.OpenFileDialog()
        Me.CMD_BUSCAR = New System.Windows.Forms.Button()
        Me.PIC_LOGO = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TXT_COPIAS = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TXT_LINEAS = New System.Windows.Forms.TextBox()
        Me.CHK_CAJON = New System.Windows.Forms.CheckBox()
        Me.CHK_TICKET = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CMB_ETIQUETAS = New ComboBoxMono()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CHK_CORTAR = New System.Windows.Forms.CheckBox()
        Me.TXT_PIE1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TXT_PIE2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CHK_MOSTRAR = New System.Windows.Forms.CheckBox()
        Me.TXT_PIE3 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.TST_BOTONERA.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PIC_LOGO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(9, 55)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(476, 19)
        Me.TextBox2.TabIndex = 546
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "Configure los parametros de impresion para las facturas"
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
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_GUARDAR, Me.ToolStripLabel4})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(532, 43)
        Me.TST_BOTONERA.TabIndex = 14
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CMD_PROBAR)
        Me.GroupBox1.Controls.Add(Me.CMB_IMPRESORAS)
        Me.GroupBox1.Controls.Add(Me.RB_TIKETS)
        Me.GroupBox1.Controls.Add(Me.RB_A4)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(9, 81)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(513, 102)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Opciones de papel"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(16, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 19)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Impresora:"
        '
        'CMD_PROBAR
        '
        Me.CMD_PROBAR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_PROBAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_PROBAR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_PROBAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_PROBAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_PROBAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_PROBAR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMD_PROBAR.Location = New System.Drawing.Point(421, 61)
        Me.CMD_PROBAR.Name = "CMD_PROBAR"
        Me.CMD_PROBAR.Size = New System.Drawing.Size(82, 32)
        Me.CMD_PROBAR.TabIndex = 4
        Me.CMD_PROBAR.TabStop = False
        Me.CMD_PROBAR.Text = "Probar"
        Me.ToolTip1.SetToolTip(Me.CMD_PROBAR, "Haga click aqui para probar la configuracion de la impresora de tickets selecciona" & _
                "da")
        Me.CMD_PROBAR.UseVisualStyleBackColor = True
        '
        'CMB_IMPRESORAS
        '
        Me.CMB_IMPRESORAS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_IMPRESORAS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_IMPRESORAS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_IMPRESORAS.FormattingEnabled = True
        Me.CMB_IMPRESORAS.Location = New System.Drawing.Point(110, 65)
        Me.CMB_IMPRESORAS.Name = "CMB_IMPRESORAS"
        Me.CMB_IMPRESORAS.Size = New System.Drawing.Size(305, 27)
        Me.CMB_IMPRESORAS.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.CMB_IMPRESORAS, "Seleccione la impresora de tickets")
        '
        'RB_TIKETS
        '
        Me.RB_TIKETS.AutoSize = True
        Me.RB_TIKETS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.RB_TIKETS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RB_TIKETS.Location = New System.Drawing.Point(18, 40)
        Me.RB_TIKETS.Name = "RB_TIKETS"
        Me.RB_TIKETS.Size = New System.Drawing.Size(250, 23)
        Me.RB_TIKETS.TabIndex = 1
        Me.RB_TIKETS.TabStop = True
        Me.RB_TIKETS.Text = "Tengo una impresora de tickets"
        Me.RB_TIKETS.UseVisualStyleBackColor = True
        '
        'RB_A4
        '
        Me.RB_A4.AutoSize = True
        Me.RB_A4.Checked = True
        Me.RB_A4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.RB_A4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RB_A4.Location = New System.Drawing.Point(18, 20)
        Me.RB_A4.Name = "RB_A4"
        Me.RB_A4.Size = New System.Drawing.Size(259, 23)
        Me.RB_A4.TabIndex = 0
        Me.RB_A4.TabStop = True
        Me.RB_A4.Text = "Tengo una impresora normal A4"
        Me.RB_A4.UseVisualStyleBackColor = True
        '
        'DLG_IMAGEN
        '
        Me.DLG_IMAGEN.FileName = "OpenFileDialog1"
        '
        'CMD_BUSCAR
        '
        Me.CMD_BUSCAR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_BUSCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_BUSCAR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_BUSCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_BUSCAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_BUSCAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_BUSCAR.Image = My.Resources.Iconos.Buscar_16X16
        Me.CMD_BUSCAR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMD_BUSCAR.Location = New System.Drawing.Point(195, 217)
        Me.CMD_BUSCAR.Name = "CMD_BUSCAR"
        Me.CMD_BUSCAR.Size = New System.Drawing.Size(108, 29)
        Me.CMD_BUSCAR.TabIndex = 2
        Me.CMD_BUSCAR.TabStop = False
        Me.CMD_BUSCAR.Text = "Buscar"
        Me.CMD_BUSCAR.UseVisualStyleBackColor = True
        '
        'PIC_LOGO
        '
        Me.PIC_LOGO.BackColor = System.Drawing.Color.Transparent
        Me.PIC_LOGO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PIC_LOGO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PIC_LOGO.Cursor = System.Windows.Forms.Cursors.Default
        Me.PIC_LOGO.Location = New System.Drawing.Point(9, 217)
        Me.PIC_LOGO.Name = "PIC_LOGO"
        Me.PIC_LOGO.Size = New System.Drawing.Size(178, 103)
        Me.PIC_LOGO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PIC_LOGO.TabIndex = 622
        Me.PIC_LOGO.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(10, 191)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(245, 19)
        Me.Label1.TabIndex = 624
        Me.Label1.Text = "Seleccione el logo de la empresa:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(361, 198)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 19)
        Me.Label2.TabIndex = 626
        Me.Label2.Text = "Copias del ticket"
        '
        'TXT_COPIAS
        '
        Me.TXT_COPIAS.AcceptsTab = True
        Me.TXT_COPIAS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_COPIAS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_COPIAS.Location = New System.Drawing.Point(486, 195)
        Me.TXT_COPIAS.MaxLength = 1
        Me.TXT_COPIAS.Name = "TXT_COPIAS"
        Me.TXT_COPIAS.Size = New System.Drawing.Size(34, 27)
        Me.TXT_COPIAS.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.TXT_COPIAS, "Introduzca las copias del ticket que desea imprimir automaticamente")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(336, 229)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(149, 19)
        Me.Label3.TabIndex = 628
        Me.Label3.Text = "Caracteres por linea"
        '
        'TXT_LINEAS
        '
        Me.TXT_LINEAS.AcceptsTab = True
        Me.TXT_LINEAS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_LINEAS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_LINEAS.Location = New System.Drawing.Point(486, 225)
        Me.TXT_LINEAS.MaxLength = 2
        Me.TXT_LINEAS.Name = "TXT_LINEAS"
        Me.TXT_LINEAS.Size = New System.Drawing.Size(34, 27)
        Me.TXT_LINEAS.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.TXT_LINEAS, "Ajuste este valor si el ticket de pruebas le aparece descuadrado")
        '
        'CHK_CAJON
        '
        Me.CHK_CAJON.AutoSize = True
        Me.CHK_CAJON.BackColor = System.Drawing.Color.Transparent
        Me.CHK_CAJON.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_CAJON.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_CAJON.Location = New System.Drawing.Point(196, 276)
        Me.CHK_CAJON.Name = "CHK_CAJON"
        Me.CHK_CAJON.Size = New System.Drawing.Size(303, 23)
        Me.CHK_CAJON.TabIndex = 6
        Me.CHK_CAJON.TabStop = False
        Me.CHK_CAJON.Text = "Abrir Cajón Monedas automaticamente"
        Me.CHK_CAJON.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHK_CAJON.UseVisualStyleBackColor = False
        '
        'CHK_TICKET
        '
        Me.CHK_TICKET.AutoSize = True
        Me.CHK_TICKET.BackColor = System.Drawing.Color.Transparent
        Me.CHK_TICKET.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_TICKET.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_TICKET.Location = New System.Drawing.Point(196, 297)
        Me.CHK_TICKET.Name = "CHK_TICKET"
        Me.CHK_TICKET.Size = New System.Drawing.Size(229, 23)
        Me.CHK_TICKET.TabIndex = 7
        Me.CHK_TICKET.TabStop = False
        Me.CHK_TICKET.Text = "Imprimir ticket directamente"
        Me.CHK_TICKET.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHK_TICKET.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 6000
        Me.ToolTip1.BackColor = System.Drawing.Color.Yellow
        Me.ToolTip1.InitialDelay = 1
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'CMB_ETIQUETAS
        '
        Me.CMB_ETIQUETAS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_ETIQUETAS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_ETIQUETAS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_ETIQUETAS.FormattingEnabled = True
        Me.CMB_ETIQUETAS.Location = New System.Drawing.Point(7, 587)
        Me.CMB_ETIQUETAS.Name = "CMB_ETIQUETAS"
        Me.CMB_ETIQUETAS.Size = New System.Drawing.Size(513, 27)
        Me.CMB_ETIQUETAS.TabIndex = 640
        Me.ToolTip1.SetToolTip(Me.CMB_ETIQUETAS, "Seleccione la impresora de tickets")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(192, 253)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(195, 19)
        Me.Label5.TabIndex = 631
        Me.Label5.Text = "Tamaño ideal (360 X 180)"
        '
        'CHK_CORTAR
        '
        Me.CHK_CORTAR.AutoSize = True
        Me.CHK_CORTAR.BackColor = System.Drawing.Color.Transparent
        Me.CHK_CORTAR.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CHK_CORTAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_CORTAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_CORTAR.Location = New System.Drawing.Point(405, 255)
        Me.CHK_CORTAR.Name = "CHK_CORTAR"
        Me.CHK_CORTAR.Size = New System.Drawing.Size(115, 23)
        Me.CHK_CORTAR.TabIndex = 5
        Me.CHK_CORTAR.TabStop = False
        Me.CHK_CORTAR.Text = "Cortar papel"
        Me.CHK_CORTAR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHK_CORTAR.UseVisualStyleBackColor = False
        '
        'TXT_PIE1
        '
        Me.TXT_PIE1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PIE1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_PIE1.Location = New System.Drawing.Point(11, 344)
        Me.TXT_PIE1.MaxLength = 500
        Me.TXT_PIE1.Multiline = True
        Me.TXT_PIE1.Name = "TXT_PIE1"
        Me.TXT_PIE1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXT_PIE1.Size = New System.Drawing.Size(511, 55)
        Me.TXT_PIE1.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(11, 323)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(438, 19)
        Me.Label6.TabIndex = 634
        Me.Label6.Text = "Seleccione el texto de pie de pagina A4 (Nº de registro, etc.)"
        '
        'TXT_PIE2
        '
        Me.TXT_PIE2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PIE2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_PIE2.Location = New System.Drawing.Point(10, 424)
        Me.TXT_PIE2.MaxLength = 500
        Me.TXT_PIE2.Multiline = True
        Me.TXT_PIE2.Name = "TXT_PIE2"
        Me.TXT_PIE2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXT_PIE2.Size = New System.Drawing.Size(511, 55)
        Me.TXT_PIE2.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(11, 402)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(343, 19)
        Me.Label7.TabIndex = 636
        Me.Label7.Text = "Seleccione el texto de pie de pagina A4 (LODP)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(5, 563)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(158, 19)
        Me.Label9.TabIndex = 639
        Me.Label9.Text = "Tamaño de Etiquetas"
        '
        'CHK_MOSTRAR
        '
        Me.CHK_MOSTRAR.AutoSize = True
        Me.CHK_MOSTRAR.BackColor = System.Drawing.Color.Transparent
        Me.CHK_MOSTRAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_MOSTRAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_MOSTRAR.Location = New System.Drawing.Point(282, 562)
        Me.CHK_MOSTRAR.Name = "CHK_MOSTRAR"
        Me.CHK_MOSTRAR.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CHK_MOSTRAR.Size = New System.Drawing.Size(238, 23)
        Me.CHK_MOSTRAR.TabIndex = 641
        Me.CHK_MOSTRAR.TabStop = False
        Me.CHK_MOSTRAR.Text = "Mostrar ticket tras su creación"
        Me.CHK_MOSTRAR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHK_MOSTRAR.UseVisualStyleBackColor = False
        '
        'TXT_PIE3
        '
        Me.TXT_PIE3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PIE3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_PIE3.Location = New System.Drawing.Point(9, 501)
        Me.TXT_PIE3.MaxLength = 500
        Me.TXT_PIE3.Multiline = True
        Me.TXT_PIE3.Name = "TXT_PIE3"
        Me.TXT_PIE3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXT_PIE3.Size = New System.Drawing.Size(511, 55)
        Me.TXT_PIE3.TabIndex = 646
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(10, 479)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(255, 19)
        Me.Label11.TabIndex = 647
        Me.Label11.Text = "Seleccione el texto de pie del ticket"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'FRM_FACTURAS_CONFIGURACION
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(532, 623)
        Me.ControlBox = False
        Me.Controls.Add(Me.TXT_PIE3)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.CMB_ETIQUETAS)
        Me.Controls.Add(Me.CHK_MOSTRAR)
        Me.Controls.Add(Me.TXT_PIE2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TXT_PIE1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CHK_CORTAR)
        Me.Controls.Add(Me.CMD_BUSCAR)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CHK_TICKET)
        Me.Controls.Add(Me.CHK_CAJON)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TXT_LINEAS)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TXT_COPIAS)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PIC_LOGO)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_FACTURAS_CONFIGURACION"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configuracion impresion"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PIC_LOGO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_TIKETS As System.Windows.Forms.RadioButton
    Friend WithEvents RB_A4 As System.Windows.Forms.RadioButton
    Friend WithEvents DLG_IMAGEN As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CMD_BUSCAR As System.Windows.Forms.Button
    Friend WithEvents PIC_LOGO As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TXT_COPIAS As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TXT_LINEAS As System.Windows.Forms.TextBox
    Friend WithEvents CHK_CAJON As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_TICKET As System.Windows.Forms.CheckBox
    Friend WithEvents CMD_PROBAR As System.Windows.Forms.Button
    Friend WithEvents CMB_IMPRESORAS As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CHK_CORTAR As System.Windows.Forms.CheckBox
    Friend WithEvents TXT_PIE1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TXT_PIE2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CMB_ETIQUETAS As ComboBoxMono
    Friend WithEvents CHK_MOSTRAR As System.Windows.Forms.CheckBox
    Friend WithEvents TXT_PIE3 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
End Class
