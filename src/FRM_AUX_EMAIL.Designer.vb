<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_AUX_EMAIL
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
        Me.TXT_MENSAJE = New System.Windows.Forms.TextBox
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.CMD_CONFIGURACION = New System.Windows.Forms.ToolStripButton
        Me.LBL_ENVIANDO = New System.Windows.Forms.Label
        Me.CMD_ENVIAR_2 = New System.Windows.Forms.Button
        Me.TXT_PARA = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TXT_ASUNTO = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TST_BOTONERA.SuspendLayout()
        Me.SuspendLayout()
        '
        'TXT_MENSAJE
        '
        Me.TXT_MENSAJE.AcceptsReturn = True
        Me.TXT_MENSAJE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_MENSAJE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_MENSAJE.Location = New System.Drawing.Point(15, 183)
        Me.TXT_MENSAJE.MaxLength = 2000
        Me.TXT_MENSAJE.Multiline = True
        Me.TXT_MENSAJE.Name = "TXT_MENSAJE"
        Me.TXT_MENSAJE.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXT_MENSAJE.Size = New System.Drawing.Size(638, 179)
        Me.TXT_MENSAJE.TabIndex = 3
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.ToolStripLabel4, Me.CMD_CONFIGURACION})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(665, 43)
        Me.TST_BOTONERA.TabIndex = 0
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
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'CMD_CONFIGURACION
        '
        Me.CMD_CONFIGURACION.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_CONFIGURACION.Image = My.Resources.Iconos.Iconoconfig
        Me.CMD_CONFIGURACION.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_CONFIGURACION.Name = "CMD_CONFIGURACION"
        Me.CMD_CONFIGURACION.Size = New System.Drawing.Size(198, 40)
        Me.CMD_CONFIGURACION.Text = "Configuracion EMAIL"
        '
        'LBL_ENVIANDO
        '
        Me.LBL_ENVIANDO.AutoSize = True
        Me.LBL_ENVIANDO.BackColor = System.Drawing.Color.Cornsilk
        Me.LBL_ENVIANDO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LBL_ENVIANDO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(38, Byte), Integer))
        Me.LBL_ENVIANDO.Location = New System.Drawing.Point(17, 368)
        Me.LBL_ENVIANDO.Name = "LBL_ENVIANDO"
        Me.LBL_ENVIANDO.Size = New System.Drawing.Size(162, 19)
        Me.LBL_ENVIANDO.TabIndex = 4
        Me.LBL_ENVIANDO.Text = "ENVIANDO E-MAIL..."
        Me.LBL_ENVIANDO.Visible = False
        '
        'CMD_ENVIAR_2
        '
        Me.CMD_ENVIAR_2.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_ENVIAR_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_ENVIAR_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_ENVIAR_2.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_ENVIAR_2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_ENVIAR_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_ENVIAR_2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_ENVIAR_2.Location = New System.Drawing.Point(489, 368)
        Me.CMD_ENVIAR_2.Name = "CMD_ENVIAR_2"
        Me.CMD_ENVIAR_2.Size = New System.Drawing.Size(164, 34)
        Me.CMD_ENVIAR_2.TabIndex = 5
        Me.CMD_ENVIAR_2.Text = "Enviar Email"
        Me.CMD_ENVIAR_2.UseVisualStyleBackColor = True
        '
        'TXT_PARA
        '
        Me.TXT_PARA.AcceptsTab = True
        Me.TXT_PARA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PARA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_PARA.Location = New System.Drawing.Point(15, 78)
        Me.TXT_PARA.MaxLength = 255
        Me.TXT_PARA.Name = "TXT_PARA"
        Me.TXT_PARA.Size = New System.Drawing.Size(638, 27)
        Me.TXT_PARA.TabIndex = 1
        Me.TXT_PARA.Tag = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(13, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 19)
        Me.Label1.TabIndex = 620
        Me.Label1.Text = "@Para"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(14, 161)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 19)
        Me.Label2.TabIndex = 621
        Me.Label2.Text = "Escribe el mensaje"
        '
        'TXT_ASUNTO
        '
        Me.TXT_ASUNTO.AcceptsTab = True
        Me.TXT_ASUNTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ASUNTO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_ASUNTO.Location = New System.Drawing.Point(15, 130)
        Me.TXT_ASUNTO.MaxLength = 255
        Me.TXT_ASUNTO.Name = "TXT_ASUNTO"
        Me.TXT_ASUNTO.Size = New System.Drawing.Size(638, 27)
        Me.TXT_ASUNTO.TabIndex = 255
        Me.TXT_ASUNTO.Tag = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(13, 108)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(149, 19)
        Me.Label3.TabIndex = 623
        Me.Label3.Text = "Asunto del mensaje"
        '
        'FRM_AUX_EMAIL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(665, 411)
        Me.ControlBox = False
        Me.Controls.Add(Me.TXT_ASUNTO)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TXT_PARA)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CMD_ENVIAR_2)
        Me.Controls.Add(Me.LBL_ENVIANDO)
        Me.Controls.Add(Me.TXT_MENSAJE)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_AUX_EMAIL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Enviar Email"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents TXT_MENSAJE As System.Windows.Forms.TextBox
    Friend WithEvents LBL_ENVIANDO As System.Windows.Forms.Label
    Friend WithEvents CMD_ENVIAR_2 As System.Windows.Forms.Button
    Friend WithEvents TXT_PARA As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CMD_CONFIGURACION As System.Windows.Forms.ToolStripButton
    Friend WithEvents TXT_ASUNTO As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
