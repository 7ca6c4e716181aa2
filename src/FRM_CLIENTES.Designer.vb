<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_CLIENTES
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_CLIENTES))
        Me.GRID_CLIENTES = New System.Windows.Forms.DataGridView()
        Me.TXT_BUSCAR = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_NUEVO = New System.Windows.Forms.ToolStripButton()
        Me.CMD_PUNTOS = New System.Windows.Forms.ToolStripSplitButton()
        Me.ExportarEmailsCSVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarClientesACSVGoogleContactsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadoDeClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoPorCPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoVentasEntre2FechasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProgramaDePuntosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VentaCruzadaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.CMD_CUMPLEAÑOS = New System.Windows.Forms.ToolStripButton()
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.CMD_VIDEO = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        CType(Me.GRID_CLIENTES, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TST_BOTONERA.SuspendLayout()
        Me.SuspendLayout()
        '
        'GRID_CLIENTES
        '
        Me.GRID_CLIENTES.AllowUserToAddRows = False
        Me.GRID_CLIENTES.AllowUserToDeleteRows = False
        Me.GRID_CLIENTES.AllowUserToResizeColumns = False
        Me.GRID_CLIENTES.AllowUserToResizeRows = False
        Me.GRID_CLIENTES.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_CLIENTES.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GRID_CLIENTES.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_CLIENTES.DefaultCellStyle = DataGridViewCellStyle2
        Me.GRID_CLIENTES.Location = New System.Drawing.Point(12, 149)
        Me.GRID_CLIENTES.Name = "GRID_CLIENTES"
        Me.GRID_CLIENTES.ReadOnly = True
        Me.GRID_CLIENTES.RowHeadersVisible = False
        Me.GRID_CLIENTES.Size = New System.Drawing.Size(905, 490)
        Me.GRID_CLIENTES.TabIndex = 14
        '
        'TXT_BUSCAR
        '
        Me.TXT_BUSCAR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_BUSCAR.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_BUSCAR.Location = New System.Drawing.Point(125, 120)
        Me.TXT_BUSCAR.Name = "TXT_BUSCAR"
        Me.TXT_BUSCAR.Size = New System.Drawing.Size(792, 24)
        Me.TXT_BUSCAR.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(12, 123)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 18)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Buscar cliente:"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(15, 56)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(902, 58)
        Me.TextBox2.TabIndex = 18
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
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
        'CMD_NUEVO
        '
        Me.CMD_NUEVO.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_NUEVO.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CMD_NUEVO.Image = My.Resources.Iconos._20_Nuevo
        Me.CMD_NUEVO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_NUEVO.Name = "CMD_NUEVO"
        Me.CMD_NUEVO.Size = New System.Drawing.Size(128, 40)
        Me.CMD_NUEVO.Text = "Crear cliente"
        '
        'CMD_PUNTOS
        '
        Me.CMD_PUNTOS.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_PUNTOS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportarEmailsCSVToolStripMenuItem, Me.ExportarClientesACSVGoogleContactsToolStripMenuItem1, Me.ToolStripMenuItem1, Me.ListadoDeClientesToolStripMenuItem, Me.ListadoPorCPToolStripMenuItem, Me.ListadoVentasEntre2FechasToolStripMenuItem, Me.ToolStripMenuItem2, Me.ProgramaDePuntosToolStripMenuItem, Me.VentaCruzadaToolStripMenuItem})
        Me.CMD_PUNTOS.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CMD_PUNTOS.Image = My.Resources.Iconos.historial
        Me.CMD_PUNTOS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_PUNTOS.Name = "CMD_PUNTOS"
        Me.CMD_PUNTOS.Size = New System.Drawing.Size(123, 40)
        Me.CMD_PUNTOS.Text = "Marketing"
        '
        'ExportarEmailsCSVToolStripMenuItem
        '
        Me.ExportarEmailsCSVToolStripMenuItem.Name = "ExportarEmailsCSVToolStripMenuItem"
        Me.ExportarEmailsCSVToolStripMenuItem.Size = New System.Drawing.Size(352, 22)
        Me.ExportarEmailsCSVToolStripMenuItem.Text = "Exportar Emails (CSV)"
        '
        'ExportarClientesACSVGoogleContactsToolStripMenuItem1
        '
        Me.ExportarClientesACSVGoogleContactsToolStripMenuItem1.Name = "ExportarClientesACSVGoogleContactsToolStripMenuItem1"
        Me.ExportarClientesACSVGoogleContactsToolStripMenuItem1.Size = New System.Drawing.Size(352, 22)
        Me.ExportarClientesACSVGoogleContactsToolStripMenuItem1.Text = "Exportar Clientes a CSV (Google Contacts)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(349, 6)
        '
        'ListadoDeClientesToolStripMenuItem
        '
        Me.ListadoDeClientesToolStripMenuItem.Name = "ListadoDeClientesToolStripMenuItem"
        Me.ListadoDeClientesToolStripMenuItem.Size = New System.Drawing.Size(352, 22)
        Me.ListadoDeClientesToolStripMenuItem.Text = "Listado de Clientes"
        '
        'ListadoPorCPToolStripMenuItem
        '
        Me.ListadoPorCPToolStripMenuItem.Name = "ListadoPorCPToolStripMenuItem"
        Me.ListadoPorCPToolStripMenuItem.Size = New System.Drawing.Size(352, 22)
        Me.ListadoPorCPToolStripMenuItem.Text = "Listado por CP"
        '
        'ListadoVentasEntre2FechasToolStripMenuItem
        '
        Me.ListadoVentasEntre2FechasToolStripMenuItem.Name = "ListadoVentasEntre2FechasToolStripMenuItem"
        Me.ListadoVentasEntre2FechasToolStripMenuItem.Size = New System.Drawing.Size(352, 22)
        Me.ListadoVentasEntre2FechasToolStripMenuItem.Text = "Listado Ventas entre 2 fechas"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(349, 6)
        '
        'ProgramaDePuntosToolStripMenuItem
        '
        Me.ProgramaDePuntosToolStripMenuItem.Name = "ProgramaDePuntosToolStripMenuItem"
        Me.ProgramaDePuntosToolStripMenuItem.Size = New System.Drawing.Size(352, 22)
        Me.ProgramaDePuntosToolStripMenuItem.Text = "Programa de Puntos"
        '
        'VentaCruzadaToolStripMenuItem
        '
        Me.VentaCruzadaToolStripMenuItem.Name = "VentaCruzadaToolStripMenuItem"
        Me.VentaCruzadaToolStripMenuItem.Size = New System.Drawing.Size(352, 22)
        Me.VentaCruzadaToolStripMenuItem.Text = "Venta cruzada"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton1.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.ToolStripButton1.Image = My.Resources.Iconos.botiquin
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(114, 40)
        Me.ToolStripButton1.Text = "Recuperar"
        '
        'CMD_CUMPLEAÑOS
        '
        Me.CMD_CUMPLEAÑOS.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_CUMPLEAÑOS.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CMD_CUMPLEAÑOS.Image = My.Resources.Iconos.calendar_48x48
        Me.CMD_CUMPLEAÑOS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_CUMPLEAÑOS.Name = "CMD_CUMPLEAÑOS"
        Me.CMD_CUMPLEAÑOS.Size = New System.Drawing.Size(127, 40)
        Me.CMD_CUMPLEAÑOS.Text = "Cumpleaños"
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_VIDEO, Me.CMD_NUEVO, Me.CMD_PUNTOS, Me.ToolStripButton1, Me.CMD_CUMPLEAÑOS, Me.ToolStripLabel4})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(929, 43)
        Me.TST_BOTONERA.TabIndex = 13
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
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(192, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'FRM_CLIENTES
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(929, 651)
        Me.ControlBox = False
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TXT_BUSCAR)
        Me.Controls.Add(Me.GRID_CLIENTES)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "FRM_CLIENTES"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        CType(Me.GRID_CLIENTES, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GRID_CLIENTES As System.Windows.Forms.DataGridView
    Friend WithEvents TXT_BUSCAR As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_NUEVO As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_PUNTOS As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ExportarEmailsCSVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportarClientesACSVGoogleContactsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListadoDeClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadoPorCPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadoVentasEntre2FechasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProgramaDePuntosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VentaCruzadaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_CUMPLEAÑOS As System.Windows.Forms.ToolStripButton
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CMD_VIDEO As System.Windows.Forms.ToolStripButton
End Class
