<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_DIETARIO_EMPLEADOS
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TXT_NOMBRE9 = New System.Windows.Forms.TextBox()
        Me.TXT_COD9 = New System.Windows.Forms.TextBox()
        Me.TXT_NOMBRE8 = New System.Windows.Forms.TextBox()
        Me.TXT_COD8 = New System.Windows.Forms.TextBox()
        Me.TXT_NOMBRE7 = New System.Windows.Forms.TextBox()
        Me.TXT_COD7 = New System.Windows.Forms.TextBox()
        Me.TXT_NOMBRE6 = New System.Windows.Forms.TextBox()
        Me.TXT_COD6 = New System.Windows.Forms.TextBox()
        Me.TXT_NOMBRE5 = New System.Windows.Forms.TextBox()
        Me.TXT_COD5 = New System.Windows.Forms.TextBox()
        Me.TXT_NOMBRE4 = New System.Windows.Forms.TextBox()
        Me.TXT_COD4 = New System.Windows.Forms.TextBox()
        Me.TXT_NOMBRE3 = New System.Windows.Forms.TextBox()
        Me.TXT_COD3 = New System.Windows.Forms.TextBox()
        Me.TXT_NOMBRE2 = New System.Windows.Forms.TextBox()
        Me.TXT_COD2 = New System.Windows.Forms.TextBox()
        Me.TXT_NOMBRE1 = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TXT_COD1 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TXT_NOMBRE10 = New System.Windows.Forms.TextBox()
        Me.TXT_COD10 = New System.Windows.Forms.TextBox()
        Me.DTP_INICIO1HORA = New System.Windows.Forms.DateTimePicker()
        Me.DTP_FINAL2HORA = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GRID_FESTIVOS = New System.Windows.Forms.DataGridView()
        Me.CMD_NUEVO_TICKET = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CMB_EMPLEADOS = New System.Windows.Forms.ComboBox()
        Me.TST_BOTONERA.SuspendLayout()
        CType(Me.GRID_FESTIVOS, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_GUARDAR, Me.ToolStripLabel4})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(728, 43)
        Me.TST_BOTONERA.TabIndex = 399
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
        'TextBox17
        '
        Me.TextBox17.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox17.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox17.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox17.Location = New System.Drawing.Point(12, 54)
        Me.TextBox17.Multiline = True
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(704, 47)
        Me.TextBox17.TabIndex = 837
        Me.TextBox17.TabStop = False
        Me.TextBox17.Text = "Especifique el nombre del empleado junto a su codigo. Guarde los cambios presionan" & _
            "do el boton ""guardar"" o salga de la pantalla mediante el botón ""Salir"""
        '
        'TXT_NOMBRE9
        '
        Me.TXT_NOMBRE9.AcceptsTab = True
        Me.TXT_NOMBRE9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_NOMBRE9.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_NOMBRE9.Location = New System.Drawing.Point(421, 294)
        Me.TXT_NOMBRE9.MaxLength = 15
        Me.TXT_NOMBRE9.Name = "TXT_NOMBRE9"
        Me.TXT_NOMBRE9.Size = New System.Drawing.Size(295, 27)
        Me.TXT_NOMBRE9.TabIndex = 18
        '
        'TXT_COD9
        '
        Me.TXT_COD9.AcceptsTab = True
        Me.TXT_COD9.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_COD9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_COD9.Enabled = False
        Me.TXT_COD9.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_COD9.Location = New System.Drawing.Point(367, 294)
        Me.TXT_COD9.MaxLength = 3
        Me.TXT_COD9.Name = "TXT_COD9"
        Me.TXT_COD9.Size = New System.Drawing.Size(48, 27)
        Me.TXT_COD9.TabIndex = 17
        Me.TXT_COD9.Text = "9"
        Me.TXT_COD9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXT_NOMBRE8
        '
        Me.TXT_NOMBRE8.AcceptsTab = True
        Me.TXT_NOMBRE8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_NOMBRE8.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_NOMBRE8.Location = New System.Drawing.Point(421, 260)
        Me.TXT_NOMBRE8.MaxLength = 15
        Me.TXT_NOMBRE8.Name = "TXT_NOMBRE8"
        Me.TXT_NOMBRE8.Size = New System.Drawing.Size(295, 27)
        Me.TXT_NOMBRE8.TabIndex = 15
        '
        'TXT_COD8
        '
        Me.TXT_COD8.AcceptsTab = True
        Me.TXT_COD8.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_COD8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_COD8.Enabled = False
        Me.TXT_COD8.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_COD8.Location = New System.Drawing.Point(367, 260)
        Me.TXT_COD8.MaxLength = 3
        Me.TXT_COD8.Name = "TXT_COD8"
        Me.TXT_COD8.Size = New System.Drawing.Size(48, 27)
        Me.TXT_COD8.TabIndex = 14
        Me.TXT_COD8.Text = "8"
        Me.TXT_COD8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXT_NOMBRE7
        '
        Me.TXT_NOMBRE7.AcceptsTab = True
        Me.TXT_NOMBRE7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_NOMBRE7.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_NOMBRE7.Location = New System.Drawing.Point(421, 226)
        Me.TXT_NOMBRE7.MaxLength = 15
        Me.TXT_NOMBRE7.Name = "TXT_NOMBRE7"
        Me.TXT_NOMBRE7.Size = New System.Drawing.Size(295, 27)
        Me.TXT_NOMBRE7.TabIndex = 13
        '
        'TXT_COD7
        '
        Me.TXT_COD7.AcceptsTab = True
        Me.TXT_COD7.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_COD7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_COD7.Enabled = False
        Me.TXT_COD7.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_COD7.Location = New System.Drawing.Point(367, 226)
        Me.TXT_COD7.MaxLength = 3
        Me.TXT_COD7.Name = "TXT_COD7"
        Me.TXT_COD7.Size = New System.Drawing.Size(48, 27)
        Me.TXT_COD7.TabIndex = 12
        Me.TXT_COD7.Text = "7"
        Me.TXT_COD7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXT_NOMBRE6
        '
        Me.TXT_NOMBRE6.AcceptsTab = True
        Me.TXT_NOMBRE6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_NOMBRE6.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_NOMBRE6.Location = New System.Drawing.Point(421, 192)
        Me.TXT_NOMBRE6.MaxLength = 15
        Me.TXT_NOMBRE6.Name = "TXT_NOMBRE6"
        Me.TXT_NOMBRE6.Size = New System.Drawing.Size(295, 27)
        Me.TXT_NOMBRE6.TabIndex = 11
        '
        'TXT_COD6
        '
        Me.TXT_COD6.AcceptsTab = True
        Me.TXT_COD6.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_COD6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_COD6.Enabled = False
        Me.TXT_COD6.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_COD6.Location = New System.Drawing.Point(367, 192)
        Me.TXT_COD6.MaxLength = 3
        Me.TXT_COD6.Name = "TXT_COD6"
        Me.TXT_COD6.Size = New System.Drawing.Size(48, 27)
        Me.TXT_COD6.TabIndex = 10
        Me.TXT_COD6.Text = "6"
        Me.TXT_COD6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXT_NOMBRE5
        '
        Me.TXT_NOMBRE5.AcceptsTab = True
        Me.TXT_NOMBRE5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_NOMBRE5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_NOMBRE5.Location = New System.Drawing.Point(66, 328)
        Me.TXT_NOMBRE5.MaxLength = 15
        Me.TXT_NOMBRE5.Name = "TXT_NOMBRE5"
        Me.TXT_NOMBRE5.Size = New System.Drawing.Size(295, 27)
        Me.TXT_NOMBRE5.TabIndex = 9
        '
        'TXT_COD5
        '
        Me.TXT_COD5.AcceptsTab = True
        Me.TXT_COD5.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_COD5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_COD5.Enabled = False
        Me.TXT_COD5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_COD5.Location = New System.Drawing.Point(12, 328)
        Me.TXT_COD5.MaxLength = 3
        Me.TXT_COD5.Name = "TXT_COD5"
        Me.TXT_COD5.Size = New System.Drawing.Size(48, 27)
        Me.TXT_COD5.TabIndex = 8
        Me.TXT_COD5.Text = "5"
        Me.TXT_COD5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXT_NOMBRE4
        '
        Me.TXT_NOMBRE4.AcceptsTab = True
        Me.TXT_NOMBRE4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_NOMBRE4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_NOMBRE4.Location = New System.Drawing.Point(66, 294)
        Me.TXT_NOMBRE4.MaxLength = 15
        Me.TXT_NOMBRE4.Name = "TXT_NOMBRE4"
        Me.TXT_NOMBRE4.Size = New System.Drawing.Size(295, 27)
        Me.TXT_NOMBRE4.TabIndex = 7
        '
        'TXT_COD4
        '
        Me.TXT_COD4.AcceptsTab = True
        Me.TXT_COD4.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_COD4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_COD4.Enabled = False
        Me.TXT_COD4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_COD4.Location = New System.Drawing.Point(12, 294)
        Me.TXT_COD4.MaxLength = 3
        Me.TXT_COD4.Name = "TXT_COD4"
        Me.TXT_COD4.Size = New System.Drawing.Size(48, 27)
        Me.TXT_COD4.TabIndex = 6
        Me.TXT_COD4.Text = "4"
        Me.TXT_COD4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXT_NOMBRE3
        '
        Me.TXT_NOMBRE3.AcceptsTab = True
        Me.TXT_NOMBRE3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_NOMBRE3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_NOMBRE3.Location = New System.Drawing.Point(66, 260)
        Me.TXT_NOMBRE3.MaxLength = 15
        Me.TXT_NOMBRE3.Name = "TXT_NOMBRE3"
        Me.TXT_NOMBRE3.Size = New System.Drawing.Size(295, 27)
        Me.TXT_NOMBRE3.TabIndex = 5
        '
        'TXT_COD3
        '
        Me.TXT_COD3.AcceptsTab = True
        Me.TXT_COD3.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_COD3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_COD3.Enabled = False
        Me.TXT_COD3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_COD3.Location = New System.Drawing.Point(12, 260)
        Me.TXT_COD3.MaxLength = 3
        Me.TXT_COD3.Name = "TXT_COD3"
        Me.TXT_COD3.Size = New System.Drawing.Size(48, 27)
        Me.TXT_COD3.TabIndex = 4
        Me.TXT_COD3.Text = "3"
        Me.TXT_COD3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXT_NOMBRE2
        '
        Me.TXT_NOMBRE2.AcceptsTab = True
        Me.TXT_NOMBRE2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_NOMBRE2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_NOMBRE2.Location = New System.Drawing.Point(66, 226)
        Me.TXT_NOMBRE2.MaxLength = 15
        Me.TXT_NOMBRE2.Name = "TXT_NOMBRE2"
        Me.TXT_NOMBRE2.Size = New System.Drawing.Size(295, 27)
        Me.TXT_NOMBRE2.TabIndex = 3
        '
        'TXT_COD2
        '
        Me.TXT_COD2.AcceptsTab = True
        Me.TXT_COD2.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_COD2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_COD2.Enabled = False
        Me.TXT_COD2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_COD2.Location = New System.Drawing.Point(12, 226)
        Me.TXT_COD2.MaxLength = 3
        Me.TXT_COD2.Name = "TXT_COD2"
        Me.TXT_COD2.Size = New System.Drawing.Size(48, 27)
        Me.TXT_COD2.TabIndex = 2
        Me.TXT_COD2.Text = "2"
        Me.TXT_COD2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXT_NOMBRE1
        '
        Me.TXT_NOMBRE1.AcceptsTab = True
        Me.TXT_NOMBRE1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_NOMBRE1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_NOMBRE1.Location = New System.Drawing.Point(66, 192)
        Me.TXT_NOMBRE1.MaxLength = 15
        Me.TXT_NOMBRE1.Name = "TXT_NOMBRE1"
        Me.TXT_NOMBRE1.Size = New System.Drawing.Size(295, 27)
        Me.TXT_NOMBRE1.TabIndex = 1
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label39.Location = New System.Drawing.Point(66, 167)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(166, 19)
        Me.Label39.TabIndex = 836
        Me.Label39.Text = "Nombre del empleado"
        '
        'TXT_COD1
        '
        Me.TXT_COD1.AcceptsTab = True
        Me.TXT_COD1.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_COD1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_COD1.Enabled = False
        Me.TXT_COD1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_COD1.Location = New System.Drawing.Point(12, 192)
        Me.TXT_COD1.MaxLength = 3
        Me.TXT_COD1.Name = "TXT_COD1"
        Me.TXT_COD1.Size = New System.Drawing.Size(48, 27)
        Me.TXT_COD1.TabIndex = 0
        Me.TXT_COD1.Text = "1"
        Me.TXT_COD1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(9, 167)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(59, 19)
        Me.Label37.TabIndex = 835
        Me.Label37.Text = "Codigo"
        '
        'TXT_NOMBRE10
        '
        Me.TXT_NOMBRE10.AcceptsTab = True
        Me.TXT_NOMBRE10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_NOMBRE10.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_NOMBRE10.Location = New System.Drawing.Point(421, 328)
        Me.TXT_NOMBRE10.MaxLength = 15
        Me.TXT_NOMBRE10.Name = "TXT_NOMBRE10"
        Me.TXT_NOMBRE10.Size = New System.Drawing.Size(295, 27)
        Me.TXT_NOMBRE10.TabIndex = 20
        '
        'TXT_COD10
        '
        Me.TXT_COD10.AcceptsTab = True
        Me.TXT_COD10.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_COD10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_COD10.Enabled = False
        Me.TXT_COD10.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_COD10.Location = New System.Drawing.Point(367, 328)
        Me.TXT_COD10.MaxLength = 3
        Me.TXT_COD10.Name = "TXT_COD10"
        Me.TXT_COD10.Size = New System.Drawing.Size(48, 27)
        Me.TXT_COD10.TabIndex = 19
        Me.TXT_COD10.Text = "10"
        Me.TXT_COD10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DTP_INICIO1HORA
        '
        Me.DTP_INICIO1HORA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.DTP_INICIO1HORA.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_INICIO1HORA.Location = New System.Drawing.Point(13, 127)
        Me.DTP_INICIO1HORA.Name = "DTP_INICIO1HORA"
        Me.DTP_INICIO1HORA.ShowUpDown = True
        Me.DTP_INICIO1HORA.Size = New System.Drawing.Size(102, 27)
        Me.DTP_INICIO1HORA.TabIndex = 838
        Me.DTP_INICIO1HORA.Value = New Date(1900, 1, 1, 9, 0, 0, 0)
        '
        'DTP_FINAL2HORA
        '
        Me.DTP_FINAL2HORA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.DTP_FINAL2HORA.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_FINAL2HORA.Location = New System.Drawing.Point(121, 126)
        Me.DTP_FINAL2HORA.Name = "DTP_FINAL2HORA"
        Me.DTP_FINAL2HORA.ShowUpDown = True
        Me.DTP_FINAL2HORA.Size = New System.Drawing.Size(98, 27)
        Me.DTP_FINAL2HORA.TabIndex = 839
        Me.DTP_FINAL2HORA.Value = New Date(1900, 1, 1, 20, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(9, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(151, 19)
        Me.Label1.TabIndex = 840
        Me.Label1.Text = "Horarios de negocio"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(11, 373)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 19)
        Me.Label2.TabIndex = 841
        Me.Label2.Text = "Días festivos"
        '
        'GRID_FESTIVOS
        '
        Me.GRID_FESTIVOS.AllowUserToAddRows = False
        Me.GRID_FESTIVOS.AllowUserToDeleteRows = False
        Me.GRID_FESTIVOS.AllowUserToResizeColumns = False
        Me.GRID_FESTIVOS.AllowUserToResizeRows = False
        Me.GRID_FESTIVOS.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_FESTIVOS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.GRID_FESTIVOS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_FESTIVOS.DefaultCellStyle = DataGridViewCellStyle6
        Me.GRID_FESTIVOS.Location = New System.Drawing.Point(12, 398)
        Me.GRID_FESTIVOS.Name = "GRID_FESTIVOS"
        Me.GRID_FESTIVOS.ReadOnly = True
        Me.GRID_FESTIVOS.RowHeadersVisible = False
        Me.GRID_FESTIVOS.Size = New System.Drawing.Size(704, 177)
        Me.GRID_FESTIVOS.TabIndex = 842
        '
        'CMD_NUEVO_TICKET
        '
        Me.CMD_NUEVO_TICKET.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_NUEVO_TICKET.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_NUEVO_TICKET.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_NUEVO_TICKET.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_NUEVO_TICKET.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_NUEVO_TICKET.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_NUEVO_TICKET.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_NUEVO_TICKET.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_NUEVO_TICKET.Location = New System.Drawing.Point(529, 363)
        Me.CMD_NUEVO_TICKET.Name = "CMD_NUEVO_TICKET"
        Me.CMD_NUEVO_TICKET.Size = New System.Drawing.Size(187, 29)
        Me.CMD_NUEVO_TICKET.TabIndex = 843
        Me.CMD_NUEVO_TICKET.TabStop = False
        Me.CMD_NUEVO_TICKET.Text = "Añadir dia festivo"
        Me.CMD_NUEVO_TICKET.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(424, 103)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(226, 19)
        Me.Label5.TabIndex = 845
        Me.Label5.Text = "¿Cuantos empleados trabajan?"
        '
        'CMB_EMPLEADOS
        '
        Me.CMB_EMPLEADOS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_EMPLEADOS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_EMPLEADOS.FormattingEnabled = True
        Me.CMB_EMPLEADOS.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.CMB_EMPLEADOS.Location = New System.Drawing.Point(428, 127)
        Me.CMB_EMPLEADOS.Name = "CMB_EMPLEADOS"
        Me.CMB_EMPLEADOS.Size = New System.Drawing.Size(89, 27)
        Me.CMB_EMPLEADOS.TabIndex = 844
        '
        'FRM_DIETARIO_EMPLEADOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(728, 586)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CMB_EMPLEADOS)
        Me.Controls.Add(Me.CMD_NUEVO_TICKET)
        Me.Controls.Add(Me.GRID_FESTIVOS)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DTP_FINAL2HORA)
        Me.Controls.Add(Me.DTP_INICIO1HORA)
        Me.Controls.Add(Me.TXT_NOMBRE10)
        Me.Controls.Add(Me.TXT_COD10)
        Me.Controls.Add(Me.TextBox17)
        Me.Controls.Add(Me.TXT_NOMBRE9)
        Me.Controls.Add(Me.TXT_COD9)
        Me.Controls.Add(Me.TXT_NOMBRE8)
        Me.Controls.Add(Me.TXT_COD8)
        Me.Controls.Add(Me.TXT_NOMBRE7)
        Me.Controls.Add(Me.TXT_COD7)
        Me.Controls.Add(Me.TXT_NOMBRE6)
        Me.Controls.Add(Me.TXT_COD6)
        Me.Controls.Add(Me.TXT_NOMBRE5)
        Me.Controls.Add(Me.TXT_COD5)
        Me.Controls.Add(Me.TXT_NOMBRE4)
        Me.Controls.Add(Me.TXT_COD4)
        Me.Controls.Add(Me.TXT_NOMBRE3)
        Me.Controls.Add(Me.TXT_COD3)
        Me.Controls.Add(Me.TXT_NOMBRE2)
        Me.Controls.Add(Me.TXT_COD2)
        Me.Controls.Add(Me.TXT_NOMBRE1)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.TXT_COD1)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "FRM_DIETARIO_EMPLEADOS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Empleados del dietario"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        CType(Me.GRID_FESTIVOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_NOMBRE9 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_COD9 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_NOMBRE8 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_COD8 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_NOMBRE7 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_COD7 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_NOMBRE6 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_COD6 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_NOMBRE5 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_COD5 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_NOMBRE4 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_COD4 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_NOMBRE3 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_COD3 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_NOMBRE2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_COD2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_NOMBRE1 As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents TXT_COD1 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents TXT_NOMBRE10 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_COD10 As System.Windows.Forms.TextBox
    Friend WithEvents DTP_INICIO1HORA As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_FINAL2HORA As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GRID_FESTIVOS As System.Windows.Forms.DataGridView
    Friend WithEvents CMD_NUEVO_TICKET As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CMB_EMPLEADOS As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
End Class
