<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_DIETARIO_MULTICITA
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
        Me.DTP_FECHA = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TXT_DESCRIPCION = New System.Windows.Forms.TextBox
        Me.CMB_TIEMPO = New System.Windows.Forms.ComboBox
        Me.CMB_EMPLEADO = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.CMB_HORA = New System.Windows.Forms.ComboBox
        Me.CHK_AVISO = New System.Windows.Forms.CheckBox
        Me.CMB_CLIENTE = New ComboBoxMono
        Me.Label6 = New System.Windows.Forms.Label
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.CMB_UBICACION = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.CMD_CLIENTE = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CHK_DOMINGO = New System.Windows.Forms.CheckBox
        Me.CHK_SABADO = New System.Windows.Forms.CheckBox
        Me.CHK_VIERNES = New System.Windows.Forms.CheckBox
        Me.CHK_JUEVES = New System.Windows.Forms.CheckBox
        Me.CHK_MIERCOLES = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CHK_MARTES = New System.Windows.Forms.CheckBox
        Me.CHK_LUNES = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TXT_REPETICIONES = New System.Windows.Forms.TextBox
        Me.TST_BOTONERA.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DTP_FECHA
        '
        Me.DTP_FECHA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.DTP_FECHA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_FECHA.Location = New System.Drawing.Point(76, 59)
        Me.DTP_FECHA.Name = "DTP_FECHA"
        Me.DTP_FECHA.Size = New System.Drawing.Size(136, 27)
        Me.DTP_FECHA.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(14, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 19)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Fecha:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(456, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 19)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Tiempo:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(22, 129)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 19)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Emp:"
        '
        'TXT_DESCRIPCION
        '
        Me.TXT_DESCRIPCION.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DESCRIPCION.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_DESCRIPCION.Location = New System.Drawing.Point(12, 236)
        Me.TXT_DESCRIPCION.Multiline = True
        Me.TXT_DESCRIPCION.Name = "TXT_DESCRIPCION"
        Me.TXT_DESCRIPCION.Size = New System.Drawing.Size(380, 156)
        Me.TXT_DESCRIPCION.TabIndex = 8
        '
        'CMB_TIEMPO
        '
        Me.CMB_TIEMPO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_TIEMPO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_TIEMPO.FormattingEnabled = True
        Me.CMB_TIEMPO.Items.AddRange(New Object() {"15", "30", "45", "60", "75", "90", "120", "150", "180"})
        Me.CMB_TIEMPO.Location = New System.Drawing.Point(523, 95)
        Me.CMB_TIEMPO.Name = "CMB_TIEMPO"
        Me.CMB_TIEMPO.Size = New System.Drawing.Size(70, 27)
        Me.CMB_TIEMPO.TabIndex = 2
        '
        'CMB_EMPLEADO
        '
        Me.CMB_EMPLEADO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_EMPLEADO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_EMPLEADO.FormattingEnabled = True
        Me.CMB_EMPLEADO.Location = New System.Drawing.Point(77, 126)
        Me.CMB_EMPLEADO.Name = "CMB_EMPLEADO"
        Me.CMB_EMPLEADO.Size = New System.Drawing.Size(83, 27)
        Me.CMB_EMPLEADO.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(20, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 19)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Hora:"
        '
        'CMB_HORA
        '
        Me.CMB_HORA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_HORA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_HORA.FormattingEnabled = True
        Me.CMB_HORA.Location = New System.Drawing.Point(76, 92)
        Me.CMB_HORA.Name = "CMB_HORA"
        Me.CMB_HORA.Size = New System.Drawing.Size(84, 27)
        Me.CMB_HORA.TabIndex = 1
        '
        'CHK_AVISO
        '
        Me.CHK_AVISO.AutoSize = True
        Me.CHK_AVISO.Checked = True
        Me.CHK_AVISO.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHK_AVISO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_AVISO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_AVISO.Location = New System.Drawing.Point(166, 128)
        Me.CHK_AVISO.Name = "CHK_AVISO"
        Me.CHK_AVISO.Size = New System.Drawing.Size(67, 23)
        Me.CHK_AVISO.TabIndex = 4
        Me.CHK_AVISO.Text = "Aviso"
        Me.CHK_AVISO.UseVisualStyleBackColor = True
        '
        'CMB_CLIENTE
        '
        Me.CMB_CLIENTE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_CLIENTE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_CLIENTE.FormattingEnabled = True
        Me.CMB_CLIENTE.Location = New System.Drawing.Point(77, 166)
        Me.CMB_CLIENTE.Name = "CMB_CLIENTE"
        Me.CMB_CLIENTE.Size = New System.Drawing.Size(516, 27)
        Me.CMB_CLIENTE.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(10, 169)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 19)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Cliente:"
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = Global.ZALVORIO.My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_GUARDAR, Me.ToolStripLabel4})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(613, 43)
        Me.TST_BOTONERA.TabIndex = 13
        '
        'CMD_SALIR
        '
        Me.CMD_SALIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_SALIR.Image = Global.ZALVORIO.My.Resources.Iconos._37_Salir
        Me.CMD_SALIR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_SALIR.Name = "CMD_SALIR"
        Me.CMD_SALIR.Size = New System.Drawing.Size(80, 40)
        Me.CMD_SALIR.Text = "Salir"
        '
        'CMD_GUARDAR
        '
        Me.CMD_GUARDAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_GUARDAR.Image = Global.ZALVORIO.My.Resources.Iconos._13_Guardar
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
        'CMB_UBICACION
        '
        Me.CMB_UBICACION.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_UBICACION.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_UBICACION.FormattingEnabled = True
        Me.CMB_UBICACION.Location = New System.Drawing.Point(77, 200)
        Me.CMB_UBICACION.Name = "CMB_UBICACION"
        Me.CMB_UBICACION.Size = New System.Drawing.Size(516, 27)
        Me.CMB_UBICACION.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(12, 195)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 19)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Grupo:"
        '
        'CMD_CLIENTE
        '
        Me.CMD_CLIENTE.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CMD_CLIENTE.BackgroundImage = Global.ZALVORIO.My.Resources.Iconos.button2
        Me.CMD_CLIENTE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_CLIENTE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_CLIENTE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_CLIENTE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_CLIENTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_CLIENTE.Location = New System.Drawing.Point(466, 57)
        Me.CMD_CLIENTE.Name = "CMD_CLIENTE"
        Me.CMD_CLIENTE.Size = New System.Drawing.Size(127, 32)
        Me.CMD_CLIENTE.TabIndex = 29
        Me.CMD_CLIENTE.TabStop = False
        Me.CMD_CLIENTE.Text = "Nuevo cliente"
        Me.CMD_CLIENTE.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel1.Controls.Add(Me.CHK_DOMINGO)
        Me.Panel1.Controls.Add(Me.CHK_SABADO)
        Me.Panel1.Controls.Add(Me.CHK_VIERNES)
        Me.Panel1.Controls.Add(Me.CHK_JUEVES)
        Me.Panel1.Controls.Add(Me.CHK_MIERCOLES)
        Me.Panel1.Controls.Add(Me.CheckBox3)
        Me.Panel1.Controls.Add(Me.CHK_MARTES)
        Me.Panel1.Controls.Add(Me.CHK_LUNES)
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Panel1.Location = New System.Drawing.Point(398, 236)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(195, 156)
        Me.Panel1.TabIndex = 9
        '
        'CHK_DOMINGO
        '
        Me.CHK_DOMINGO.AutoSize = True
        Me.CHK_DOMINGO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_DOMINGO.ForeColor = System.Drawing.Color.White
        Me.CHK_DOMINGO.Location = New System.Drawing.Point(99, 39)
        Me.CHK_DOMINGO.Name = "CHK_DOMINGO"
        Me.CHK_DOMINGO.Size = New System.Drawing.Size(93, 23)
        Me.CHK_DOMINGO.TabIndex = 6
        Me.CHK_DOMINGO.Text = "Domingo"
        Me.CHK_DOMINGO.UseVisualStyleBackColor = True
        '
        'CHK_SABADO
        '
        Me.CHK_SABADO.AutoSize = True
        Me.CHK_SABADO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_SABADO.ForeColor = System.Drawing.Color.White
        Me.CHK_SABADO.Location = New System.Drawing.Point(99, 15)
        Me.CHK_SABADO.Name = "CHK_SABADO"
        Me.CHK_SABADO.Size = New System.Drawing.Size(80, 23)
        Me.CHK_SABADO.TabIndex = 5
        Me.CHK_SABADO.Text = "Sábado"
        Me.CHK_SABADO.UseVisualStyleBackColor = True
        '
        'CHK_VIERNES
        '
        Me.CHK_VIERNES.AutoSize = True
        Me.CHK_VIERNES.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_VIERNES.ForeColor = System.Drawing.Color.White
        Me.CHK_VIERNES.Location = New System.Drawing.Point(9, 111)
        Me.CHK_VIERNES.Name = "CHK_VIERNES"
        Me.CHK_VIERNES.Size = New System.Drawing.Size(80, 23)
        Me.CHK_VIERNES.TabIndex = 4
        Me.CHK_VIERNES.Text = "Viernes"
        Me.CHK_VIERNES.UseVisualStyleBackColor = True
        '
        'CHK_JUEVES
        '
        Me.CHK_JUEVES.AutoSize = True
        Me.CHK_JUEVES.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_JUEVES.ForeColor = System.Drawing.Color.White
        Me.CHK_JUEVES.Location = New System.Drawing.Point(9, 87)
        Me.CHK_JUEVES.Name = "CHK_JUEVES"
        Me.CHK_JUEVES.Size = New System.Drawing.Size(75, 23)
        Me.CHK_JUEVES.TabIndex = 3
        Me.CHK_JUEVES.Text = "Jueves"
        Me.CHK_JUEVES.UseVisualStyleBackColor = True
        '
        'CHK_MIERCOLES
        '
        Me.CHK_MIERCOLES.AutoSize = True
        Me.CHK_MIERCOLES.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_MIERCOLES.ForeColor = System.Drawing.Color.White
        Me.CHK_MIERCOLES.Location = New System.Drawing.Point(9, 63)
        Me.CHK_MIERCOLES.Name = "CHK_MIERCOLES"
        Me.CHK_MIERCOLES.Size = New System.Drawing.Size(93, 23)
        Me.CHK_MIERCOLES.TabIndex = 2
        Me.CHK_MIERCOLES.Text = "Miércoles"
        Me.CHK_MIERCOLES.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Checked = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CheckBox3.Location = New System.Drawing.Point(118, -274)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(59, 18)
        Me.CheckBox3.TabIndex = 6
        Me.CheckBox3.Text = "Aviso"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CHK_MARTES
        '
        Me.CHK_MARTES.AutoSize = True
        Me.CHK_MARTES.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_MARTES.ForeColor = System.Drawing.Color.White
        Me.CHK_MARTES.Location = New System.Drawing.Point(9, 39)
        Me.CHK_MARTES.Name = "CHK_MARTES"
        Me.CHK_MARTES.Size = New System.Drawing.Size(74, 23)
        Me.CHK_MARTES.TabIndex = 1
        Me.CHK_MARTES.Text = "Martes"
        Me.CHK_MARTES.UseVisualStyleBackColor = True
        '
        'CHK_LUNES
        '
        Me.CHK_LUNES.AutoSize = True
        Me.CHK_LUNES.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_LUNES.ForeColor = System.Drawing.Color.White
        Me.CHK_LUNES.Location = New System.Drawing.Point(9, 15)
        Me.CHK_LUNES.Name = "CHK_LUNES"
        Me.CHK_LUNES.Size = New System.Drawing.Size(69, 23)
        Me.CHK_LUNES.TabIndex = 0
        Me.CHK_LUNES.Text = "Lunes"
        Me.CHK_LUNES.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(420, 127)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 19)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Repeticiones:"
        '
        'TXT_REPETICIONES
        '
        Me.TXT_REPETICIONES.AcceptsTab = True
        Me.TXT_REPETICIONES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_REPETICIONES.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_REPETICIONES.Location = New System.Drawing.Point(523, 126)
        Me.TXT_REPETICIONES.MaxLength = 8
        Me.TXT_REPETICIONES.Name = "TXT_REPETICIONES"
        Me.TXT_REPETICIONES.Size = New System.Drawing.Size(70, 27)
        Me.TXT_REPETICIONES.TabIndex = 5
        Me.TXT_REPETICIONES.Tag = "E"
        '
        'FRM_DIETARIO_MULTICITA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(613, 407)
        Me.ControlBox = False
        Me.Controls.Add(Me.TXT_REPETICIONES)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CMD_CLIENTE)
        Me.Controls.Add(Me.CMB_UBICACION)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.CMB_CLIENTE)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CHK_AVISO)
        Me.Controls.Add(Me.CMB_HORA)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CMB_EMPLEADO)
        Me.Controls.Add(Me.CMB_TIEMPO)
        Me.Controls.Add(Me.TXT_DESCRIPCION)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DTP_FECHA)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_DIETARIO_MULTICITA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Añadir citas"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents DTP_FECHA As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TXT_DESCRIPCION As System.Windows.Forms.TextBox
    Friend WithEvents CMB_TIEMPO As System.Windows.Forms.ComboBox
    Friend WithEvents CMB_EMPLEADO As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CMB_HORA As System.Windows.Forms.ComboBox
    Friend WithEvents CHK_AVISO As System.Windows.Forms.CheckBox
    Friend WithEvents CMB_CLIENTE As ComboBoxMono
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CMB_UBICACION As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CMD_CLIENTE As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_MARTES As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_LUNES As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_DOMINGO As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_SABADO As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_VIERNES As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_JUEVES As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_MIERCOLES As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TXT_REPETICIONES As System.Windows.Forms.TextBox
End Class
