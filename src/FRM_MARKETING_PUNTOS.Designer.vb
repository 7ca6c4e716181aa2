<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_MARKETING_PUNTOS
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
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.CHK_ACTIVAR = New System.Windows.Forms.CheckBox
        Me.CHK_IMPRIMIR = New System.Windows.Forms.CheckBox
        Me.LBL_EUROS = New System.Windows.Forms.Label
        Me.TXT_EUROS = New System.Windows.Forms.TextBox
        Me.LBL_PUNTOS = New System.Windows.Forms.Label
        Me.TXT_PUNTOS = New System.Windows.Forms.TextBox
        Me.LBL_VALIDEZ = New System.Windows.Forms.Label
        Me.TXT_VALIDEZ = New System.Windows.Forms.TextBox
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
        Me.TextBox2.Size = New System.Drawing.Size(507, 66)
        Me.TextBox2.TabIndex = 549
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "Configure el programa de puntos. Por cada importe en euros de compra el cliente o" & _
            "btiene los puntos indicados, que caducan pasados los días de validez."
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
        Me.TST_BOTONERA.Size = New System.Drawing.Size(531, 43)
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
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'CHK_ACTIVAR
        '
        Me.CHK_ACTIVAR.AutoSize = True
        Me.CHK_ACTIVAR.BackColor = System.Drawing.Color.Transparent
        Me.CHK_ACTIVAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_ACTIVAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_ACTIVAR.Location = New System.Drawing.Point(16, 135)
        Me.CHK_ACTIVAR.Name = "CHK_ACTIVAR"
        Me.CHK_ACTIVAR.Size = New System.Drawing.Size(250, 23)
        Me.CHK_ACTIVAR.TabIndex = 0
        Me.CHK_ACTIVAR.Text = "Activar el programa de puntos"
        Me.CHK_ACTIVAR.UseVisualStyleBackColor = False
        '
        'CHK_IMPRIMIR
        '
        Me.CHK_IMPRIMIR.AutoSize = True
        Me.CHK_IMPRIMIR.BackColor = System.Drawing.Color.Transparent
        Me.CHK_IMPRIMIR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_IMPRIMIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_IMPRIMIR.Location = New System.Drawing.Point(16, 164)
        Me.CHK_IMPRIMIR.Name = "CHK_IMPRIMIR"
        Me.CHK_IMPRIMIR.Size = New System.Drawing.Size(270, 23)
        Me.CHK_IMPRIMIR.TabIndex = 1
        Me.CHK_IMPRIMIR.Text = "Imprimir los puntos en el ticket"
        Me.CHK_IMPRIMIR.UseVisualStyleBackColor = False
        '
        'LBL_EUROS
        '
        Me.LBL_EUROS.AutoSize = True
        Me.LBL_EUROS.BackColor = System.Drawing.Color.Transparent
        Me.LBL_EUROS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LBL_EUROS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_EUROS.Location = New System.Drawing.Point(13, 202)
        Me.LBL_EUROS.Margin = New System.Windows.Forms.Padding(3)
        Me.LBL_EUROS.Name = "LBL_EUROS"
        Me.LBL_EUROS.Size = New System.Drawing.Size(180, 19)
        Me.LBL_EUROS.TabIndex = 205
        Me.LBL_EUROS.Text = "Por cada (euros)"
        '
        'TXT_EUROS
        '
        Me.TXT_EUROS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_EUROS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_EUROS.Location = New System.Drawing.Point(219, 200)
        Me.TXT_EUROS.MaxLength = 10
        Me.TXT_EUROS.Name = "TXT_EUROS"
        Me.TXT_EUROS.Size = New System.Drawing.Size(100, 27)
        Me.TXT_EUROS.TabIndex = 2
        Me.TXT_EUROS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBL_PUNTOS
        '
        Me.LBL_PUNTOS.AutoSize = True
        Me.LBL_PUNTOS.BackColor = System.Drawing.Color.Transparent
        Me.LBL_PUNTOS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LBL_PUNTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_PUNTOS.Location = New System.Drawing.Point(13, 236)
        Me.LBL_PUNTOS.Margin = New System.Windows.Forms.Padding(3)
        Me.LBL_PUNTOS.Name = "LBL_PUNTOS"
        Me.LBL_PUNTOS.Size = New System.Drawing.Size(180, 19)
        Me.LBL_PUNTOS.TabIndex = 205
        Me.LBL_PUNTOS.Text = "Puntos que se obtienen"
        '
        'TXT_PUNTOS
        '
        Me.TXT_PUNTOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PUNTOS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_PUNTOS.Location = New System.Drawing.Point(219, 234)
        Me.TXT_PUNTOS.MaxLength = 6
        Me.TXT_PUNTOS.Name = "TXT_PUNTOS"
        Me.TXT_PUNTOS.Size = New System.Drawing.Size(100, 27)
        Me.TXT_PUNTOS.TabIndex = 3
        Me.TXT_PUNTOS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBL_VALIDEZ
        '
        Me.LBL_VALIDEZ.AutoSize = True
        Me.LBL_VALIDEZ.BackColor = System.Drawing.Color.Transparent
        Me.LBL_VALIDEZ.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LBL_VALIDEZ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_VALIDEZ.Location = New System.Drawing.Point(13, 270)
        Me.LBL_VALIDEZ.Margin = New System.Windows.Forms.Padding(3)
        Me.LBL_VALIDEZ.Name = "LBL_VALIDEZ"
        Me.LBL_VALIDEZ.Size = New System.Drawing.Size(180, 19)
        Me.LBL_VALIDEZ.TabIndex = 205
        Me.LBL_VALIDEZ.Text = "Validez de los puntos (días)"
        '
        'TXT_VALIDEZ
        '
        Me.TXT_VALIDEZ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_VALIDEZ.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_VALIDEZ.Location = New System.Drawing.Point(219, 268)
        Me.TXT_VALIDEZ.MaxLength = 5
        Me.TXT_VALIDEZ.Name = "TXT_VALIDEZ"
        Me.TXT_VALIDEZ.Size = New System.Drawing.Size(100, 27)
        Me.TXT_VALIDEZ.TabIndex = 4
        Me.TXT_VALIDEZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FRM_MARKETING_PUNTOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(531, 312)
        Me.Controls.Add(Me.TXT_VALIDEZ)
        Me.Controls.Add(Me.LBL_VALIDEZ)
        Me.Controls.Add(Me.TXT_PUNTOS)
        Me.Controls.Add(Me.LBL_PUNTOS)
        Me.Controls.Add(Me.TXT_EUROS)
        Me.Controls.Add(Me.LBL_EUROS)
        Me.Controls.Add(Me.CHK_IMPRIMIR)
        Me.Controls.Add(Me.CHK_ACTIVAR)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_MARKETING_PUNTOS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Programa de puntos"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CHK_ACTIVAR As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_IMPRIMIR As System.Windows.Forms.CheckBox
    Friend WithEvents LBL_EUROS As System.Windows.Forms.Label
    Friend WithEvents TXT_EUROS As System.Windows.Forms.TextBox
    Friend WithEvents LBL_PUNTOS As System.Windows.Forms.Label
    Friend WithEvents TXT_PUNTOS As System.Windows.Forms.TextBox
    Friend WithEvents LBL_VALIDEZ As System.Windows.Forms.Label
    Friend WithEvents TXT_VALIDEZ As System.Windows.Forms.TextBox
End Class
