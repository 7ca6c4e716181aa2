<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_VENTACRUZADA_DETALLE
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton
        Me.CMD_ELIMINAR = New System.Windows.Forms.ToolStripButton
        Me.CMB_MARCA = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.CHK_ACTIVO = New System.Windows.Forms.CheckBox
        Me.TXT_MENSAJE = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TXT_IMPORTE = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.CMB_FAMILIA = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.CMB_REFERENCIA = New ComboBoxMono
        Me.Label7 = New System.Windows.Forms.Label
        Me.DTP_FECHA_DESDE = New System.Windows.Forms.DateTimePicker
        Me.Label8 = New System.Windows.Forms.Label
        Me.DTP_FECHA_HASTA = New System.Windows.Forms.DateTimePicker
        Me.Label9 = New System.Windows.Forms.Label
        Me.TXT_NOMBRE = New System.Windows.Forms.TextBox
        Me.GRID_TICKETS = New System.Windows.Forms.DataGridView
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.CMB_TIPO = New System.Windows.Forms.ComboBox
        Me.TST_BOTONERA.SuspendLayout()
        CType(Me.GRID_TICKETS, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.ToolStripLabel4, Me.CMD_GUARDAR, Me.CMD_ELIMINAR})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(853, 43)
        Me.TST_BOTONERA.TabIndex = 13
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
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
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
        Me.CMD_ELIMINAR.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_ELIMINAR.Image = My.Resources.Iconos._12_Eliminar
        Me.CMD_ELIMINAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_ELIMINAR.Name = "CMD_ELIMINAR"
        Me.CMD_ELIMINAR.Size = New System.Drawing.Size(107, 40)
        Me.CMD_ELIMINAR.Text = "Eliminar"
        '
        'CMB_MARCA
        '
        Me.CMB_MARCA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_MARCA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_MARCA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_MARCA.FormattingEnabled = True
        Me.CMB_MARCA.Location = New System.Drawing.Point(102, 232)
        Me.CMB_MARCA.Name = "CMB_MARCA"
        Me.CMB_MARCA.Size = New System.Drawing.Size(356, 27)
        Me.CMB_MARCA.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(38, 237)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 19)
        Me.Label5.TabIndex = 597
        Me.Label5.Text = "Marca:"
        '
        'CHK_ACTIVO
        '
        Me.CHK_ACTIVO.AutoSize = True
        Me.CHK_ACTIVO.BackColor = System.Drawing.Color.Transparent
        Me.CHK_ACTIVO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_ACTIVO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_ACTIVO.Location = New System.Drawing.Point(13, 60)
        Me.CHK_ACTIVO.Name = "CHK_ACTIVO"
        Me.CHK_ACTIVO.Size = New System.Drawing.Size(72, 23)
        Me.CHK_ACTIVO.TabIndex = 0
        Me.CHK_ACTIVO.TabStop = False
        Me.CHK_ACTIVO.Text = "Activo"
        Me.CHK_ACTIVO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHK_ACTIVO.UseVisualStyleBackColor = False
        '
        'TXT_MENSAJE
        '
        Me.TXT_MENSAJE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_MENSAJE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_MENSAJE.Location = New System.Drawing.Point(11, 333)
        Me.TXT_MENSAJE.MaxLength = 2000
        Me.TXT_MENSAJE.Multiline = True
        Me.TXT_MENSAJE.Name = "TXT_MENSAJE"
        Me.TXT_MENSAJE.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXT_MENSAJE.Size = New System.Drawing.Size(449, 120)
        Me.TXT_MENSAJE.TabIndex = 3
        Me.TXT_MENSAJE.Tag = "L"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(7, 311)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(213, 19)
        Me.Label2.TabIndex = 617
        Me.Label2.Text = "Escriba el mensaje a mostrar"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(280, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 19)
        Me.Label3.TabIndex = 619
        Me.Label3.Text = "Importe mínimo"
        '
        'TXT_IMPORTE
        '
        Me.TXT_IMPORTE.AcceptsTab = True
        Me.TXT_IMPORTE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_IMPORTE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_IMPORTE.Location = New System.Drawing.Point(411, 57)
        Me.TXT_IMPORTE.MaxLength = 5
        Me.TXT_IMPORTE.Name = "TXT_IMPORTE"
        Me.TXT_IMPORTE.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TXT_IMPORTE.Size = New System.Drawing.Size(49, 27)
        Me.TXT_IMPORTE.TabIndex = 1
        Me.TXT_IMPORTE.Tag = "E"
        Me.TXT_IMPORTE.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(35, 204)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 19)
        Me.Label4.TabIndex = 621
        Me.Label4.Text = "Grupo:"
        '
        'CMB_FAMILIA
        '
        Me.CMB_FAMILIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_FAMILIA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_FAMILIA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_FAMILIA.FormattingEnabled = True
        Me.CMB_FAMILIA.Location = New System.Drawing.Point(102, 199)
        Me.CMB_FAMILIA.Name = "CMB_FAMILIA"
        Me.CMB_FAMILIA.Size = New System.Drawing.Size(356, 27)
        Me.CMB_FAMILIA.TabIndex = 620
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(6, 270)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 19)
        Me.Label6.TabIndex = 623
        Me.Label6.Text = "Referencia:"
        '
        'CMB_REFERENCIA
        '
        Me.CMB_REFERENCIA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_REFERENCIA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_REFERENCIA.FormattingEnabled = True
        Me.CMB_REFERENCIA.Location = New System.Drawing.Point(102, 265)
        Me.CMB_REFERENCIA.Name = "CMB_REFERENCIA"
        Me.CMB_REFERENCIA.Size = New System.Drawing.Size(356, 27)
        Me.CMB_REFERENCIA.TabIndex = 622
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(13, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(124, 19)
        Me.Label7.TabIndex = 627
        Me.Label7.Text = "Fecha Comienzo"
        '
        'DTP_FECHA_DESDE
        '
        Me.DTP_FECHA_DESDE.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTP_FECHA_DESDE.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_FECHA_DESDE.Location = New System.Drawing.Point(143, 90)
        Me.DTP_FECHA_DESDE.Name = "DTP_FECHA_DESDE"
        Me.DTP_FECHA_DESDE.Size = New System.Drawing.Size(112, 27)
        Me.DTP_FECHA_DESDE.TabIndex = 626
        Me.DTP_FECHA_DESDE.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(267, 94)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 19)
        Me.Label8.TabIndex = 629
        Me.Label8.Text = "Fecha Fin"
        '
        'DTP_FECHA_HASTA
        '
        Me.DTP_FECHA_HASTA.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTP_FECHA_HASTA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_FECHA_HASTA.Location = New System.Drawing.Point(348, 90)
        Me.DTP_FECHA_HASTA.Name = "DTP_FECHA_HASTA"
        Me.DTP_FECHA_HASTA.Size = New System.Drawing.Size(112, 27)
        Me.DTP_FECHA_HASTA.TabIndex = 628
        Me.DTP_FECHA_HASTA.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(22, 141)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 19)
        Me.Label9.TabIndex = 631
        Me.Label9.Text = "Nombre:"
        '
        'TXT_NOMBRE
        '
        Me.TXT_NOMBRE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_NOMBRE.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_NOMBRE.Location = New System.Drawing.Point(100, 133)
        Me.TXT_NOMBRE.MaxLength = 50
        Me.TXT_NOMBRE.Name = "TXT_NOMBRE"
        Me.TXT_NOMBRE.Size = New System.Drawing.Size(360, 27)
        Me.TXT_NOMBRE.TabIndex = 630
        '
        'GRID_TICKETS
        '
        Me.GRID_TICKETS.AllowUserToAddRows = False
        Me.GRID_TICKETS.AllowUserToDeleteRows = False
        Me.GRID_TICKETS.AllowUserToResizeColumns = False
        Me.GRID_TICKETS.AllowUserToResizeRows = False
        Me.GRID_TICKETS.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_TICKETS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GRID_TICKETS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_TICKETS.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_TICKETS.DefaultCellStyle = DataGridViewCellStyle2
        Me.GRID_TICKETS.Location = New System.Drawing.Point(472, 80)
        Me.GRID_TICKETS.Name = "GRID_TICKETS"
        Me.GRID_TICKETS.ReadOnly = True
        Me.GRID_TICKETS.RowHeadersVisible = False
        Me.GRID_TICKETS.Size = New System.Drawing.Size(370, 375)
        Me.GRID_TICKETS.TabIndex = 632
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(473, 57)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(134, 19)
        Me.Label10.TabIndex = 633
        Me.Label10.Text = "Tickets Asociados"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(45, 170)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 19)
        Me.Label1.TabIndex = 625
        Me.Label1.Text = "Tipo:"
        '
        'CMB_TIPO
        '
        Me.CMB_TIPO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_TIPO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_TIPO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_TIPO.FormattingEnabled = True
        Me.CMB_TIPO.Items.AddRange(New Object() {"TODOS", "GRUPO/FAMILIA", "MARCA", "REFERENCIA"})
        Me.CMB_TIPO.Location = New System.Drawing.Point(102, 166)
        Me.CMB_TIPO.Name = "CMB_TIPO"
        Me.CMB_TIPO.Size = New System.Drawing.Size(356, 27)
        Me.CMB_TIPO.TabIndex = 624
        '
        'FRM_VENTACRUZADA_DETALLE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(853, 467)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.GRID_TICKETS)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TXT_NOMBRE)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.DTP_FECHA_HASTA)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.DTP_FECHA_DESDE)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CMB_TIPO)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CMB_REFERENCIA)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CMB_FAMILIA)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TXT_IMPORTE)
        Me.Controls.Add(Me.TXT_MENSAJE)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CHK_ACTIVO)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CMB_MARCA)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_VENTACRUZADA_DETALLE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Venta Cruzada"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        CType(Me.GRID_TICKETS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CMB_MARCA As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CHK_ACTIVO As System.Windows.Forms.CheckBox
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents TXT_MENSAJE As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TXT_IMPORTE As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CMB_FAMILIA As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CMB_REFERENCIA As ComboBoxMono
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DTP_FECHA_DESDE As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DTP_FECHA_HASTA As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TXT_NOMBRE As System.Windows.Forms.TextBox
    Friend WithEvents GRID_TICKETS As System.Windows.Forms.DataGridView
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CMB_TIPO As System.Windows.Forms.ComboBox
    Friend WithEvents CMD_ELIMINAR As System.Windows.Forms.ToolStripButton
End Class
