<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_ACERCADE
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LBL_CADUCA = New System.Windows.Forms.TextBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.LBL_LOGIN = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.CMD_COMPRAR = New System.Windows.Forms.Button
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TST_BOTONERA.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LBL_CADUCA
        '
        Me.LBL_CADUCA.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.LBL_CADUCA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LBL_CADUCA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LBL_CADUCA.ForeColor = System.Drawing.Color.Maroon
        Me.LBL_CADUCA.Location = New System.Drawing.Point(15, 193)
        Me.LBL_CADUCA.Multiline = True
        Me.LBL_CADUCA.Name = "LBL_CADUCA"
        Me.LBL_CADUCA.Size = New System.Drawing.Size(331, 18)
        Me.LBL_CADUCA.TabIndex = 547
        Me.LBL_CADUCA.TabStop = False
        Me.LBL_CADUCA.Text = "La licencia de puebas Caduca el:"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Image = My.Resources.Iconos.pague
        Me.PictureBox2.Location = New System.Drawing.Point(-2, 493)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(468, 31)
        Me.PictureBox2.TabIndex = 551
        Me.PictureBox2.TabStop = False
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.ToolStripLabel4})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(462, 43)
        Me.TST_BOTONERA.TabIndex = 216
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
        'LBL_LOGIN
        '
        Me.LBL_LOGIN.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.LBL_LOGIN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LBL_LOGIN.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LBL_LOGIN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_LOGIN.Location = New System.Drawing.Point(15, 226)
        Me.LBL_LOGIN.Multiline = True
        Me.LBL_LOGIN.Name = "LBL_LOGIN"
        Me.LBL_LOGIN.Size = New System.Drawing.Size(418, 18)
        Me.LBL_LOGIN.TabIndex = 553
        Me.LBL_LOGIN.TabStop = False
        Me.LBL_LOGIN.Text = "Su id de usuario es el: "
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.SteelBlue
        Me.PictureBox1.BackgroundImage = My.Resources.Iconos.MIROTIX_04
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Location = New System.Drawing.Point(-2, 43)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(468, 119)
        Me.PictureBox1.TabIndex = 554
        Me.PictureBox1.TabStop = False
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox3.Location = New System.Drawing.Point(15, 259)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(447, 43)
        Me.TextBox3.TabIndex = 555
        Me.TextBox3.TabStop = False
        Me.TextBox3.Text = "Puede ponerse en contacto con el departamento comercial llamando al (+34) 600 000" & _
            " 000"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox4.Location = New System.Drawing.Point(15, 308)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(418, 24)
        Me.TextBox4.TabIndex = 556
        Me.TextBox4.TabStop = False
        Me.TextBox4.Text = "Para resolver dudas técnicas escribanos a: "
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox5.ForeColor = System.Drawing.Color.Blue
        Me.TextBox5.Location = New System.Drawing.Point(15, 329)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(181, 25)
        Me.TextBox5.TabIndex = 557
        Me.TextBox5.TabStop = False
        Me.TextBox5.Text = "soporte@empresa.example"
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox6.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox6.Location = New System.Drawing.Point(15, 360)
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(418, 43)
        Me.TextBox6.TabIndex = 558
        Me.TextBox6.TabStop = False
        Me.TextBox6.Text = "Puede exportar sus datos a su ordenador haciendo click en el boton de abajo:"
        '
        'CMD_COMPRAR
        '
        Me.CMD_COMPRAR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_COMPRAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_COMPRAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_COMPRAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_COMPRAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_COMPRAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_COMPRAR.Image = My.Resources.Iconos._40_Facturar2
        Me.CMD_COMPRAR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMD_COMPRAR.Location = New System.Drawing.Point(15, 409)
        Me.CMD_COMPRAR.Name = "CMD_COMPRAR"
        Me.CMD_COMPRAR.Size = New System.Drawing.Size(177, 53)
        Me.CMD_COMPRAR.TabIndex = 559
        Me.CMD_COMPRAR.TabStop = False
        Me.CMD_COMPRAR.Text = "Exportar Datos"
        Me.CMD_COMPRAR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CMD_COMPRAR.UseVisualStyleBackColor = True
        '
        'FRM_ACERCADE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(462, 522)
        Me.ControlBox = False
        Me.Controls.Add(Me.CMD_COMPRAR)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LBL_LOGIN)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.LBL_CADUCA)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "FRM_ACERCADE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Acerca de"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LBL_CADUCA As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents LBL_LOGIN As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents CMD_COMPRAR As System.Windows.Forms.Button
End Class
