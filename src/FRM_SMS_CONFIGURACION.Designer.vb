<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_SMS_CONFIGURACION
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
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TXT_USUARIO = New System.Windows.Forms.TextBox()
        Me.TXT_PASSWORD = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TXT_REMITENTE = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GRID_HISTORIAL = New System.Windows.Forms.DataGridView()
        Me.TXT_USER = New System.Windows.Forms.TextBox()
        Me.LBL_USER = New System.Windows.Forms.Label()
        Me.TXT_DEVICE = New System.Windows.Forms.TextBox()
        Me.LBL_DEVICE = New System.Windows.Forms.Label()
        Me.TXT_TOKEN = New System.Windows.Forms.TextBox()
        Me.LBL_TOKEN = New System.Windows.Forms.Label()
        Me.RB_PREMIUM = New System.Windows.Forms.RadioButton()
        Me.RB_GRATUITO = New System.Windows.Forms.RadioButton()
        Me.TXT_MATERIAL_RECIBIDO = New System.Windows.Forms.TextBox()
        Me.LBL_MATERIAL_RECIBIDO = New System.Windows.Forms.Label()
        Me.LBL_CARACTERES = New System.Windows.Forms.Label()
        Me.RB_EMAIL = New System.Windows.Forms.RadioButton()
        Me.TXT_EMAIL_P = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TXT_EMAIL_U = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_HISTORIAL = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        CType(Me.GRID_HISTORIAL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TST_BOTONERA.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(29, 91)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 17)
        Me.Label11.TabIndex = 566
        Me.Label11.Text = "Usuario"
        '
        'TXT_USUARIO
        '
        Me.TXT_USUARIO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_USUARIO.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_USUARIO.Location = New System.Drawing.Point(84, 87)
        Me.TXT_USUARIO.MaxLength = 50
        Me.TXT_USUARIO.Name = "TXT_USUARIO"
        Me.TXT_USUARIO.Size = New System.Drawing.Size(152, 24)
        Me.TXT_USUARIO.TabIndex = 0
        '
        'TXT_PASSWORD
        '
        Me.TXT_PASSWORD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PASSWORD.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_PASSWORD.Location = New System.Drawing.Point(84, 117)
        Me.TXT_PASSWORD.MaxLength = 50
        Me.TXT_PASSWORD.Name = "TXT_PASSWORD"
        Me.TXT_PASSWORD.Size = New System.Drawing.Size(152, 24)
        Me.TXT_PASSWORD.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(15, 121)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 17)
        Me.Label1.TabIndex = 568
        Me.Label1.Text = "Password"
        '
        'TXT_REMITENTE
        '
        Me.TXT_REMITENTE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_REMITENTE.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_REMITENTE.Location = New System.Drawing.Point(84, 147)
        Me.TXT_REMITENTE.MaxLength = 11
        Me.TXT_REMITENTE.Name = "TXT_REMITENTE"
        Me.TXT_REMITENTE.Size = New System.Drawing.Size(152, 24)
        Me.TXT_REMITENTE.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(11, 151)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 17)
        Me.Label2.TabIndex = 570
        Me.Label2.Text = "Remitente"
        '
        'GRID_HISTORIAL
        '
        Me.GRID_HISTORIAL.AllowUserToAddRows = False
        Me.GRID_HISTORIAL.AllowUserToDeleteRows = False
        Me.GRID_HISTORIAL.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_HISTORIAL.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GRID_HISTORIAL.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_HISTORIAL.DefaultCellStyle = DataGridViewCellStyle2
        Me.GRID_HISTORIAL.GridColor = System.Drawing.Color.DarkGray
        Me.GRID_HISTORIAL.Location = New System.Drawing.Point(9, 183)
        Me.GRID_HISTORIAL.Name = "GRID_HISTORIAL"
        Me.GRID_HISTORIAL.ReadOnly = True
        Me.GRID_HISTORIAL.RowHeadersVisible = False
        Me.GRID_HISTORIAL.Size = New System.Drawing.Size(706, 218)
        Me.GRID_HISTORIAL.TabIndex = 617
        '
        'TXT_USER
        '
        Me.TXT_USER.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_USER.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_USER.Location = New System.Drawing.Point(300, 147)
        Me.TXT_USER.MaxLength = 11
        Me.TXT_USER.Name = "TXT_USER"
        Me.TXT_USER.Size = New System.Drawing.Size(180, 24)
        Me.TXT_USER.TabIndex = 620
        '
        'LBL_USER
        '
        Me.LBL_USER.AutoSize = True
        Me.LBL_USER.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LBL_USER.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Underline)
        Me.LBL_USER.ForeColor = System.Drawing.Color.Blue
        Me.LBL_USER.Location = New System.Drawing.Point(261, 151)
        Me.LBL_USER.Name = "LBL_USER"
        Me.LBL_USER.Size = New System.Drawing.Size(35, 17)
        Me.LBL_USER.TabIndex = 624
        Me.LBL_USER.Text = "User"
        '
        'TXT_DEVICE
        '
        Me.TXT_DEVICE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DEVICE.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_DEVICE.Location = New System.Drawing.Point(300, 117)
        Me.TXT_DEVICE.MaxLength = 50
        Me.TXT_DEVICE.Name = "TXT_DEVICE"
        Me.TXT_DEVICE.Size = New System.Drawing.Size(180, 24)
        Me.TXT_DEVICE.TabIndex = 619
        '
        'LBL_DEVICE
        '
        Me.LBL_DEVICE.AutoSize = True
        Me.LBL_DEVICE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LBL_DEVICE.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Underline)
        Me.LBL_DEVICE.ForeColor = System.Drawing.Color.Blue
        Me.LBL_DEVICE.Location = New System.Drawing.Point(246, 121)
        Me.LBL_DEVICE.Name = "LBL_DEVICE"
        Me.LBL_DEVICE.Size = New System.Drawing.Size(49, 17)
        Me.LBL_DEVICE.TabIndex = 623
        Me.LBL_DEVICE.Text = "Device"
        '
        'TXT_TOKEN
        '
        Me.TXT_TOKEN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TOKEN.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_TOKEN.Location = New System.Drawing.Point(300, 87)
        Me.TXT_TOKEN.MaxLength = 50
        Me.TXT_TOKEN.Name = "TXT_TOKEN"
        Me.TXT_TOKEN.Size = New System.Drawing.Size(180, 24)
        Me.TXT_TOKEN.TabIndex = 618
        '
        'LBL_TOKEN
        '
        Me.LBL_TOKEN.AutoSize = True
        Me.LBL_TOKEN.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LBL_TOKEN.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Underline)
        Me.LBL_TOKEN.ForeColor = System.Drawing.Color.Blue
        Me.LBL_TOKEN.Location = New System.Drawing.Point(250, 91)
        Me.LBL_TOKEN.Name = "LBL_TOKEN"
        Me.LBL_TOKEN.Size = New System.Drawing.Size(46, 17)
        Me.LBL_TOKEN.TabIndex = 622
        Me.LBL_TOKEN.Text = "Token"
        '
        'RB_PREMIUM
        '
        Me.RB_PREMIUM.AutoSize = True
        Me.RB_PREMIUM.Checked = True
        Me.RB_PREMIUM.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.RB_PREMIUM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RB_PREMIUM.Location = New System.Drawing.Point(84, 58)
        Me.RB_PREMIUM.Name = "RB_PREMIUM"
        Me.RB_PREMIUM.Size = New System.Drawing.Size(152, 21)
        Me.RB_PREMIUM.TabIndex = 625
        Me.RB_PREMIUM.Text = "Utilizar SMS Premium"
        Me.RB_PREMIUM.UseVisualStyleBackColor = True
        '
        'RB_GRATUITO
        '
        Me.RB_GRATUITO.AutoSize = True
        Me.RB_GRATUITO.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.RB_GRATUITO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RB_GRATUITO.Location = New System.Drawing.Point(300, 58)
        Me.RB_GRATUITO.Name = "RB_GRATUITO"
        Me.RB_GRATUITO.Size = New System.Drawing.Size(147, 21)
        Me.RB_GRATUITO.TabIndex = 626
        Me.RB_GRATUITO.Text = "Utilizar SMS Gratuito"
        Me.RB_GRATUITO.UseVisualStyleBackColor = True
        '
        'TXT_MATERIAL_RECIBIDO
        '
        Me.TXT_MATERIAL_RECIBIDO.AcceptsReturn = True
        Me.TXT_MATERIAL_RECIBIDO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_MATERIAL_RECIBIDO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_MATERIAL_RECIBIDO.Location = New System.Drawing.Point(9, 423)
        Me.TXT_MATERIAL_RECIBIDO.MaxLength = 160
        Me.TXT_MATERIAL_RECIBIDO.Multiline = True
        Me.TXT_MATERIAL_RECIBIDO.Name = "TXT_MATERIAL_RECIBIDO"
        Me.TXT_MATERIAL_RECIBIDO.Size = New System.Drawing.Size(705, 85)
        Me.TXT_MATERIAL_RECIBIDO.TabIndex = 627
        '
        'LBL_MATERIAL_RECIBIDO
        '
        Me.LBL_MATERIAL_RECIBIDO.AutoSize = True
        Me.LBL_MATERIAL_RECIBIDO.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LBL_MATERIAL_RECIBIDO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_MATERIAL_RECIBIDO.Location = New System.Drawing.Point(6, 404)
        Me.LBL_MATERIAL_RECIBIDO.Name = "LBL_MATERIAL_RECIBIDO"
        Me.LBL_MATERIAL_RECIBIDO.Size = New System.Drawing.Size(575, 17)
        Me.LBL_MATERIAL_RECIBIDO.TabIndex = 629
        Me.LBL_MATERIAL_RECIBIDO.Text = "Escribe el mensaje de material recibido Puede usar los comandos @CLIENTE @DESCRIP" & _
    "CION"
        '
        'LBL_CARACTERES
        '
        Me.LBL_CARACTERES.AutoSize = True
        Me.LBL_CARACTERES.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_CARACTERES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBL_CARACTERES.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_CARACTERES.ForeColor = System.Drawing.Color.White
        Me.LBL_CARACTERES.Location = New System.Drawing.Point(549, 490)
        Me.LBL_CARACTERES.Name = "LBL_CARACTERES"
        Me.LBL_CARACTERES.Size = New System.Drawing.Size(165, 18)
        Me.LBL_CARACTERES.TabIndex = 630
        Me.LBL_CARACTERES.Text = "Quedan 160 caracteres"
        '
        'RB_EMAIL
        '
        Me.RB_EMAIL.AutoSize = True
        Me.RB_EMAIL.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.RB_EMAIL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RB_EMAIL.Location = New System.Drawing.Point(550, 58)
        Me.RB_EMAIL.Name = "RB_EMAIL"
        Me.RB_EMAIL.Size = New System.Drawing.Size(99, 21)
        Me.RB_EMAIL.TabIndex = 635
        Me.RB_EMAIL.Text = "Utilizar Email"
        Me.RB_EMAIL.UseVisualStyleBackColor = True
        '
        'TXT_EMAIL_P
        '
        Me.TXT_EMAIL_P.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_EMAIL_P.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_EMAIL_P.Location = New System.Drawing.Point(550, 115)
        Me.TXT_EMAIL_P.MaxLength = 50
        Me.TXT_EMAIL_P.Name = "TXT_EMAIL_P"
        Me.TXT_EMAIL_P.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TXT_EMAIL_P.Size = New System.Drawing.Size(164, 24)
        Me.TXT_EMAIL_P.TabIndex = 632
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(485, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 17)
        Me.Label3.TabIndex = 634
        Me.Label3.Text = "Password"
        '
        'TXT_EMAIL_U
        '
        Me.TXT_EMAIL_U.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_EMAIL_U.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_EMAIL_U.Location = New System.Drawing.Point(550, 85)
        Me.TXT_EMAIL_U.MaxLength = 50
        Me.TXT_EMAIL_U.Name = "TXT_EMAIL_U"
        Me.TXT_EMAIL_U.Size = New System.Drawing.Size(164, 24)
        Me.TXT_EMAIL_U.TabIndex = 631
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(499, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 17)
        Me.Label4.TabIndex = 633
        Me.Label4.Text = "Usuario"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = My.Resources.Iconos.Gmail
        Me.PictureBox1.Location = New System.Drawing.Point(550, 147)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(163, 24)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 636
        Me.PictureBox1.TabStop = False
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_GUARDAR, Me.CMD_HISTORIAL, Me.ToolStripLabel4})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(726, 43)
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
        'CMD_HISTORIAL
        '
        Me.CMD_HISTORIAL.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_HISTORIAL.Image = My.Resources.Iconos._14_Ikono__Reset
        Me.CMD_HISTORIAL.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_HISTORIAL.Name = "CMD_HISTORIAL"
        Me.CMD_HISTORIAL.Size = New System.Drawing.Size(165, 40)
        Me.CMD_HISTORIAL.Text = "Limpiar Historial"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'FRM_SMS_CONFIGURACION
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(726, 513)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.RB_EMAIL)
        Me.Controls.Add(Me.TXT_EMAIL_P)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TXT_EMAIL_U)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LBL_CARACTERES)
        Me.Controls.Add(Me.LBL_MATERIAL_RECIBIDO)
        Me.Controls.Add(Me.TXT_MATERIAL_RECIBIDO)
        Me.Controls.Add(Me.RB_GRATUITO)
        Me.Controls.Add(Me.RB_PREMIUM)
        Me.Controls.Add(Me.TXT_USER)
        Me.Controls.Add(Me.LBL_USER)
        Me.Controls.Add(Me.TXT_DEVICE)
        Me.Controls.Add(Me.LBL_DEVICE)
        Me.Controls.Add(Me.TXT_TOKEN)
        Me.Controls.Add(Me.LBL_TOKEN)
        Me.Controls.Add(Me.GRID_HISTORIAL)
        Me.Controls.Add(Me.TXT_REMITENTE)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TXT_PASSWORD)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TXT_USUARIO)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_SMS_CONFIGURACION"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configuracion parametros SMS"
        CType(Me.GRID_HISTORIAL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TXT_USUARIO As System.Windows.Forms.TextBox
    Friend WithEvents TXT_PASSWORD As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TXT_REMITENTE As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GRID_HISTORIAL As System.Windows.Forms.DataGridView
    Friend WithEvents CMD_HISTORIAL As System.Windows.Forms.ToolStripButton
    Friend WithEvents TXT_USER As System.Windows.Forms.TextBox
    Friend WithEvents LBL_USER As System.Windows.Forms.Label
    Friend WithEvents TXT_DEVICE As System.Windows.Forms.TextBox
    Friend WithEvents LBL_DEVICE As System.Windows.Forms.Label
    Friend WithEvents TXT_TOKEN As System.Windows.Forms.TextBox
    Friend WithEvents LBL_TOKEN As System.Windows.Forms.Label
    Friend WithEvents RB_PREMIUM As System.Windows.Forms.RadioButton
    Friend WithEvents RB_GRATUITO As System.Windows.Forms.RadioButton
    Friend WithEvents TXT_MATERIAL_RECIBIDO As System.Windows.Forms.TextBox
    Friend WithEvents LBL_MATERIAL_RECIBIDO As System.Windows.Forms.Label
    Friend WithEvents LBL_CARACTERES As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents RB_EMAIL As System.Windows.Forms.RadioButton
    Friend WithEvents TXT_EMAIL_P As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TXT_EMAIL_U As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
