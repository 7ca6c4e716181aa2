<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_GASTOS
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms.
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_GASTOS))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TXT_BUSCAR = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.GRID_GASTOS = New System.Windows.Forms.DataGridView
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.CMD_VIDEO = New System.Windows.Forms.ToolStripButton
        Me.CMD_NUEVO = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.CMD_TIPO = New System.Windows.Forms.ToolStripSplitButton
        Me.TodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompletadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PendienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.TXT_IMPORTE = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.CMB_AÑO = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.CMB_MES = New System.Windows.Forms.ComboBox
        CType(Me.GRID_GASTOS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TST_BOTONERA.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TXT_BUSCAR
        '
        Me.TXT_BUSCAR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_BUSCAR.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_BUSCAR.Location = New System.Drawing.Point(107, 150)
        Me.TXT_BUSCAR.Name = "TXT_BUSCAR"
        Me.TXT_BUSCAR.Size = New System.Drawing.Size(402, 24)
        Me.TXT_BUSCAR.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(9, 152)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 17)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Buscar gasto:"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(15, 54)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(914, 56)
        Me.TextBox2.TabIndex = 18
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        '
        'GRID_GASTOS
        '
        Me.GRID_GASTOS.AllowUserToAddRows = False
        Me.GRID_GASTOS.AllowUserToDeleteRows = False
        Me.GRID_GASTOS.AllowUserToResizeColumns = False
        Me.GRID_GASTOS.AllowUserToResizeRows = False
        Me.GRID_GASTOS.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_GASTOS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GRID_GASTOS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_GASTOS.Location = New System.Drawing.Point(12, 184)
        Me.GRID_GASTOS.Name = "GRID_GASTOS"
        Me.GRID_GASTOS.ReadOnly = True
        Me.GRID_GASTOS.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.GRID_GASTOS.RowHeadersVisible = False
        Me.GRID_GASTOS.RowHeadersWidth = 25
        Me.GRID_GASTOS.Size = New System.Drawing.Size(905, 455)
        Me.GRID_GASTOS.TabIndex = 587
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_VIDEO, Me.CMD_NUEVO, Me.ToolStripLabel4, Me.CMD_TIPO, Me.ToolStripButton1})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(929, 43)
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
        Me.CMD_NUEVO.Size = New System.Drawing.Size(169, 40)
        Me.CMD_NUEVO.Text = "Crear nuevo gasto"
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
        Me.TodoToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.TodoToolStripMenuItem.Text = "Todo"
        '
        'CompletadoToolStripMenuItem
        '
        Me.CompletadoToolStripMenuItem.Name = "CompletadoToolStripMenuItem"
        Me.CompletadoToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.CompletadoToolStripMenuItem.Text = "Entrada (ingresos)"
        '
        'PendienteToolStripMenuItem
        '
        Me.PendienteToolStripMenuItem.Name = "PendienteToolStripMenuItem"
        Me.PendienteToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.PendienteToolStripMenuItem.Text = "Salida (Gastos)"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.ToolStripButton1.Image = My.Resources.Iconos.monedas
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(122, 40)
        Me.ToolStripButton1.Text = "Saldo Inicial"
        '
        'TXT_IMPORTE
        '
        Me.TXT_IMPORTE.AcceptsTab = True
        Me.TXT_IMPORTE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_IMPORTE.Enabled = False
        Me.TXT_IMPORTE.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_IMPORTE.Location = New System.Drawing.Point(402, 120)
        Me.TXT_IMPORTE.MaxLength = 8
        Me.TXT_IMPORTE.Name = "TXT_IMPORTE"
        Me.TXT_IMPORTE.Size = New System.Drawing.Size(107, 24)
        Me.TXT_IMPORTE.TabIndex = 590
        Me.TXT_IMPORTE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(361, 124)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 17)
        Me.Label1.TabIndex = 591
        Me.Label1.Text = "Total"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.CMB_AÑO)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.CMB_MES)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(515, 116)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(402, 58)
        Me.GroupBox1.TabIndex = 595
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Periodo / fecha"
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.Iconos.button2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(310, 17)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(86, 32)
        Me.Button1.TabIndex = 633
        Me.Button1.TabStop = False
        Me.Button1.Text = "Todo"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CMB_AÑO
        '
        Me.CMB_AÑO.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.CMB_AÑO.FormattingEnabled = True
        Me.CMB_AÑO.Location = New System.Drawing.Point(229, 22)
        Me.CMB_AÑO.Name = "CMB_AÑO"
        Me.CMB_AÑO.Size = New System.Drawing.Size(73, 24)
        Me.CMB_AÑO.TabIndex = 599
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(4, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 17)
        Me.Label5.TabIndex = 600
        Me.Label5.Text = "Mes"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(197, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 17)
        Me.Label6.TabIndex = 601
        Me.Label6.Text = "Año"
        '
        'CMB_MES
        '
        Me.CMB_MES.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.CMB_MES.FormattingEnabled = True
        Me.CMB_MES.Location = New System.Drawing.Point(41, 22)
        Me.CMB_MES.Name = "CMB_MES"
        Me.CMB_MES.Size = New System.Drawing.Size(150, 24)
        Me.CMB_MES.TabIndex = 598
        '
        'FRM_GASTOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(929, 651)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TXT_IMPORTE)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GRID_GASTOS)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TXT_BUSCAR)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FRM_GASTOS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ingresos/Gastos"
        CType(Me.GRID_GASTOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_NUEVO As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TXT_BUSCAR As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents GRID_GASTOS As System.Windows.Forms.DataGridView
    Friend WithEvents CMD_TIPO As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents TodoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompletadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PendienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TXT_IMPORTE As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CMB_AÑO As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CMB_MES As System.Windows.Forms.ComboBox
    Friend WithEvents CMD_VIDEO As System.Windows.Forms.ToolStripButton
End Class
