<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_REFERENCIAS_IVA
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
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.CMB_IVA_ORIGINAL = New System.Windows.Forms.ComboBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.CMB_IVA_DESTINO = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CMD_APLICAR_CAMBIOS = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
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
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.ToolStripLabel4})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(558, 43)
        Me.TST_BOTONERA.TabIndex = 399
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
        'CMB_IVA_ORIGINAL
        '
        Me.CMB_IVA_ORIGINAL.BackColor = System.Drawing.Color.White
        Me.CMB_IVA_ORIGINAL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_IVA_ORIGINAL.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_IVA_ORIGINAL.FormattingEnabled = True
        Me.CMB_IVA_ORIGINAL.Location = New System.Drawing.Point(12, 151)
        Me.CMB_IVA_ORIGINAL.Name = "CMB_IVA_ORIGINAL"
        Me.CMB_IVA_ORIGINAL.Size = New System.Drawing.Size(100, 27)
        Me.CMB_IVA_ORIGINAL.TabIndex = 0
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(12, 57)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(538, 63)
        Me.TextBox2.TabIndex = 549
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "Seleccione el iva a cambiar en iva de origen y el iva al que quiere cambiar las r" & _
            "eferencias en iva de destino y presione el botón Aplicar cambios, para aplicar l" & _
            "os cambios."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(9, 127)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 19)
        Me.Label6.TabIndex = 548
        Me.Label6.Text = "Iva de origen"
        '
        'CMB_IVA_DESTINO
        '
        Me.CMB_IVA_DESTINO.BackColor = System.Drawing.Color.White
        Me.CMB_IVA_DESTINO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_IVA_DESTINO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_IVA_DESTINO.FormattingEnabled = True
        Me.CMB_IVA_DESTINO.Location = New System.Drawing.Point(122, 151)
        Me.CMB_IVA_DESTINO.Name = "CMB_IVA_DESTINO"
        Me.CMB_IVA_DESTINO.Size = New System.Drawing.Size(106, 27)
        Me.CMB_IVA_DESTINO.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(119, 127)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 19)
        Me.Label1.TabIndex = 551
        Me.Label1.Text = "Iva de destino"
        '
        'CMD_APLICAR_CAMBIOS
        '
        Me.CMD_APLICAR_CAMBIOS.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_APLICAR_CAMBIOS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_APLICAR_CAMBIOS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_APLICAR_CAMBIOS.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_APLICAR_CAMBIOS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_APLICAR_CAMBIOS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_APLICAR_CAMBIOS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_APLICAR_CAMBIOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_APLICAR_CAMBIOS.Location = New System.Drawing.Point(273, 145)
        Me.CMD_APLICAR_CAMBIOS.Name = "CMD_APLICAR_CAMBIOS"
        Me.CMD_APLICAR_CAMBIOS.Size = New System.Drawing.Size(157, 33)
        Me.CMD_APLICAR_CAMBIOS.TabIndex = 2
        Me.CMD_APLICAR_CAMBIOS.Text = "Aplicar Cambios"
        Me.CMD_APLICAR_CAMBIOS.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.BackgroundImage = My.Resources.Iconos.button2
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.Button3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Button3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button3.Location = New System.Drawing.Point(436, 145)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(110, 33)
        Me.Button3.TabIndex = 564
        Me.Button3.TabStop = False
        Me.Button3.Text = "Añadir IVA"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'FRM_REFERENCIAS_IVA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(558, 190)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.CMD_APLICAR_CAMBIOS)
        Me.Controls.Add(Me.CMB_IVA_DESTINO)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CMB_IVA_ORIGINAL)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "FRM_REFERENCIAS_IVA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Referencias Iva"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CMB_IVA_ORIGINAL As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CMB_IVA_DESTINO As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CMD_APLICAR_CAMBIOS As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
