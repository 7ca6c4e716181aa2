<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_DIETARIO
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GRID_DIETARIO = New System.Windows.Forms.DataGridView
        Me.Acciones = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.MC_CALENDARIO = New System.Windows.Forms.MonthCalendar
        Me.TXT_FECHA = New System.Windows.Forms.TextBox
        Me.GRID_UBICACIONES = New System.Windows.Forms.DataGridView
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.COLOR = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NOMBRE = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TXT_FESTIVO = New System.Windows.Forms.TextBox
        Me.CMD_AGREGAR_UBICACION = New System.Windows.Forms.Button
        Me.CMD_SIGUIENTE = New System.Windows.Forms.Button
        Me.CMD_NUEVA_CITA = New System.Windows.Forms.Button
        Me.CMD_ANTERIOR = New System.Windows.Forms.Button
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.CMD_VIDEO = New System.Windows.Forms.ToolStripButton
        Me.CMD_AVISOS = New System.Windows.Forms.ToolStripButton
        Me.CMD_EXPORTAR = New System.Windows.Forms.ToolStripSplitButton
        Me.ExportarDietarioAGoogleCalendarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConsultarDietarioOnlineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.QuienVieneHoyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EmpleadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MulticitaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        CType(Me.GRID_DIETARIO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Acciones.SuspendLayout()
        CType(Me.GRID_UBICACIONES, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TST_BOTONERA.SuspendLayout()
        Me.SuspendLayout()
        '
        'GRID_DIETARIO
        '
        Me.GRID_DIETARIO.AllowUserToAddRows = False
        Me.GRID_DIETARIO.AllowUserToDeleteRows = False
        Me.GRID_DIETARIO.AllowUserToResizeColumns = False
        Me.GRID_DIETARIO.AllowUserToResizeRows = False
        Me.GRID_DIETARIO.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 10.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_DIETARIO.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.GRID_DIETARIO.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_DIETARIO.ContextMenuStrip = Me.Acciones
        Me.GRID_DIETARIO.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 10.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_DIETARIO.DefaultCellStyle = DataGridViewCellStyle8
        Me.GRID_DIETARIO.Location = New System.Drawing.Point(222, 112)
        Me.GRID_DIETARIO.Name = "GRID_DIETARIO"
        Me.GRID_DIETARIO.ReadOnly = True
        Me.GRID_DIETARIO.RowHeadersVisible = False
        Me.GRID_DIETARIO.Size = New System.Drawing.Size(695, 527)
        Me.GRID_DIETARIO.TabIndex = 1
        '
        'Acciones
        '
        Me.Acciones.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripSeparator6})
        Me.Acciones.Name = "Acciones"
        Me.Acciones.Size = New System.Drawing.Size(178, 54)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem1.Text = "Seleccionar Horario"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem2.Text = "Anular Horario"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(174, 6)
        '
        'MC_CALENDARIO
        '
        Me.MC_CALENDARIO.BackColor = System.Drawing.Color.Ivory
        Me.MC_CALENDARIO.CalendarDimensions = New System.Drawing.Size(1, 2)
        Me.MC_CALENDARIO.FirstDayOfWeek = System.Windows.Forms.Day.Monday
        Me.MC_CALENDARIO.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.MC_CALENDARIO.Location = New System.Drawing.Point(18, 60)
        Me.MC_CALENDARIO.Margin = New System.Windows.Forms.Padding(0)
        Me.MC_CALENDARIO.MaxSelectionCount = 1
        Me.MC_CALENDARIO.Name = "MC_CALENDARIO"
        Me.MC_CALENDARIO.TabIndex = 14
        Me.MC_CALENDARIO.TabStop = False
        Me.MC_CALENDARIO.TrailingForeColor = System.Drawing.SystemColors.ControlDark
        '
        'TXT_FECHA
        '
        Me.TXT_FECHA.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TXT_FECHA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXT_FECHA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_FECHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TXT_FECHA.Location = New System.Drawing.Point(222, 81)
        Me.TXT_FECHA.Multiline = True
        Me.TXT_FECHA.Name = "TXT_FECHA"
        Me.TXT_FECHA.Size = New System.Drawing.Size(313, 22)
        Me.TXT_FECHA.TabIndex = 15
        Me.TXT_FECHA.TabStop = False
        Me.TXT_FECHA.Text = "FECHA"
        '
        'GRID_UBICACIONES
        '
        Me.GRID_UBICACIONES.AllowUserToAddRows = False
        Me.GRID_UBICACIONES.AllowUserToDeleteRows = False
        Me.GRID_UBICACIONES.AllowUserToResizeColumns = False
        Me.GRID_UBICACIONES.AllowUserToResizeRows = False
        Me.GRID_UBICACIONES.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 9.0!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_UBICACIONES.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.GRID_UBICACIONES.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_UBICACIONES.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.COLOR, Me.NOMBRE})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 9.0!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_UBICACIONES.DefaultCellStyle = DataGridViewCellStyle14
        Me.GRID_UBICACIONES.GridColor = System.Drawing.Color.Ivory
        Me.GRID_UBICACIONES.Location = New System.Drawing.Point(15, 386)
        Me.GRID_UBICACIONES.Name = "GRID_UBICACIONES"
        Me.GRID_UBICACIONES.ReadOnly = True
        Me.GRID_UBICACIONES.RowHeadersVisible = False
        Me.GRID_UBICACIONES.Size = New System.Drawing.Size(195, 212)
        Me.GRID_UBICACIONES.TabIndex = 18
        Me.GRID_UBICACIONES.TabStop = False
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'COLOR
        '
        Me.COLOR.HeaderText = ""
        Me.COLOR.Name = "COLOR"
        Me.COLOR.ReadOnly = True
        Me.COLOR.Width = 30
        '
        'NOMBRE
        '
        Me.NOMBRE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NOMBRE.HeaderText = "NOMBRE"
        Me.NOMBRE.Name = "NOMBRE"
        Me.NOMBRE.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Tan
        Me.Label2.Location = New System.Drawing.Point(11, 364)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 19)
        Me.Label2.TabIndex = 627
        Me.Label2.Text = "Grupos"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 6000
        Me.ToolTip1.BackColor = System.Drawing.Color.Yellow
        Me.ToolTip1.InitialDelay = 1
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'TXT_FESTIVO
        '
        Me.TXT_FESTIVO.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TXT_FESTIVO.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXT_FESTIVO.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TXT_FESTIVO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TXT_FESTIVO.Location = New System.Drawing.Point(222, 53)
        Me.TXT_FESTIVO.Multiline = True
        Me.TXT_FESTIVO.Name = "TXT_FESTIVO"
        Me.TXT_FESTIVO.Size = New System.Drawing.Size(695, 18)
        Me.TXT_FESTIVO.TabIndex = 630
        Me.TXT_FESTIVO.TabStop = False
        Me.TXT_FESTIVO.Text = "FECHA"
        Me.TXT_FESTIVO.Visible = False
        '
        'CMD_AGREGAR_UBICACION
        '
        Me.CMD_AGREGAR_UBICACION.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CMD_AGREGAR_UBICACION.BackgroundImage = Global.ZALVORIO.My.Resources.Iconos.button2
        Me.CMD_AGREGAR_UBICACION.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_AGREGAR_UBICACION.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_AGREGAR_UBICACION.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_AGREGAR_UBICACION.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.CMD_AGREGAR_UBICACION.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_AGREGAR_UBICACION.Location = New System.Drawing.Point(15, 604)
        Me.CMD_AGREGAR_UBICACION.Name = "CMD_AGREGAR_UBICACION"
        Me.CMD_AGREGAR_UBICACION.Size = New System.Drawing.Size(195, 35)
        Me.CMD_AGREGAR_UBICACION.TabIndex = 628
        Me.CMD_AGREGAR_UBICACION.TabStop = False
        Me.CMD_AGREGAR_UBICACION.Text = "Agregar grupo"
        Me.CMD_AGREGAR_UBICACION.UseVisualStyleBackColor = False
        '
        'CMD_SIGUIENTE
        '
        Me.CMD_SIGUIENTE.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CMD_SIGUIENTE.BackgroundImage = Global.ZALVORIO.My.Resources.Iconos.button2
        Me.CMD_SIGUIENTE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_SIGUIENTE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_SIGUIENTE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_SIGUIENTE.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.CMD_SIGUIENTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_SIGUIENTE.Location = New System.Drawing.Point(790, 73)
        Me.CMD_SIGUIENTE.Name = "CMD_SIGUIENTE"
        Me.CMD_SIGUIENTE.Size = New System.Drawing.Size(127, 33)
        Me.CMD_SIGUIENTE.TabIndex = 16
        Me.CMD_SIGUIENTE.TabStop = False
        Me.CMD_SIGUIENTE.Text = "Dia Siguiente"
        Me.CMD_SIGUIENTE.UseVisualStyleBackColor = True
        '
        'CMD_NUEVA_CITA
        '
        Me.CMD_NUEVA_CITA.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CMD_NUEVA_CITA.BackgroundImage = Global.ZALVORIO.My.Resources.Iconos.button2
        Me.CMD_NUEVA_CITA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_NUEVA_CITA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_NUEVA_CITA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_NUEVA_CITA.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.CMD_NUEVA_CITA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_NUEVA_CITA.Location = New System.Drawing.Point(541, 73)
        Me.CMD_NUEVA_CITA.Name = "CMD_NUEVA_CITA"
        Me.CMD_NUEVA_CITA.Size = New System.Drawing.Size(122, 33)
        Me.CMD_NUEVA_CITA.TabIndex = 629
        Me.CMD_NUEVA_CITA.TabStop = False
        Me.CMD_NUEVA_CITA.Text = "Agregar Cita"
        Me.CMD_NUEVA_CITA.UseVisualStyleBackColor = False
        '
        'CMD_ANTERIOR
        '
        Me.CMD_ANTERIOR.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CMD_ANTERIOR.BackgroundImage = Global.ZALVORIO.My.Resources.Iconos.button2
        Me.CMD_ANTERIOR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_ANTERIOR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_ANTERIOR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_ANTERIOR.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.CMD_ANTERIOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_ANTERIOR.Location = New System.Drawing.Point(669, 73)
        Me.CMD_ANTERIOR.Name = "CMD_ANTERIOR"
        Me.CMD_ANTERIOR.Size = New System.Drawing.Size(115, 33)
        Me.CMD_ANTERIOR.TabIndex = 17
        Me.CMD_ANTERIOR.TabStop = False
        Me.CMD_ANTERIOR.Text = "Dia Anterior"
        Me.CMD_ANTERIOR.UseVisualStyleBackColor = False
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = Global.ZALVORIO.My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_VIDEO, Me.CMD_AVISOS, Me.CMD_EXPORTAR, Me.ToolStripLabel4})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(929, 43)
        Me.TST_BOTONERA.TabIndex = 12
        '
        'CMD_SALIR
        '
        Me.CMD_SALIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_SALIR.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CMD_SALIR.Image = Global.ZALVORIO.My.Resources.Iconos._37_Salir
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
        Me.CMD_VIDEO.Image = Global.ZALVORIO.My.Resources.Iconos.camara
        Me.CMD_VIDEO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_VIDEO.Name = "CMD_VIDEO"
        Me.CMD_VIDEO.Size = New System.Drawing.Size(161, 40)
        Me.CMD_VIDEO.Text = "Ayuda en Video"
        '
        'CMD_AVISOS
        '
        Me.CMD_AVISOS.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_AVISOS.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CMD_AVISOS.Image = Global.ZALVORIO.My.Resources.Iconos._24_SMS
        Me.CMD_AVISOS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_AVISOS.Name = "CMD_AVISOS"
        Me.CMD_AVISOS.Size = New System.Drawing.Size(89, 40)
        Me.CMD_AVISOS.Text = "Avisos"
        '
        'CMD_EXPORTAR
        '
        Me.CMD_EXPORTAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_EXPORTAR.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportarDietarioAGoogleCalendarToolStripMenuItem, Me.ConsultarDietarioOnlineToolStripMenuItem, Me.ToolStripMenuItem3, Me.QuienVieneHoyToolStripMenuItem, Me.EmpleadosToolStripMenuItem, Me.MulticitaToolStripMenuItem})
        Me.CMD_EXPORTAR.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CMD_EXPORTAR.Image = Global.ZALVORIO.My.Resources.Iconos.historial
        Me.CMD_EXPORTAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_EXPORTAR.Name = "CMD_EXPORTAR"
        Me.CMD_EXPORTAR.Size = New System.Drawing.Size(147, 40)
        Me.CMD_EXPORTAR.Text = "Herramientas"
        '
        'ExportarDietarioAGoogleCalendarToolStripMenuItem
        '
        Me.ExportarDietarioAGoogleCalendarToolStripMenuItem.Name = "ExportarDietarioAGoogleCalendarToolStripMenuItem"
        Me.ExportarDietarioAGoogleCalendarToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.ExportarDietarioAGoogleCalendarToolStripMenuItem.Text = "Exportar a Google Calendar"
        '
        'ConsultarDietarioOnlineToolStripMenuItem
        '
        Me.ConsultarDietarioOnlineToolStripMenuItem.Name = "ConsultarDietarioOnlineToolStripMenuItem"
        Me.ConsultarDietarioOnlineToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.ConsultarDietarioOnlineToolStripMenuItem.Text = "Consultar Dietario Online"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(251, 6)
        '
        'QuienVieneHoyToolStripMenuItem
        '
        Me.QuienVieneHoyToolStripMenuItem.Name = "QuienVieneHoyToolStripMenuItem"
        Me.QuienVieneHoyToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.QuienVieneHoyToolStripMenuItem.Text = "¿Quien viene Hoy?"
        '
        'EmpleadosToolStripMenuItem
        '
        Me.EmpleadosToolStripMenuItem.Name = "EmpleadosToolStripMenuItem"
        Me.EmpleadosToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.EmpleadosToolStripMenuItem.Text = "Empleados"
        '
        'MulticitaToolStripMenuItem
        '
        Me.MulticitaToolStripMenuItem.Name = "MulticitaToolStripMenuItem"
        Me.MulticitaToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.MulticitaToolStripMenuItem.Text = "Multicita"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'FRM_DIETARIO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(929, 651)
        Me.ControlBox = False
        Me.Controls.Add(Me.TXT_FESTIVO)
        Me.Controls.Add(Me.CMD_AGREGAR_UBICACION)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GRID_UBICACIONES)
        Me.Controls.Add(Me.CMD_SIGUIENTE)
        Me.Controls.Add(Me.CMD_NUEVA_CITA)
        Me.Controls.Add(Me.CMD_ANTERIOR)
        Me.Controls.Add(Me.TXT_FECHA)
        Me.Controls.Add(Me.MC_CALENDARIO)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.Controls.Add(Me.GRID_DIETARIO)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_DIETARIO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dietario"
        CType(Me.GRID_DIETARIO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Acciones.ResumeLayout(False)
        CType(Me.GRID_UBICACIONES, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GRID_DIETARIO As System.Windows.Forms.DataGridView
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents MC_CALENDARIO As System.Windows.Forms.MonthCalendar
    Friend WithEvents TXT_FECHA As System.Windows.Forms.TextBox
    Friend WithEvents CMD_SIGUIENTE As System.Windows.Forms.Button
    Friend WithEvents CMD_ANTERIOR As System.Windows.Forms.Button
    Friend WithEvents CMD_AVISOS As System.Windows.Forms.ToolStripButton
    Friend WithEvents GRID_UBICACIONES As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CMD_AGREGAR_UBICACION As System.Windows.Forms.Button
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COLOR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NOMBRE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Acciones As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CMD_NUEVA_CITA As System.Windows.Forms.Button
    Friend WithEvents TXT_FESTIVO As System.Windows.Forms.TextBox
    Friend WithEvents CMD_EXPORTAR As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ExportarDietarioAGoogleCalendarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsultarDietarioOnlineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMD_VIDEO As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QuienVieneHoyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmpleadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MulticitaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
End Class
