<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_PRESUPUESTOS
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_PRESUPUESTOS))
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.CMD_VIDEO = New System.Windows.Forms.ToolStripButton
        Me.CMD_NUEVO = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.GRID_PRESUPUESTOS = New System.Windows.Forms.DataGridView
        Me.TXT_BUSCAR = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TXT_SELECCIONADO = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TXT_IMPORTE = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CMB_AÑO = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.CMB_MES = New System.Windows.Forms.ComboBox
        Me.TST_BOTONERA.SuspendLayout()
        CType(Me.GRID_PRESUPUESTOS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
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
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_VIDEO, Me.CMD_NUEVO, Me.ToolStripLabel4})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(929, 43)
        Me.TST_BOTONERA.TabIndex = 13
        '
        'CMD_SALIR
        '
        Me.CMD_SALIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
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
        Me.CMD_NUEVO.Image = My.Resources.Iconos._20_Nuevo
        Me.CMD_NUEVO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_NUEVO.Name = "CMD_NUEVO"
        Me.CMD_NUEVO.Size = New System.Drawing.Size(168, 40)
        Me.CMD_NUEVO.Text = "Crear presupuesto"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(447, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu para realizar las operaciones deseadas"
        '
        'GRID_PRESUPUESTOS
        '
        Me.GRID_PRESUPUESTOS.AllowUserToAddRows = False
        Me.GRID_PRESUPUESTOS.AllowUserToDeleteRows = False
        Me.GRID_PRESUPUESTOS.AllowUserToResizeColumns = False
        Me.GRID_PRESUPUESTOS.AllowUserToResizeRows = False
        Me.GRID_PRESUPUESTOS.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 10.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_PRESUPUESTOS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.GRID_PRESUPUESTOS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 10.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_PRESUPUESTOS.DefaultCellStyle = DataGridViewCellStyle7
        Me.GRID_PRESUPUESTOS.Location = New System.Drawing.Point(12, 229)
        Me.GRID_PRESUPUESTOS.Name = "GRID_PRESUPUESTOS"
        Me.GRID_PRESUPUESTOS.ReadOnly = True
        Me.GRID_PRESUPUESTOS.RowHeadersVisible = False
        Me.GRID_PRESUPUESTOS.Size = New System.Drawing.Size(905, 414)
        Me.GRID_PRESUPUESTOS.TabIndex = 14
        '
        'TXT_BUSCAR
        '
        Me.TXT_BUSCAR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_BUSCAR.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_BUSCAR.Location = New System.Drawing.Point(243, 196)
        Me.TXT_BUSCAR.Name = "TXT_BUSCAR"
        Me.TXT_BUSCAR.Size = New System.Drawing.Size(674, 24)
        Me.TXT_BUSCAR.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(12, 200)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(196, 17)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Buscar presupuesto por cliente"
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
        Me.TextBox2.Size = New System.Drawing.Size(902, 63)
        Me.TextBox2.TabIndex = 18
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        '
        'TXT_SELECCIONADO
        '
        Me.TXT_SELECCIONADO.AcceptsTab = True
        Me.TXT_SELECCIONADO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_SELECCIONADO.Enabled = False
        Me.TXT_SELECCIONADO.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_SELECCIONADO.Location = New System.Drawing.Point(819, 132)
        Me.TXT_SELECCIONADO.MaxLength = 8
        Me.TXT_SELECCIONADO.Name = "TXT_SELECCIONADO"
        Me.TXT_SELECCIONADO.Size = New System.Drawing.Size(98, 24)
        Me.TXT_SELECCIONADO.TabIndex = 615
        Me.TXT_SELECCIONADO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(690, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(119, 17)
        Me.Label5.TabIndex = 616
        Me.Label5.Text = "Total seleccionado"
        '
        'TXT_IMPORTE
        '
        Me.TXT_IMPORTE.AcceptsTab = True
        Me.TXT_IMPORTE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_IMPORTE.Enabled = False
        Me.TXT_IMPORTE.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_IMPORTE.Location = New System.Drawing.Point(819, 165)
        Me.TXT_IMPORTE.MaxLength = 8
        Me.TXT_IMPORTE.Name = "TXT_IMPORTE"
        Me.TXT_IMPORTE.Size = New System.Drawing.Size(98, 24)
        Me.TXT_IMPORTE.TabIndex = 613
        Me.TXT_IMPORTE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(756, 169)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 17)
        Me.Label1.TabIndex = 614
        Me.Label1.Text = "Importe"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.CMB_AÑO)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CMB_MES)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(16, 125)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(402, 65)
        Me.GroupBox1.TabIndex = 612
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Periodo / fecha"
        '
        'CMB_AÑO
        '
        Me.CMB_AÑO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_AÑO.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.CMB_AÑO.FormattingEnabled = True
        Me.CMB_AÑO.Location = New System.Drawing.Point(306, 25)
        Me.CMB_AÑO.Name = "CMB_AÑO"
        Me.CMB_AÑO.Size = New System.Drawing.Size(83, 24)
        Me.CMB_AÑO.TabIndex = 599
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(11, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 17)
        Me.Label3.TabIndex = 600
        Me.Label3.Text = "Mes"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(269, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 17)
        Me.Label4.TabIndex = 601
        Me.Label4.Text = "Año"
        '
        'CMB_MES
        '
        Me.CMB_MES.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_MES.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.CMB_MES.FormattingEnabled = True
        Me.CMB_MES.Location = New System.Drawing.Point(53, 25)
        Me.CMB_MES.Name = "CMB_MES"
        Me.CMB_MES.Size = New System.Drawing.Size(206, 24)
        Me.CMB_MES.TabIndex = 598
        '
        'FRM_PRESUPUESTOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(929, 651)
        Me.ControlBox = False
        Me.Controls.Add(Me.TXT_SELECCIONADO)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TXT_IMPORTE)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TXT_BUSCAR)
        Me.Controls.Add(Me.GRID_PRESUPUESTOS)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FRM_PRESUPUESTOS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Presupuestos"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        CType(Me.GRID_PRESUPUESTOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_NUEVO As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents GRID_PRESUPUESTOS As System.Windows.Forms.DataGridView
    Friend WithEvents TXT_BUSCAR As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_SELECCIONADO As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TXT_IMPORTE As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CMB_AÑO As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CMB_MES As System.Windows.Forms.ComboBox
    Friend WithEvents CMD_VIDEO As System.Windows.Forms.ToolStripButton
End Class
