<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_VENCIMIENTOS_CUOTAS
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
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.CMD_180 = New System.Windows.Forms.Button
        Me.CMD_150 = New System.Windows.Forms.Button
        Me.CMD_120 = New System.Windows.Forms.Button
        Me.CMD_15 = New System.Windows.Forms.Button
        Me.CMD_90 = New System.Windows.Forms.Button
        Me.CMD_60 = New System.Windows.Forms.Button
        Me.CMD_30 = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.TXT_IMPORTE = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.DTP_FECHA_VTO = New System.Windows.Forms.DateTimePicker
        Me.CHK_PAGADO = New System.Windows.Forms.CheckBox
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
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_GUARDAR, Me.CMD_ELIMINAR})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(478, 43)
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
        'CMD_ELIMINAR
        '
        Me.CMD_ELIMINAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_ELIMINAR.Image = My.Resources.Iconos._12_Eliminar
        Me.CMD_ELIMINAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_ELIMINAR.Name = "CMD_ELIMINAR"
        Me.CMD_ELIMINAR.Size = New System.Drawing.Size(107, 40)
        Me.CMD_ELIMINAR.Text = "Eliminar"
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
        Me.TextBox2.Size = New System.Drawing.Size(454, 65)
        Me.TextBox2.TabIndex = 546
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "Introduzca los datos de la cuota, Presione sobre guardar para guardar los cambio" & _
            "s, eliminar para eliminar la cuota y salir para salir de la pantalla."
        '
        'CMD_180
        '
        Me.CMD_180.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_180.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_180.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_180.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_180.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_180.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_180.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_180.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_180.Location = New System.Drawing.Point(395, 130)
        Me.CMD_180.Name = "CMD_180"
        Me.CMD_180.Size = New System.Drawing.Size(57, 33)
        Me.CMD_180.TabIndex = 812
        Me.CMD_180.TabStop = False
        Me.CMD_180.Text = "180"
        Me.CMD_180.UseVisualStyleBackColor = True
        '
        'CMD_150
        '
        Me.CMD_150.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_150.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_150.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_150.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_150.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_150.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_150.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_150.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_150.Location = New System.Drawing.Point(332, 130)
        Me.CMD_150.Name = "CMD_150"
        Me.CMD_150.Size = New System.Drawing.Size(57, 33)
        Me.CMD_150.TabIndex = 811
        Me.CMD_150.TabStop = False
        Me.CMD_150.Text = "150"
        Me.CMD_150.UseVisualStyleBackColor = True
        '
        'CMD_120
        '
        Me.CMD_120.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_120.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_120.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_120.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_120.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_120.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_120.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_120.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_120.Location = New System.Drawing.Point(269, 130)
        Me.CMD_120.Name = "CMD_120"
        Me.CMD_120.Size = New System.Drawing.Size(57, 33)
        Me.CMD_120.TabIndex = 810
        Me.CMD_120.TabStop = False
        Me.CMD_120.Text = "120"
        Me.CMD_120.UseVisualStyleBackColor = True
        '
        'CMD_15
        '
        Me.CMD_15.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_15.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_15.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_15.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_15.Location = New System.Drawing.Point(28, 130)
        Me.CMD_15.Name = "CMD_15"
        Me.CMD_15.Size = New System.Drawing.Size(54, 33)
        Me.CMD_15.TabIndex = 809
        Me.CMD_15.TabStop = False
        Me.CMD_15.Text = "15"
        Me.CMD_15.UseVisualStyleBackColor = True
        '
        'CMD_90
        '
        Me.CMD_90.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_90.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_90.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_90.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_90.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_90.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_90.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_90.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_90.Location = New System.Drawing.Point(209, 130)
        Me.CMD_90.Name = "CMD_90"
        Me.CMD_90.Size = New System.Drawing.Size(54, 33)
        Me.CMD_90.TabIndex = 808
        Me.CMD_90.TabStop = False
        Me.CMD_90.Text = "90"
        Me.CMD_90.UseVisualStyleBackColor = True
        '
        'CMD_60
        '
        Me.CMD_60.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_60.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_60.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_60.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_60.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_60.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_60.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_60.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_60.Location = New System.Drawing.Point(148, 130)
        Me.CMD_60.Name = "CMD_60"
        Me.CMD_60.Size = New System.Drawing.Size(55, 33)
        Me.CMD_60.TabIndex = 807
        Me.CMD_60.TabStop = False
        Me.CMD_60.Text = "60"
        Me.CMD_60.UseVisualStyleBackColor = True
        '
        'CMD_30
        '
        Me.CMD_30.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_30.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_30.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_30.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_30.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_30.Location = New System.Drawing.Point(88, 130)
        Me.CMD_30.Name = "CMD_30"
        Me.CMD_30.Size = New System.Drawing.Size(54, 33)
        Me.CMD_30.TabIndex = 806
        Me.CMD_30.TabStop = False
        Me.CMD_30.Text = "30"
        Me.CMD_30.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(29, 217)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 19)
        Me.Label5.TabIndex = 816
        Me.Label5.Text = "Importe:"
        '
        'TXT_IMPORTE
        '
        Me.TXT_IMPORTE.AcceptsTab = True
        Me.TXT_IMPORTE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_IMPORTE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_IMPORTE.Location = New System.Drawing.Point(118, 214)
        Me.TXT_IMPORTE.MaxLength = 8
        Me.TXT_IMPORTE.Name = "TXT_IMPORTE"
        Me.TXT_IMPORTE.Size = New System.Drawing.Size(133, 27)
        Me.TXT_IMPORTE.TabIndex = 815
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(29, 185)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 19)
        Me.Label4.TabIndex = 814
        Me.Label4.Text = "Fecha Vto:"
        '
        'DTP_FECHA_VTO
        '
        Me.DTP_FECHA_VTO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.DTP_FECHA_VTO.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_FECHA_VTO.Location = New System.Drawing.Point(118, 181)
        Me.DTP_FECHA_VTO.Name = "DTP_FECHA_VTO"
        Me.DTP_FECHA_VTO.Size = New System.Drawing.Size(133, 27)
        Me.DTP_FECHA_VTO.TabIndex = 813
        Me.DTP_FECHA_VTO.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'CHK_PAGADO
        '
        Me.CHK_PAGADO.AutoSize = True
        Me.CHK_PAGADO.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CHK_PAGADO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_PAGADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_PAGADO.Location = New System.Drawing.Point(351, 186)
        Me.CHK_PAGADO.Name = "CHK_PAGADO"
        Me.CHK_PAGADO.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CHK_PAGADO.Size = New System.Drawing.Size(80, 23)
        Me.CHK_PAGADO.TabIndex = 817
        Me.CHK_PAGADO.Text = "Pagado"
        Me.CHK_PAGADO.UseVisualStyleBackColor = True
        '
        'FRM_VENCIMIENTOS_CUOTAS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(478, 259)
        Me.ControlBox = False
        Me.Controls.Add(Me.CHK_PAGADO)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TXT_IMPORTE)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DTP_FECHA_VTO)
        Me.Controls.Add(Me.CMD_180)
        Me.Controls.Add(Me.CMD_150)
        Me.Controls.Add(Me.CMD_120)
        Me.Controls.Add(Me.CMD_15)
        Me.Controls.Add(Me.CMD_90)
        Me.Controls.Add(Me.CMD_60)
        Me.Controls.Add(Me.CMD_30)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_VENCIMIENTOS_CUOTAS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Añadir o modificar cuota"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_ELIMINAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CMD_180 As System.Windows.Forms.Button
    Friend WithEvents CMD_150 As System.Windows.Forms.Button
    Friend WithEvents CMD_120 As System.Windows.Forms.Button
    Friend WithEvents CMD_15 As System.Windows.Forms.Button
    Friend WithEvents CMD_90 As System.Windows.Forms.Button
    Friend WithEvents CMD_60 As System.Windows.Forms.Button
    Friend WithEvents CMD_30 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TXT_IMPORTE As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DTP_FECHA_VTO As System.Windows.Forms.DateTimePicker
    Friend WithEvents CHK_PAGADO As System.Windows.Forms.CheckBox
End Class
