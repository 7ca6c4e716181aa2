<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_CLIENTES_COLOR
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
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.DTP_FECHA = New System.Windows.Forms.DateTimePicker
        Me.Label18 = New System.Windows.Forms.Label
        Me.TXT_TINTE = New System.Windows.Forms.TextBox
        Me.LBL_TINTE = New System.Windows.Forms.Label
        Me.TXT_OXIDANTE = New System.Windows.Forms.TextBox
        Me.LBL_OXIDANTE = New System.Windows.Forms.Label
        Me.TXT_TIEMPO = New System.Windows.Forms.TextBox
        Me.LBL_TIEMPO = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.TXT_ANOTACIONES = New System.Windows.Forms.TextBox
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
        Me.TextBox2.Text = "Anote el color aplicado a su cliente. Especifique la fecha, el tinte o fórmula, el" & _
            " oxidante y el tiempo de exposición y finalmente rellene las anotaciones."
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
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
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
        'TXT_TINTE
        '
        Me.TXT_TINTE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TINTE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_TINTE.Location = New System.Drawing.Point(146, 154)
        Me.TXT_TINTE.MaxLength = 255
        Me.TXT_TINTE.Name = "TXT_TINTE"
        Me.TXT_TINTE.Size = New System.Drawing.Size(433, 27)
        Me.TXT_TINTE.TabIndex = 1
        '
        'LBL_TINTE
        '
        Me.LBL_TINTE.AutoSize = True
        Me.LBL_TINTE.BackColor = System.Drawing.Color.Transparent
        Me.LBL_TINTE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LBL_TINTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_TINTE.Location = New System.Drawing.Point(13, 156)
        Me.LBL_TINTE.Margin = New System.Windows.Forms.Padding(3)
        Me.LBL_TINTE.Name = "LBL_TINTE"
        Me.LBL_TINTE.Size = New System.Drawing.Size(122, 19)
        Me.LBL_TINTE.TabIndex = 205
        Me.LBL_TINTE.Text = "Tinte / fórmula"
        '
        'TXT_OXIDANTE
        '
        Me.TXT_OXIDANTE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_OXIDANTE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_OXIDANTE.Location = New System.Drawing.Point(146, 188)
        Me.TXT_OXIDANTE.MaxLength = 50
        Me.TXT_OXIDANTE.Name = "TXT_OXIDANTE"
        Me.TXT_OXIDANTE.Size = New System.Drawing.Size(200, 27)
        Me.TXT_OXIDANTE.TabIndex = 2
        '
        'LBL_OXIDANTE
        '
        Me.LBL_OXIDANTE.AutoSize = True
        Me.LBL_OXIDANTE.BackColor = System.Drawing.Color.Transparent
        Me.LBL_OXIDANTE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LBL_OXIDANTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_OXIDANTE.Location = New System.Drawing.Point(13, 190)
        Me.LBL_OXIDANTE.Margin = New System.Windows.Forms.Padding(3)
        Me.LBL_OXIDANTE.Name = "LBL_OXIDANTE"
        Me.LBL_OXIDANTE.Size = New System.Drawing.Size(70, 19)
        Me.LBL_OXIDANTE.TabIndex = 205
        Me.LBL_OXIDANTE.Text = "Oxidante"
        '
        'TXT_TIEMPO
        '
        Me.TXT_TIEMPO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TIEMPO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_TIEMPO.Location = New System.Drawing.Point(146, 222)
        Me.TXT_TIEMPO.MaxLength = 4
        Me.TXT_TIEMPO.Name = "TXT_TIEMPO"
        Me.TXT_TIEMPO.Size = New System.Drawing.Size(80, 27)
        Me.TXT_TIEMPO.TabIndex = 3
        Me.TXT_TIEMPO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBL_TIEMPO
        '
        Me.LBL_TIEMPO.AutoSize = True
        Me.LBL_TIEMPO.BackColor = System.Drawing.Color.Transparent
        Me.LBL_TIEMPO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LBL_TIEMPO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_TIEMPO.Location = New System.Drawing.Point(13, 224)
        Me.LBL_TIEMPO.Margin = New System.Windows.Forms.Padding(3)
        Me.LBL_TIEMPO.Name = "LBL_TIEMPO"
        Me.LBL_TIEMPO.Size = New System.Drawing.Size(102, 19)
        Me.LBL_TIEMPO.TabIndex = 205
        Me.LBL_TIEMPO.Text = "Tiempo (min)"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(9, 262)
        Me.Label29.Margin = New System.Windows.Forms.Padding(3)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(95, 19)
        Me.Label29.TabIndex = 205
        Me.Label29.Text = "Anotaciones"
        '
        'TXT_ANOTACIONES
        '
        Me.TXT_ANOTACIONES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ANOTACIONES.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_ANOTACIONES.Location = New System.Drawing.Point(12, 283)
        Me.TXT_ANOTACIONES.Multiline = True
        Me.TXT_ANOTACIONES.Name = "TXT_ANOTACIONES"
        Me.TXT_ANOTACIONES.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXT_ANOTACIONES.Size = New System.Drawing.Size(567, 149)
        Me.TXT_ANOTACIONES.TabIndex = 4
        '
        'FRM_CLIENTES_COLOR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(591, 444)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.LBL_TINTE)
        Me.Controls.Add(Me.LBL_OXIDANTE)
        Me.Controls.Add(Me.LBL_TIEMPO)
        Me.Controls.Add(Me.TXT_ANOTACIONES)
        Me.Controls.Add(Me.TXT_TIEMPO)
        Me.Controls.Add(Me.TXT_OXIDANTE)
        Me.Controls.Add(Me.TXT_TINTE)
        Me.Controls.Add(Me.DTP_FECHA)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_CLIENTES_COLOR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes ficha de color"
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
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents DTP_FECHA As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TXT_TINTE As System.Windows.Forms.TextBox
    Friend WithEvents LBL_TINTE As System.Windows.Forms.Label
    Friend WithEvents TXT_OXIDANTE As System.Windows.Forms.TextBox
    Friend WithEvents LBL_OXIDANTE As System.Windows.Forms.Label
    Friend WithEvents TXT_TIEMPO As System.Windows.Forms.TextBox
    Friend WithEvents LBL_TIEMPO As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TXT_ANOTACIONES As System.Windows.Forms.TextBox
End Class
