<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_VENTACRUZADA
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_VENTACRUZADA))
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.CMD_VIDEO = New System.Windows.Forms.ToolStripButton
        Me.CMD_NUEVO = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.CMD_TIPO = New System.Windows.Forms.ToolStripSplitButton
        Me.TodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompletadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PendienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton
        Me.GRID_VENTA_CRUZADA = New System.Windows.Forms.DataGridView
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TXT_BUSCAR = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.CHK_IMPRIMIR = New System.Windows.Forms.CheckBox
        Me.TST_BOTONERA.SuspendLayout()
        CType(Me.GRID_VENTA_CRUZADA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_VIDEO, Me.CMD_NUEVO, Me.ToolStripLabel4, Me.CMD_TIPO, Me.CMD_GUARDAR})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(829, 43)
        Me.TST_BOTONERA.TabIndex = 13
        '
        'CMD_SALIR
        '
        Me.CMD_SALIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_SALIR.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CMD_SALIR.Image = My.Resources.Iconos._37_Salir
        Me.CMD_SALIR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_SALIR.Name = "CMD_SALIR"
        Me.CMD_SALIR.Size = New System.Drawing.Size(73, 40)
        Me.CMD_SALIR.Text = "Salir"
        '
        'CMD_VIDEO
        '
        Me.CMD_VIDEO.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_VIDEO.BackColor = System.Drawing.Color.Red
        Me.CMD_VIDEO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_VIDEO.ForeColor = System.Drawing.Color.White
        Me.CMD_VIDEO.Image = My.Resources.Iconos.camara
        Me.CMD_VIDEO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_VIDEO.Name = "CMD_VIDEO"
        Me.CMD_VIDEO.Size = New System.Drawing.Size(161, 40)
        Me.CMD_VIDEO.Text = "Ayuda en Video"
        '
        'CMD_NUEVO
        '
        Me.CMD_NUEVO.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_NUEVO.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CMD_NUEVO.Image = My.Resources.Iconos._20_Nuevo
        Me.CMD_NUEVO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_NUEVO.Name = "CMD_NUEVO"
        Me.CMD_NUEVO.Size = New System.Drawing.Size(195, 40)
        Me.CMD_NUEVO.Text = "Crear nueva Campaña"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(192, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'CMD_TIPO
        '
        Me.CMD_TIPO.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_TIPO.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TodoToolStripMenuItem, Me.CompletadoToolStripMenuItem, Me.PendienteToolStripMenuItem})
        Me.CMD_TIPO.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CMD_TIPO.Image = My.Resources.Iconos.historial
        Me.CMD_TIPO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_TIPO.Name = "CMD_TIPO"
        Me.CMD_TIPO.Size = New System.Drawing.Size(88, 40)
        Me.CMD_TIPO.Text = "Tipo"
        '
        'TodoToolStripMenuItem
        '
        Me.TodoToolStripMenuItem.Name = "TodoToolStripMenuItem"
        Me.TodoToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.TodoToolStripMenuItem.Text = "Todo"
        '
        'CompletadoToolStripMenuItem
        '
        Me.CompletadoToolStripMenuItem.Name = "CompletadoToolStripMenuItem"
        Me.CompletadoToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.CompletadoToolStripMenuItem.Text = "Activas"
        '
        'PendienteToolStripMenuItem
        '
        Me.PendienteToolStripMenuItem.Name = "PendienteToolStripMenuItem"
        Me.PendienteToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.PendienteToolStripMenuItem.Text = "Desactivadas"
        '
        'CMD_GUARDAR
        '
        Me.CMD_GUARDAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_GUARDAR.Image = My.Resources.Iconos._13_Guardar
        Me.CMD_GUARDAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_GUARDAR.Name = "CMD_GUARDAR"
        Me.CMD_GUARDAR.Size = New System.Drawing.Size(100, 40)
        Me.CMD_GUARDAR.Text = "Guardar"
        '
        'GRID_VENTA_CRUZADA
        '
        Me.GRID_VENTA_CRUZADA.AllowUserToAddRows = False
        Me.GRID_VENTA_CRUZADA.AllowUserToDeleteRows = False
        Me.GRID_VENTA_CRUZADA.AllowUserToResizeColumns = False
        Me.GRID_VENTA_CRUZADA.AllowUserToResizeRows = False
        Me.GRID_VENTA_CRUZADA.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_VENTA_CRUZADA.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GRID_VENTA_CRUZADA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_VENTA_CRUZADA.DefaultCellStyle = DataGridViewCellStyle2
        Me.GRID_VENTA_CRUZADA.Location = New System.Drawing.Point(12, 156)
        Me.GRID_VENTA_CRUZADA.Name = "GRID_VENTA_CRUZADA"
        Me.GRID_VENTA_CRUZADA.ReadOnly = True
        Me.GRID_VENTA_CRUZADA.RowHeadersVisible = False
        Me.GRID_VENTA_CRUZADA.Size = New System.Drawing.Size(802, 362)
        Me.GRID_VENTA_CRUZADA.TabIndex = 14
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(15, 59)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(799, 64)
        Me.TextBox2.TabIndex = 18
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        '
        'TXT_BUSCAR
        '
        Me.TXT_BUSCAR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_BUSCAR.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_BUSCAR.Location = New System.Drawing.Point(140, 126)
        Me.TXT_BUSCAR.Name = "TXT_BUSCAR"
        Me.TXT_BUSCAR.Size = New System.Drawing.Size(674, 24)
        Me.TXT_BUSCAR.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(12, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 17)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Nombre Campaña"
        '
        'CHK_IMPRIMIR
        '
        Me.CHK_IMPRIMIR.AutoSize = True
        Me.CHK_IMPRIMIR.BackColor = System.Drawing.Color.Transparent
        Me.CHK_IMPRIMIR.Checked = True
        Me.CHK_IMPRIMIR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHK_IMPRIMIR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_IMPRIMIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_IMPRIMIR.Location = New System.Drawing.Point(490, 523)
        Me.CHK_IMPRIMIR.Name = "CHK_IMPRIMIR"
        Me.CHK_IMPRIMIR.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CHK_IMPRIMIR.Size = New System.Drawing.Size(324, 23)
        Me.CHK_IMPRIMIR.TabIndex = 406
        Me.CHK_IMPRIMIR.TabStop = False
        Me.CHK_IMPRIMIR.Text = "Imprimir Venta cruzada en ticket de venta"
        Me.CHK_IMPRIMIR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHK_IMPRIMIR.UseVisualStyleBackColor = False
        '
        'FRM_VENTACRUZADA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(829, 551)
        Me.ControlBox = False
        Me.Controls.Add(Me.CHK_IMPRIMIR)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TXT_BUSCAR)
        Me.Controls.Add(Me.GRID_VENTA_CRUZADA)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FRM_VENTACRUZADA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Venta Cruzada"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        CType(Me.GRID_VENTA_CRUZADA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_NUEVO As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents GRID_VENTA_CRUZADA As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_BUSCAR As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CMD_TIPO As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents TodoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompletadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PendienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CHK_IMPRIMIR As System.Windows.Forms.CheckBox
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_VIDEO As System.Windows.Forms.ToolStripButton
End Class
