<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_CLIENTES_PIEL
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
      Me.TXT_ANOTACIONES = New System.Windows.Forms.TextBox
      Me.CMB_PROBLEMAS = New System.Windows.Forms.ComboBox
      Me.LBL_PROBLEMAS = New System.Windows.Forms.Label
      Me.CMB_TACTO_GROSOR = New System.Windows.Forms.ComboBox
      Me.LBL_TACTOYGROSOR = New System.Windows.Forms.Label
      Me.CMB_TASA_HIDRATACION = New System.Windows.Forms.ComboBox
      Me.LBL_TASA_HIDRATACION = New System.Windows.Forms.Label
      Me.CMB_TASA_LIPIDICA = New System.Windows.Forms.ComboBox
      Me.LBL_TASA_LIPIDICA = New System.Windows.Forms.Label
      Me.CMB_DIAGNOSTICO2 = New System.Windows.Forms.ComboBox
      Me.LBL_DIAGNOSTICO2 = New System.Windows.Forms.Label
      Me.CMB_DIAGNOSTICO = New System.Windows.Forms.ComboBox
      Me.LBL_DIAGNOSTICO = New System.Windows.Forms.Label
      Me.DTP_FECHA = New System.Windows.Forms.DateTimePicker
      Me.Label18 = New System.Windows.Forms.Label
      Me.Label29 = New System.Windows.Forms.Label
      Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
      Me.TST_BOTONERA.SuspendLayout()
      Me.SuspendLayout()
      '
      'TextBox2
      '
      Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
      Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
      Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 12.0!)
      Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.TextBox2.Location = New System.Drawing.Point(12, 59)
      Me.TextBox2.Multiline = True
      Me.TextBox2.Name = "TextBox2"
      Me.TextBox2.Size = New System.Drawing.Size(567, 45)
      Me.TextBox2.TabIndex = 549
      Me.TextBox2.TabStop = False
      Me.TextBox2.Text = "Anote los datos de la piel de su cliente. Especifique la fecha, escoja entre las o" & _
          "pciones y finalmente rellene las antaciones."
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
      Me.TST_BOTONERA.Size = New System.Drawing.Size(591, 43)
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
      'TXT_ANOTACIONES
      '
      Me.TXT_ANOTACIONES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.TXT_ANOTACIONES.Font = New System.Drawing.Font("Tahoma", 12.0!)
      Me.TXT_ANOTACIONES.Location = New System.Drawing.Point(12, 376)
      Me.TXT_ANOTACIONES.Multiline = True
      Me.TXT_ANOTACIONES.Name = "TXT_ANOTACIONES"
      Me.TXT_ANOTACIONES.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
      Me.TXT_ANOTACIONES.Size = New System.Drawing.Size(567, 149)
      Me.TXT_ANOTACIONES.TabIndex = 7
      '
      'CMB_PROBLEMAS
      '
      Me.CMB_PROBLEMAS.BackColor = System.Drawing.SystemColors.Window
      Me.CMB_PROBLEMAS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.CMB_PROBLEMAS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.CMB_PROBLEMAS.Font = New System.Drawing.Font("Tahoma", 12.0!)
      Me.CMB_PROBLEMAS.FormattingEnabled = True
      Me.CMB_PROBLEMAS.ImeMode = System.Windows.Forms.ImeMode.NoControl
      Me.CMB_PROBLEMAS.Location = New System.Drawing.Point(146, 324)
      Me.CMB_PROBLEMAS.Name = "CMB_PROBLEMAS"
      Me.CMB_PROBLEMAS.Size = New System.Drawing.Size(433, 27)
      Me.CMB_PROBLEMAS.TabIndex = 6
      '
      'LBL_PROBLEMAS
      '
      Me.LBL_PROBLEMAS.AutoSize = True
      Me.LBL_PROBLEMAS.BackColor = System.Drawing.Color.Transparent
      Me.LBL_PROBLEMAS.Font = New System.Drawing.Font("Tahoma", 12.0!)
      Me.LBL_PROBLEMAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.LBL_PROBLEMAS.Location = New System.Drawing.Point(52, 324)
      Me.LBL_PROBLEMAS.Margin = New System.Windows.Forms.Padding(3)
      Me.LBL_PROBLEMAS.Name = "LBL_PROBLEMAS"
      Me.LBL_PROBLEMAS.Size = New System.Drawing.Size(83, 19)
      Me.LBL_PROBLEMAS.TabIndex = 205
      Me.LBL_PROBLEMAS.Text = "Problemas"
      '
      'CMB_TACTO_GROSOR
      '
      Me.CMB_TACTO_GROSOR.BackColor = System.Drawing.SystemColors.Window
      Me.CMB_TACTO_GROSOR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.CMB_TACTO_GROSOR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.CMB_TACTO_GROSOR.Font = New System.Drawing.Font("Tahoma", 12.0!)
      Me.CMB_TACTO_GROSOR.FormattingEnabled = True
      Me.CMB_TACTO_GROSOR.ImeMode = System.Windows.Forms.ImeMode.NoControl
      Me.CMB_TACTO_GROSOR.Location = New System.Drawing.Point(146, 290)
      Me.CMB_TACTO_GROSOR.Name = "CMB_TACTO_GROSOR"
      Me.CMB_TACTO_GROSOR.Size = New System.Drawing.Size(433, 27)
      Me.CMB_TACTO_GROSOR.TabIndex = 5
      '
      'LBL_TACTOYGROSOR
      '
      Me.LBL_TACTOYGROSOR.AutoSize = True
      Me.LBL_TACTOYGROSOR.BackColor = System.Drawing.Color.Transparent
      Me.LBL_TACTOYGROSOR.Font = New System.Drawing.Font("Tahoma", 12.0!)
      Me.LBL_TACTOYGROSOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.LBL_TACTOYGROSOR.Location = New System.Drawing.Point(23, 289)
      Me.LBL_TACTOYGROSOR.Margin = New System.Windows.Forms.Padding(3)
      Me.LBL_TACTOYGROSOR.Name = "LBL_TACTOYGROSOR"
      Me.LBL_TACTOYGROSOR.Size = New System.Drawing.Size(112, 19)
      Me.LBL_TACTOYGROSOR.TabIndex = 205
      Me.LBL_TACTOYGROSOR.Text = "Tacto y grosor"
      '
      'CMB_TASA_HIDRATACION
      '
      Me.CMB_TASA_HIDRATACION.BackColor = System.Drawing.SystemColors.Window
      Me.CMB_TASA_HIDRATACION.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.CMB_TASA_HIDRATACION.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.CMB_TASA_HIDRATACION.Font = New System.Drawing.Font("Tahoma", 12.0!)
      Me.CMB_TASA_HIDRATACION.FormattingEnabled = True
      Me.CMB_TASA_HIDRATACION.ImeMode = System.Windows.Forms.ImeMode.NoControl
      Me.CMB_TASA_HIDRATACION.Location = New System.Drawing.Point(146, 256)
      Me.CMB_TASA_HIDRATACION.Name = "CMB_TASA_HIDRATACION"
      Me.CMB_TASA_HIDRATACION.Size = New System.Drawing.Size(433, 27)
      Me.CMB_TASA_HIDRATACION.TabIndex = 4
      '
      'LBL_TASA_HIDRATACION
      '
      Me.LBL_TASA_HIDRATACION.AutoSize = True
      Me.LBL_TASA_HIDRATACION.BackColor = System.Drawing.Color.Transparent
      Me.LBL_TASA_HIDRATACION.Font = New System.Drawing.Font("Tahoma", 12.0!)
      Me.LBL_TASA_HIDRATACION.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.LBL_TASA_HIDRATACION.Location = New System.Drawing.Point(8, 258)
      Me.LBL_TASA_HIDRATACION.Margin = New System.Windows.Forms.Padding(3)
      Me.LBL_TASA_HIDRATACION.Name = "LBL_TASA_HIDRATACION"
      Me.LBL_TASA_HIDRATACION.Size = New System.Drawing.Size(127, 19)
      Me.LBL_TASA_HIDRATACION.TabIndex = 205
      Me.LBL_TASA_HIDRATACION.Text = "Tasa Hidratación"
      '
      'CMB_TASA_LIPIDICA
      '
      Me.CMB_TASA_LIPIDICA.BackColor = System.Drawing.SystemColors.Window
      Me.CMB_TASA_LIPIDICA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.CMB_TASA_LIPIDICA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.CMB_TASA_LIPIDICA.Font = New System.Drawing.Font("Tahoma", 12.0!)
      Me.CMB_TASA_LIPIDICA.FormattingEnabled = True
      Me.CMB_TASA_LIPIDICA.ImeMode = System.Windows.Forms.ImeMode.NoControl
      Me.CMB_TASA_LIPIDICA.Location = New System.Drawing.Point(146, 222)
      Me.CMB_TASA_LIPIDICA.Name = "CMB_TASA_LIPIDICA"
      Me.CMB_TASA_LIPIDICA.Size = New System.Drawing.Size(433, 27)
      Me.CMB_TASA_LIPIDICA.TabIndex = 3
      '
      'LBL_TASA_LIPIDICA
      '
      Me.LBL_TASA_LIPIDICA.AutoSize = True
      Me.LBL_TASA_LIPIDICA.BackColor = System.Drawing.Color.Transparent
      Me.LBL_TASA_LIPIDICA.Font = New System.Drawing.Font("Tahoma", 12.0!)
      Me.LBL_TASA_LIPIDICA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.LBL_TASA_LIPIDICA.Location = New System.Drawing.Point(39, 222)
      Me.LBL_TASA_LIPIDICA.Margin = New System.Windows.Forms.Padding(3)
      Me.LBL_TASA_LIPIDICA.Name = "LBL_TASA_LIPIDICA"
      Me.LBL_TASA_LIPIDICA.Size = New System.Drawing.Size(96, 19)
      Me.LBL_TASA_LIPIDICA.TabIndex = 205
      Me.LBL_TASA_LIPIDICA.Text = "Tasa lipídica"
      '
      'CMB_DIAGNOSTICO2
      '
      Me.CMB_DIAGNOSTICO2.BackColor = System.Drawing.SystemColors.Window
      Me.CMB_DIAGNOSTICO2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.CMB_DIAGNOSTICO2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.CMB_DIAGNOSTICO2.Font = New System.Drawing.Font("Tahoma", 12.0!)
      Me.CMB_DIAGNOSTICO2.FormattingEnabled = True
      Me.CMB_DIAGNOSTICO2.ImeMode = System.Windows.Forms.ImeMode.NoControl
      Me.CMB_DIAGNOSTICO2.Location = New System.Drawing.Point(146, 188)
      Me.CMB_DIAGNOSTICO2.Name = "CMB_DIAGNOSTICO2"
      Me.CMB_DIAGNOSTICO2.Size = New System.Drawing.Size(433, 27)
      Me.CMB_DIAGNOSTICO2.TabIndex = 2
      '
      'LBL_DIAGNOSTICO2
      '
      Me.LBL_DIAGNOSTICO2.AutoSize = True
      Me.LBL_DIAGNOSTICO2.BackColor = System.Drawing.Color.Transparent
      Me.LBL_DIAGNOSTICO2.Font = New System.Drawing.Font("Tahoma", 12.0!)
      Me.LBL_DIAGNOSTICO2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.LBL_DIAGNOSTICO2.Location = New System.Drawing.Point(30, 188)
      Me.LBL_DIAGNOSTICO2.Margin = New System.Windows.Forms.Padding(3)
      Me.LBL_DIAGNOSTICO2.Name = "LBL_DIAGNOSTICO2"
      Me.LBL_DIAGNOSTICO2.Size = New System.Drawing.Size(105, 19)
      Me.LBL_DIAGNOSTICO2.TabIndex = 205
      Me.LBL_DIAGNOSTICO2.Text = "Diagnostico 2"
      '
      'CMB_DIAGNOSTICO
      '
      Me.CMB_DIAGNOSTICO.BackColor = System.Drawing.SystemColors.Window
      Me.CMB_DIAGNOSTICO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.CMB_DIAGNOSTICO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.CMB_DIAGNOSTICO.Font = New System.Drawing.Font("Tahoma", 12.0!)
      Me.CMB_DIAGNOSTICO.FormattingEnabled = True
      Me.CMB_DIAGNOSTICO.ImeMode = System.Windows.Forms.ImeMode.NoControl
      Me.CMB_DIAGNOSTICO.Location = New System.Drawing.Point(146, 154)
      Me.CMB_DIAGNOSTICO.Name = "CMB_DIAGNOSTICO"
      Me.CMB_DIAGNOSTICO.Size = New System.Drawing.Size(433, 27)
      Me.CMB_DIAGNOSTICO.TabIndex = 1
      '
      'LBL_DIAGNOSTICO
      '
      Me.LBL_DIAGNOSTICO.AutoSize = True
      Me.LBL_DIAGNOSTICO.BackColor = System.Drawing.Color.Transparent
      Me.LBL_DIAGNOSTICO.Font = New System.Drawing.Font("Tahoma", 12.0!)
      Me.LBL_DIAGNOSTICO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.LBL_DIAGNOSTICO.Location = New System.Drawing.Point(44, 154)
      Me.LBL_DIAGNOSTICO.Margin = New System.Windows.Forms.Padding(3)
      Me.LBL_DIAGNOSTICO.Name = "LBL_DIAGNOSTICO"
      Me.LBL_DIAGNOSTICO.Size = New System.Drawing.Size(91, 19)
      Me.LBL_DIAGNOSTICO.TabIndex = 205
      Me.LBL_DIAGNOSTICO.Text = "Diagnostico"
      '
      'DTP_FECHA
      '
      Me.DTP_FECHA.Font = New System.Drawing.Font("Tahoma", 12.0!)
      Me.DTP_FECHA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
      Me.DTP_FECHA.Location = New System.Drawing.Point(64, 109)
      Me.DTP_FECHA.Name = "DTP_FECHA"
      Me.DTP_FECHA.Size = New System.Drawing.Size(123, 27)
      Me.DTP_FECHA.TabIndex = 0
      Me.DTP_FECHA.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
      '
      'Label18
      '
      Me.Label18.AutoSize = True
      Me.Label18.BackColor = System.Drawing.Color.Transparent
      Me.Label18.Font = New System.Drawing.Font("Tahoma", 12.0!)
      Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.Label18.Location = New System.Drawing.Point(13, 113)
      Me.Label18.Margin = New System.Windows.Forms.Padding(3)
      Me.Label18.Name = "Label18"
      Me.Label18.Size = New System.Drawing.Size(49, 19)
      Me.Label18.TabIndex = 205
      Me.Label18.Text = "Fecha"
      '
      'Label29
      '
      Me.Label29.AutoSize = True
      Me.Label29.BackColor = System.Drawing.Color.Transparent
      Me.Label29.Font = New System.Drawing.Font("Tahoma", 12.0!)
      Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.Label29.Location = New System.Drawing.Point(9, 355)
      Me.Label29.Margin = New System.Windows.Forms.Padding(3)
      Me.Label29.Name = "Label29"
      Me.Label29.Size = New System.Drawing.Size(95, 19)
      Me.Label29.TabIndex = 205
      Me.Label29.Text = "Anotaciones"
      '
      'ToolStripLabel4
      '
      Me.ToolStripLabel4.Name = "ToolStripLabel4"
      Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
      Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
      '
      'FRM_CLIENTES_PIEL
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
      Me.ClientSize = New System.Drawing.Size(591, 536)
      Me.Controls.Add(Me.Label29)
      Me.Controls.Add(Me.Label18)
      Me.Controls.Add(Me.LBL_TASA_LIPIDICA)
      Me.Controls.Add(Me.LBL_DIAGNOSTICO2)
      Me.Controls.Add(Me.LBL_DIAGNOSTICO)
      Me.Controls.Add(Me.LBL_TASA_HIDRATACION)
      Me.Controls.Add(Me.LBL_TACTOYGROSOR)
      Me.Controls.Add(Me.LBL_PROBLEMAS)
      Me.Controls.Add(Me.TXT_ANOTACIONES)
      Me.Controls.Add(Me.CMB_PROBLEMAS)
      Me.Controls.Add(Me.CMB_TACTO_GROSOR)
      Me.Controls.Add(Me.CMB_TASA_HIDRATACION)
      Me.Controls.Add(Me.CMB_TASA_LIPIDICA)
      Me.Controls.Add(Me.CMB_DIAGNOSTICO2)
      Me.Controls.Add(Me.CMB_DIAGNOSTICO)
      Me.Controls.Add(Me.DTP_FECHA)
      Me.Controls.Add(Me.TextBox2)
      Me.Controls.Add(Me.TST_BOTONERA)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
      Me.MaximizeBox = False
      Me.MinimizeBox = False
      Me.Name = "FRM_CLIENTES_PIEL"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
      Me.Text = "Clientes diagnóstico de piel"
      Me.TST_BOTONERA.ResumeLayout(False)
      Me.TST_BOTONERA.PerformLayout()
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub
   Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
   Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
   Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
   Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
   Friend WithEvents CMD_ELIMINAR As System.Windows.Forms.ToolStripButton
   Friend WithEvents TXT_ANOTACIONES As System.Windows.Forms.TextBox
   Friend WithEvents CMB_PROBLEMAS As System.Windows.Forms.ComboBox
   Friend WithEvents LBL_PROBLEMAS As System.Windows.Forms.Label
   Friend WithEvents CMB_TACTO_GROSOR As System.Windows.Forms.ComboBox
   Friend WithEvents LBL_TACTOYGROSOR As System.Windows.Forms.Label
   Friend WithEvents CMB_TASA_HIDRATACION As System.Windows.Forms.ComboBox
   Friend WithEvents LBL_TASA_HIDRATACION As System.Windows.Forms.Label
   Friend WithEvents CMB_TASA_LIPIDICA As System.Windows.Forms.ComboBox
   Friend WithEvents LBL_TASA_LIPIDICA As System.Windows.Forms.Label
   Friend WithEvents CMB_DIAGNOSTICO2 As System.Windows.Forms.ComboBox
   Friend WithEvents LBL_DIAGNOSTICO2 As System.Windows.Forms.Label
   Friend WithEvents CMB_DIAGNOSTICO As System.Windows.Forms.ComboBox
   Friend WithEvents LBL_DIAGNOSTICO As System.Windows.Forms.Label
   Friend WithEvents DTP_FECHA As System.Windows.Forms.DateTimePicker
   Friend WithEvents Label18 As System.Windows.Forms.Label
   Friend WithEvents Label29 As System.Windows.Forms.Label
   Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel

End Class
