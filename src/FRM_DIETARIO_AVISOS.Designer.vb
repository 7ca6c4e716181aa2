<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_DIETARIO_AVISOS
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GRID_CITAS = New System.Windows.Forms.DataGridView
        Me.MC_CALENDARIO = New System.Windows.Forms.MonthCalendar
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.CHK_AVISOS = New System.Windows.Forms.CheckBox
        Me.LBL_CARACTERES = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TXT_MENSAJE = New System.Windows.Forms.TextBox
        Me.LBL_CITAS = New System.Windows.Forms.Label
        Me.CMD_ENVIAR = New System.Windows.Forms.Button
        Me.CMD_SOLICITAR = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.PB_ENVIOS = New System.Windows.Forms.ProgressBar
        CType(Me.GRID_CITAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TST_BOTONERA.SuspendLayout()
        Me.SuspendLayout()
        '
        'GRID_CITAS
        '
        Me.GRID_CITAS.AllowUserToAddRows = False
        Me.GRID_CITAS.AllowUserToDeleteRows = False
        Me.GRID_CITAS.AllowUserToResizeColumns = False
        Me.GRID_CITAS.AllowUserToResizeRows = False
        Me.GRID_CITAS.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_CITAS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GRID_CITAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_CITAS.Cursor = System.Windows.Forms.Cursors.Default
        Me.GRID_CITAS.Location = New System.Drawing.Point(12, 270)
        Me.GRID_CITAS.Name = "GRID_CITAS"
        Me.GRID_CITAS.ReadOnly = True
        Me.GRID_CITAS.RowHeadersVisible = False
        Me.GRID_CITAS.Size = New System.Drawing.Size(616, 201)
        Me.GRID_CITAS.TabIndex = 1
        '
        'MC_CALENDARIO
        '
        Me.MC_CALENDARIO.BackColor = System.Drawing.Color.AliceBlue
        Me.MC_CALENDARIO.FirstDayOfWeek = System.Windows.Forms.Day.Monday
        Me.MC_CALENDARIO.Location = New System.Drawing.Point(12, 54)
        Me.MC_CALENDARIO.MaxSelectionCount = 1
        Me.MC_CALENDARIO.Name = "MC_CALENDARIO"
        Me.MC_CALENDARIO.TabIndex = 14
        Me.MC_CALENDARIO.TabStop = False
        Me.MC_CALENDARIO.TrailingForeColor = System.Drawing.SystemColors.ControlDark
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
        Me.TST_BOTONERA.Size = New System.Drawing.Size(642, 43)
        Me.TST_BOTONERA.TabIndex = 12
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
        'CHK_AVISOS
        '
        Me.CHK_AVISOS.AutoSize = True
        Me.CHK_AVISOS.BackColor = System.Drawing.Color.Transparent
        Me.CHK_AVISOS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_AVISOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_AVISOS.Location = New System.Drawing.Point(229, 54)
        Me.CHK_AVISOS.Name = "CHK_AVISOS"
        Me.CHK_AVISOS.Size = New System.Drawing.Size(338, 23)
        Me.CHK_AVISOS.TabIndex = 620
        Me.CHK_AVISOS.TabStop = False
        Me.CHK_AVISOS.Text = "Avisar de las citas al iniciar el programa"
        Me.CHK_AVISOS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHK_AVISOS.UseVisualStyleBackColor = False
        '
        'LBL_CARACTERES
        '
        Me.LBL_CARACTERES.AutoSize = True
        Me.LBL_CARACTERES.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LBL_CARACTERES.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_CARACTERES.Location = New System.Drawing.Point(164, 245)
        Me.LBL_CARACTERES.Name = "LBL_CARACTERES"
        Me.LBL_CARACTERES.Size = New System.Drawing.Size(171, 19)
        Me.LBL_CARACTERES.TabIndex = 624
        Me.LBL_CARACTERES.Text = "Quedan 160 caracteres"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(228, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(400, 16)
        Me.Label9.TabIndex = 622
        Me.Label9.Text = "Escriba el mensaje. Puede usar @CLIENTE, @DIA, @FECHA y @HORA"
        '
        'TXT_MENSAJE
        '
        Me.TXT_MENSAJE.AcceptsReturn = True
        Me.TXT_MENSAJE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_MENSAJE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_MENSAJE.Location = New System.Drawing.Point(229, 101)
        Me.TXT_MENSAJE.MaxLength = 160
        Me.TXT_MENSAJE.Multiline = True
        Me.TXT_MENSAJE.Name = "TXT_MENSAJE"
        Me.TXT_MENSAJE.Size = New System.Drawing.Size(399, 122)
        Me.TXT_MENSAJE.TabIndex = 621
        '
        'LBL_CITAS
        '
        Me.LBL_CITAS.AutoSize = True
        Me.LBL_CITAS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LBL_CITAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_CITAS.Location = New System.Drawing.Point(10, 246)
        Me.LBL_CITAS.Name = "LBL_CITAS"
        Me.LBL_CITAS.Size = New System.Drawing.Size(86, 19)
        Me.LBL_CITAS.TabIndex = 625
        Me.LBL_CITAS.Text = "Total citas"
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
        Me.CMD_ENVIAR.Location = New System.Drawing.Point(487, 229)
        Me.CMD_ENVIAR.Name = "CMD_ENVIAR"
        Me.CMD_ENVIAR.Size = New System.Drawing.Size(141, 35)
        Me.CMD_ENVIAR.TabIndex = 627
        Me.CMD_ENVIAR.TabStop = False
        Me.CMD_ENVIAR.Text = "Enviar SMS"
        Me.CMD_ENVIAR.UseVisualStyleBackColor = True
        '
        'CMD_SOLICITAR
        '
        Me.CMD_SOLICITAR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_SOLICITAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_SOLICITAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_SOLICITAR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_SOLICITAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_SOLICITAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_SOLICITAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_SOLICITAR.Location = New System.Drawing.Point(341, 229)
        Me.CMD_SOLICITAR.Name = "CMD_SOLICITAR"
        Me.CMD_SOLICITAR.Size = New System.Drawing.Size(140, 35)
        Me.CMD_SOLICITAR.TabIndex = 626
        Me.CMD_SOLICITAR.TabStop = False
        Me.CMD_SOLICITAR.Text = "Comprar SMS"
        Me.CMD_SOLICITAR.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(12, 477)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(147, 19)
        Me.Label12.TabIndex = 630
        Me.Label12.Text = "Progreso del envío:"
        '
        'PB_ENVIOS
        '
        Me.PB_ENVIOS.Location = New System.Drawing.Point(165, 477)
        Me.PB_ENVIOS.Name = "PB_ENVIOS"
        Me.PB_ENVIOS.Size = New System.Drawing.Size(463, 16)
        Me.PB_ENVIOS.TabIndex = 629
        Me.PB_ENVIOS.Visible = False
        '
        'FRM_DIETARIO_AVISOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(642, 503)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.PB_ENVIOS)
        Me.Controls.Add(Me.CMD_ENVIAR)
        Me.Controls.Add(Me.CMD_SOLICITAR)
        Me.Controls.Add(Me.LBL_CITAS)
        Me.Controls.Add(Me.LBL_CARACTERES)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TXT_MENSAJE)
        Me.Controls.Add(Me.CHK_AVISOS)
        Me.Controls.Add(Me.MC_CALENDARIO)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.Controls.Add(Me.GRID_CITAS)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximumSize = New System.Drawing.Size(950, 700)
        Me.Name = "FRM_DIETARIO_AVISOS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Avisos de citas"
        CType(Me.GRID_CITAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GRID_CITAS As System.Windows.Forms.DataGridView
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents MC_CALENDARIO As System.Windows.Forms.MonthCalendar
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CHK_AVISOS As System.Windows.Forms.CheckBox
    Friend WithEvents LBL_CARACTERES As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TXT_MENSAJE As System.Windows.Forms.TextBox
    Friend WithEvents LBL_CITAS As System.Windows.Forms.Label
    Friend WithEvents CMD_ENVIAR As System.Windows.Forms.Button
    Friend WithEvents CMD_SOLICITAR As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PB_ENVIOS As System.Windows.Forms.ProgressBar
End Class
