<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_AUX_SMS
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
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_CONFIGURACION = New System.Windows.Forms.ToolStripButton()
        Me.CMD_ENVIAR = New System.Windows.Forms.Button()
        Me.TXT_MENSAJE = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LBL_CARACTERES = New System.Windows.Forms.Label()
        Me.TXT_CREDITO_SMS = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TXT_TELEFONO = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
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
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_CONFIGURACION, Me.ToolStripLabel4})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(483, 43)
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
        'CMD_CONFIGURACION
        '
        Me.CMD_CONFIGURACION.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_CONFIGURACION.Image = My.Resources.Iconos.Iconoconfig
        Me.CMD_CONFIGURACION.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_CONFIGURACION.Name = "CMD_CONFIGURACION"
        Me.CMD_CONFIGURACION.Size = New System.Drawing.Size(182, 40)
        Me.CMD_CONFIGURACION.Text = "Configuracion SMS"
        '
        'CMD_ENVIAR
        '
        Me.CMD_ENVIAR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_ENVIAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_ENVIAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_ENVIAR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_ENVIAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_ENVIAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_ENVIAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_ENVIAR.Location = New System.Drawing.Point(352, 281)
        Me.CMD_ENVIAR.Name = "CMD_ENVIAR"
        Me.CMD_ENVIAR.Size = New System.Drawing.Size(119, 37)
        Me.CMD_ENVIAR.TabIndex = 3
        Me.CMD_ENVIAR.TabStop = False
        Me.CMD_ENVIAR.Text = "Enviar SMS"
        Me.CMD_ENVIAR.UseVisualStyleBackColor = True
        '
        'TXT_MENSAJE
        '
        Me.TXT_MENSAJE.AcceptsReturn = True
        Me.TXT_MENSAJE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_MENSAJE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_MENSAJE.Location = New System.Drawing.Point(11, 133)
        Me.TXT_MENSAJE.MaxLength = 160
        Me.TXT_MENSAJE.Multiline = True
        Me.TXT_MENSAJE.Name = "TXT_MENSAJE"
        Me.TXT_MENSAJE.Size = New System.Drawing.Size(460, 142)
        Me.TXT_MENSAJE.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(9, 111)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(140, 19)
        Me.Label9.TabIndex = 612
        Me.Label9.Text = "Escribe el mensaje"
        '
        'LBL_CARACTERES
        '
        Me.LBL_CARACTERES.AutoSize = True
        Me.LBL_CARACTERES.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LBL_CARACTERES.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_CARACTERES.Location = New System.Drawing.Point(300, 111)
        Me.LBL_CARACTERES.Name = "LBL_CARACTERES"
        Me.LBL_CARACTERES.Size = New System.Drawing.Size(171, 19)
        Me.LBL_CARACTERES.TabIndex = 613
        Me.LBL_CARACTERES.Text = "Quedan 160 caracteres"
        '
        'TXT_CREDITO_SMS
        '
        Me.TXT_CREDITO_SMS.BackColor = System.Drawing.Color.Ivory
        Me.TXT_CREDITO_SMS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CREDITO_SMS.Enabled = False
        Me.TXT_CREDITO_SMS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_CREDITO_SMS.Location = New System.Drawing.Point(112, 280)
        Me.TXT_CREDITO_SMS.Name = "TXT_CREDITO_SMS"
        Me.TXT_CREDITO_SMS.Size = New System.Drawing.Size(137, 27)
        Me.TXT_CREDITO_SMS.TabIndex = 2
        Me.TXT_CREDITO_SMS.TabStop = False
        Me.TXT_CREDITO_SMS.Text = "CARGANDO..."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(12, 283)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(95, 19)
        Me.Label11.TabIndex = 616
        Me.Label11.Text = "Crédito SMS"
        '
        'TXT_TELEFONO
        '
        Me.TXT_TELEFONO.AcceptsTab = True
        Me.TXT_TELEFONO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TELEFONO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_TELEFONO.Location = New System.Drawing.Point(11, 79)
        Me.TXT_TELEFONO.MaxLength = 15
        Me.TXT_TELEFONO.Name = "TXT_TELEFONO"
        Me.TXT_TELEFONO.Size = New System.Drawing.Size(209, 27)
        Me.TXT_TELEFONO.TabIndex = 0
        Me.TXT_TELEFONO.Tag = "E+"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(9, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 19)
        Me.Label1.TabIndex = 618
        Me.Label1.Text = "Teléfono"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'FRM_AUX_SMS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(483, 328)
        Me.ControlBox = False
        Me.Controls.Add(Me.TXT_TELEFONO)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TXT_CREDITO_SMS)
        Me.Controls.Add(Me.LBL_CARACTERES)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TXT_MENSAJE)
        Me.Controls.Add(Me.CMD_ENVIAR)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_AUX_SMS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SMS"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_CONFIGURACION As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_ENVIAR As System.Windows.Forms.Button
    Friend WithEvents TXT_MENSAJE As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LBL_CARACTERES As System.Windows.Forms.Label
    Friend WithEvents TXT_CREDITO_SMS As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TXT_TELEFONO As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
End Class
