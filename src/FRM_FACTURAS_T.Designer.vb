<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_FACTURAS_T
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_FACTURAS_T))
        Me.GRID_FACTURAS = New System.Windows.Forms.DataGridView()
        Me.TXT_BUSCAR = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_NUEVO = New System.Windows.Forms.ToolStripButton()
        Me.CMD_FACTURAS = New System.Windows.Forms.ToolStripButton()
        Me.CMD_REENUMERAR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_ELIMINAR = New System.Windows.Forms.ToolStripButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CMB_AÑO = New System.Windows.Forms.ComboBox()
        Me.CMB_MES = New System.Windows.Forms.ComboBox()
        Me.TXT_IMPORTE = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TXT_SELECCIONADO = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        CType(Me.GRID_FACTURAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TST_BOTONERA.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GRID_FACTURAS
        '
        Me.GRID_FACTURAS.AllowUserToAddRows = False
        Me.GRID_FACTURAS.AllowUserToDeleteRows = False
        Me.GRID_FACTURAS.AllowUserToResizeColumns = False
        Me.GRID_FACTURAS.AllowUserToResizeRows = False
        Me.GRID_FACTURAS.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_FACTURAS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GRID_FACTURAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_FACTURAS.DefaultCellStyle = DataGridViewCellStyle2
        Me.GRID_FACTURAS.Location = New System.Drawing.Point(12, 209)
        Me.GRID_FACTURAS.Name = "GRID_FACTURAS"
        Me.GRID_FACTURAS.ReadOnly = True
        Me.GRID_FACTURAS.RowHeadersVisible = False
        Me.GRID_FACTURAS.Size = New System.Drawing.Size(905, 430)
        Me.GRID_FACTURAS.TabIndex = 14
        '
        'TXT_BUSCAR
        '
        Me.TXT_BUSCAR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_BUSCAR.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_BUSCAR.Location = New System.Drawing.Point(171, 179)
        Me.TXT_BUSCAR.Name = "TXT_BUSCAR"
        Me.TXT_BUSCAR.Size = New System.Drawing.Size(746, 24)
        Me.TXT_BUSCAR.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(12, 181)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(153, 17)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Buscar ticket por cliente"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(12, 53)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(905, 62)
        Me.TextBox2.TabIndex = 18
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_NUEVO, Me.CMD_FACTURAS, Me.CMD_REENUMERAR, Me.CMD_ELIMINAR, Me.ToolStripLabel4})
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
        'CMD_NUEVO
        '
        Me.CMD_NUEVO.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_NUEVO.Image = My.Resources.Iconos._20_Nuevo
        Me.CMD_NUEVO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_NUEVO.Name = "CMD_NUEVO"
        Me.CMD_NUEVO.Size = New System.Drawing.Size(167, 40)
        Me.CMD_NUEVO.Text = "Crear nuevo ticket"
        '
        'CMD_FACTURAS
        '
        Me.CMD_FACTURAS.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_FACTURAS.Image = My.Resources.Iconos._40_Facturar2
        Me.CMD_FACTURAS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_FACTURAS.Name = "CMD_FACTURAS"
        Me.CMD_FACTURAS.Size = New System.Drawing.Size(151, 40)
        Me.CMD_FACTURAS.Text = "Pasar a Factura"
        '
        'CMD_REENUMERAR
        '
        Me.CMD_REENUMERAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_REENUMERAR.Image = My.Resources.Iconos.icono_actualizar
        Me.CMD_REENUMERAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_REENUMERAR.Name = "CMD_REENUMERAR"
        Me.CMD_REENUMERAR.Size = New System.Drawing.Size(179, 40)
        Me.CMD_REENUMERAR.Text = "Reenumerar Tickets"
        Me.CMD_REENUMERAR.ToolTipText = "Reenumerar Tickets"
        '
        'CMD_ELIMINAR
        '
        Me.CMD_ELIMINAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_ELIMINAR.Image = My.Resources.Iconos._12_Eliminar
        Me.CMD_ELIMINAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_ELIMINAR.Name = "CMD_ELIMINAR"
        Me.CMD_ELIMINAR.Size = New System.Drawing.Size(96, 40)
        Me.CMD_ELIMINAR.Text = "Eliminar"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(236, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 17)
        Me.Label4.TabIndex = 601
        Me.Label4.Text = "Año"
        '
        'CMB_AÑO
        '
        Me.CMB_AÑO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_AÑO.FormattingEnabled = True
        Me.CMB_AÑO.Location = New System.Drawing.Point(278, 24)
        Me.CMB_AÑO.Name = "CMB_AÑO"
        Me.CMB_AÑO.Size = New System.Drawing.Size(101, 24)
        Me.CMB_AÑO.TabIndex = 599
        '
        'CMB_MES
        '
        Me.CMB_MES.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_MES.FormattingEnabled = True
        Me.CMB_MES.Location = New System.Drawing.Point(46, 24)
        Me.CMB_MES.Name = "CMB_MES"
        Me.CMB_MES.Size = New System.Drawing.Size(181, 24)
        Me.CMB_MES.TabIndex = 598
        '
        'TXT_IMPORTE
        '
        Me.TXT_IMPORTE.AcceptsTab = True
        Me.TXT_IMPORTE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_IMPORTE.Enabled = False
        Me.TXT_IMPORTE.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_IMPORTE.Location = New System.Drawing.Point(821, 139)
        Me.TXT_IMPORTE.MaxLength = 8
        Me.TXT_IMPORTE.Name = "TXT_IMPORTE"
        Me.TXT_IMPORTE.Size = New System.Drawing.Size(96, 24)
        Me.TXT_IMPORTE.TabIndex = 596
        Me.TXT_IMPORTE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(755, 141)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 17)
        Me.Label1.TabIndex = 597
        Me.Label1.Text = "Importe"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CMB_AÑO)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CMB_MES)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(15, 114)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(388, 59)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Periodo / fecha"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(7, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 17)
        Me.Label3.TabIndex = 600
        Me.Label3.Text = "Mes"
        '
        'TXT_SELECCIONADO
        '
        Me.TXT_SELECCIONADO.AcceptsTab = True
        Me.TXT_SELECCIONADO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_SELECCIONADO.Enabled = False
        Me.TXT_SELECCIONADO.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_SELECCIONADO.Location = New System.Drawing.Point(821, 106)
        Me.TXT_SELECCIONADO.MaxLength = 8
        Me.TXT_SELECCIONADO.Name = "TXT_SELECCIONADO"
        Me.TXT_SELECCIONADO.Size = New System.Drawing.Size(96, 24)
        Me.TXT_SELECCIONADO.TabIndex = 598
        Me.TXT_SELECCIONADO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(693, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(119, 17)
        Me.Label5.TabIndex = 599
        Me.Label5.Text = "Total seleccionado"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(192, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'FRM_FACTURAS_T
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(929, 651)
        Me.ControlBox = False
        Me.Controls.Add(Me.TXT_SELECCIONADO)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TXT_IMPORTE)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TXT_BUSCAR)
        Me.Controls.Add(Me.GRID_FACTURAS)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FRM_FACTURAS_T"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Historial de caja"
        CType(Me.GRID_FACTURAS, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents GRID_FACTURAS As System.Windows.Forms.DataGridView
    Friend WithEvents TXT_BUSCAR As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CMD_FACTURAS As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_REENUMERAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_ELIMINAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CMB_AÑO As System.Windows.Forms.ComboBox
    Friend WithEvents CMB_MES As System.Windows.Forms.ComboBox
    Friend WithEvents TXT_IMPORTE As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TXT_SELECCIONADO As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
End Class
