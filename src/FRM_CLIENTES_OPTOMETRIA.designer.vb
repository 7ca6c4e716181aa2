<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_CLIENTES_OPTOMETRIA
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
        Me.DTP_FECHA = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TXT_AVBIN_UE = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TXT_ESFVP_OPTICA_UE = New System.Windows.Forms.TextBox()
        Me.TXT_ALTURA_UE = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TXT_AV_UE = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TXT_CENTROS_OPTICA_UE = New System.Windows.Forms.TextBox()
        Me.TXT_ADICION_OPTICA_UE = New System.Windows.Forms.TextBox()
        Me.TXT_PRISMA_UE = New System.Windows.Forms.TextBox()
        Me.TXT_ESFVLI_OPTICA_UE = New System.Windows.Forms.TextBox()
        Me.TXT_CIL_OPTICA_UE = New System.Windows.Forms.TextBox()
        Me.TXT_EJE_OPTICA_UE = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TXT_AVBIN_UD = New System.Windows.Forms.TextBox()
        Me.TXT_ESFVP_OPTICA_UD = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TXT_ALTURA_UD = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TXT_EJE_OPTICA_UD = New System.Windows.Forms.TextBox()
        Me.TXT_AV_UD = New System.Windows.Forms.TextBox()
        Me.TXT_CIL_OPTICA_UD = New System.Windows.Forms.TextBox()
        Me.TXT_ESFVLI_OPTICA_UD = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TXT_ADICION_OPTICA_UD = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TXT_PRISMA_UD = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TXT_CENTROS_OPTICA_UD = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TXT_OBSERVACIONES = New System.Windows.Forms.TextBox()
        Me.CMB_EMPLEADO = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.PNL_IO = New System.Windows.Forms.Panel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.RB_AJENA = New System.Windows.Forms.RadioButton()
        Me.RB_PROPIA = New System.Windows.Forms.RadioButton()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.CMB_TIPO_LENTE = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TXT_MARCA_OI = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TXT_MARCA_OD = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TXT_SN_OD = New System.Windows.Forms.TextBox()
        Me.TXT_SN_OI = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_ELIMINAR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.CMD_IMPRIMIR = New System.Windows.Forms.ToolStripSplitButton()
        Me.ImprimirA4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirTicketToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TXT_OBSERVACIONES2 = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.PNL_IO.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TST_BOTONERA.SuspendLayout()
        Me.SuspendLayout()
        '
        'DTP_FECHA
        '
        Me.DTP_FECHA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.DTP_FECHA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_FECHA.Location = New System.Drawing.Point(97, 131)
        Me.DTP_FECHA.Name = "DTP_FECHA"
        Me.DTP_FECHA.Size = New System.Drawing.Size(151, 27)
        Me.DTP_FECHA.TabIndex = 1
        Me.DTP_FECHA.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(94, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 19)
        Me.Label1.TabIndex = 507
        Me.Label1.Text = "Fecha Graduación"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(7, 55)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(805, 46)
        Me.TextBox2.TabIndex = 547
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "Anote los datos de optometria de su cliente. Especifique la fecha, las mediciones" & _
    " de la optometria y finalmente las notas o observaciones."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.TXT_AVBIN_UE)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TXT_ESFVP_OPTICA_UE)
        Me.GroupBox1.Controls.Add(Me.TXT_ALTURA_UE)
        Me.GroupBox1.Controls.Add(Me.Label43)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.TXT_AV_UE)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TXT_CENTROS_OPTICA_UE)
        Me.GroupBox1.Controls.Add(Me.TXT_ADICION_OPTICA_UE)
        Me.GroupBox1.Controls.Add(Me.TXT_PRISMA_UE)
        Me.GroupBox1.Controls.Add(Me.TXT_ESFVLI_OPTICA_UE)
        Me.GroupBox1.Controls.Add(Me.TXT_CIL_OPTICA_UE)
        Me.GroupBox1.Controls.Add(Me.TXT_EJE_OPTICA_UE)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(13, 261)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(799, 90)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ojo izquierdo"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(684, 23)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(48, 19)
        Me.Label26.TabIndex = 642
        Me.Label26.Text = "Otros"
        '
        'TXT_AVBIN_UE
        '
        Me.TXT_AVBIN_UE.AcceptsTab = True
        Me.TXT_AVBIN_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_AVBIN_UE.Location = New System.Drawing.Point(685, 47)
        Me.TXT_AVBIN_UE.MaxLength = 50
        Me.TXT_AVBIN_UE.Name = "TXT_AVBIN_UE"
        Me.TXT_AVBIN_UE.Size = New System.Drawing.Size(70, 27)
        Me.TXT_AVBIN_UE.TabIndex = 642
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(312, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 19)
        Me.Label10.TabIndex = 637
        Me.Label10.Text = "Cerca"
        '
        'TXT_ESFVP_OPTICA_UE
        '
        Me.TXT_ESFVP_OPTICA_UE.AcceptsTab = True
        Me.TXT_ESFVP_OPTICA_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ESFVP_OPTICA_UE.Location = New System.Drawing.Point(310, 47)
        Me.TXT_ESFVP_OPTICA_UE.MaxLength = 50
        Me.TXT_ESFVP_OPTICA_UE.Name = "TXT_ESFVP_OPTICA_UE"
        Me.TXT_ESFVP_OPTICA_UE.Size = New System.Drawing.Size(70, 27)
        Me.TXT_ESFVP_OPTICA_UE.TabIndex = 4
        '
        'TXT_ALTURA_UE
        '
        Me.TXT_ALTURA_UE.AcceptsTab = True
        Me.TXT_ALTURA_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ALTURA_UE.Location = New System.Drawing.Point(385, 47)
        Me.TXT_ALTURA_UE.MaxLength = 50
        Me.TXT_ALTURA_UE.Name = "TXT_ALTURA_UE"
        Me.TXT_ALTURA_UE.Size = New System.Drawing.Size(70, 27)
        Me.TXT_ALTURA_UE.TabIndex = 5
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label43.Location = New System.Drawing.Point(384, 23)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(52, 19)
        Me.Label43.TabIndex = 635
        Me.Label43.Text = "Altura"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(610, 23)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(35, 19)
        Me.Label24.TabIndex = 625
        Me.Label24.Text = "A.V"
        '
        'TXT_AV_UE
        '
        Me.TXT_AV_UE.AcceptsTab = True
        Me.TXT_AV_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_AV_UE.Location = New System.Drawing.Point(610, 47)
        Me.TXT_AV_UE.MaxLength = 50
        Me.TXT_AV_UE.Name = "TXT_AV_UE"
        Me.TXT_AV_UE.Size = New System.Drawing.Size(70, 27)
        Me.TXT_AV_UE.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(535, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(57, 19)
        Me.Label16.TabIndex = 623
        Me.Label16.Text = "Prisma"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(460, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(63, 19)
        Me.Label15.TabIndex = 622
        Me.Label15.Text = "Centros"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(234, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(62, 19)
        Me.Label14.TabIndex = 621
        Me.Label14.Text = "Adición"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(9, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 19)
        Me.Label13.TabIndex = 620
        Me.Label13.Text = "Esfera"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(84, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 19)
        Me.Label12.TabIndex = 619
        Me.Label12.Text = "Cilindro"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(159, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 19)
        Me.Label2.TabIndex = 618
        Me.Label2.Text = "Eje"
        '
        'TXT_CENTROS_OPTICA_UE
        '
        Me.TXT_CENTROS_OPTICA_UE.AcceptsTab = True
        Me.TXT_CENTROS_OPTICA_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CENTROS_OPTICA_UE.Location = New System.Drawing.Point(460, 47)
        Me.TXT_CENTROS_OPTICA_UE.MaxLength = 50
        Me.TXT_CENTROS_OPTICA_UE.Name = "TXT_CENTROS_OPTICA_UE"
        Me.TXT_CENTROS_OPTICA_UE.Size = New System.Drawing.Size(70, 27)
        Me.TXT_CENTROS_OPTICA_UE.TabIndex = 6
        '
        'TXT_ADICION_OPTICA_UE
        '
        Me.TXT_ADICION_OPTICA_UE.AcceptsTab = True
        Me.TXT_ADICION_OPTICA_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ADICION_OPTICA_UE.Location = New System.Drawing.Point(234, 47)
        Me.TXT_ADICION_OPTICA_UE.MaxLength = 50
        Me.TXT_ADICION_OPTICA_UE.Name = "TXT_ADICION_OPTICA_UE"
        Me.TXT_ADICION_OPTICA_UE.Size = New System.Drawing.Size(70, 27)
        Me.TXT_ADICION_OPTICA_UE.TabIndex = 3
        '
        'TXT_PRISMA_UE
        '
        Me.TXT_PRISMA_UE.AcceptsTab = True
        Me.TXT_PRISMA_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PRISMA_UE.Location = New System.Drawing.Point(535, 47)
        Me.TXT_PRISMA_UE.MaxLength = 50
        Me.TXT_PRISMA_UE.Name = "TXT_PRISMA_UE"
        Me.TXT_PRISMA_UE.Size = New System.Drawing.Size(70, 27)
        Me.TXT_PRISMA_UE.TabIndex = 7
        '
        'TXT_ESFVLI_OPTICA_UE
        '
        Me.TXT_ESFVLI_OPTICA_UE.AcceptsTab = True
        Me.TXT_ESFVLI_OPTICA_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ESFVLI_OPTICA_UE.Location = New System.Drawing.Point(9, 47)
        Me.TXT_ESFVLI_OPTICA_UE.MaxLength = 50
        Me.TXT_ESFVLI_OPTICA_UE.Name = "TXT_ESFVLI_OPTICA_UE"
        Me.TXT_ESFVLI_OPTICA_UE.Size = New System.Drawing.Size(70, 27)
        Me.TXT_ESFVLI_OPTICA_UE.TabIndex = 0
        '
        'TXT_CIL_OPTICA_UE
        '
        Me.TXT_CIL_OPTICA_UE.AcceptsTab = True
        Me.TXT_CIL_OPTICA_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CIL_OPTICA_UE.Location = New System.Drawing.Point(84, 47)
        Me.TXT_CIL_OPTICA_UE.MaxLength = 50
        Me.TXT_CIL_OPTICA_UE.Name = "TXT_CIL_OPTICA_UE"
        Me.TXT_CIL_OPTICA_UE.Size = New System.Drawing.Size(70, 27)
        Me.TXT_CIL_OPTICA_UE.TabIndex = 1
        '
        'TXT_EJE_OPTICA_UE
        '
        Me.TXT_EJE_OPTICA_UE.AcceptsTab = True
        Me.TXT_EJE_OPTICA_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_EJE_OPTICA_UE.Location = New System.Drawing.Point(159, 47)
        Me.TXT_EJE_OPTICA_UE.MaxLength = 50
        Me.TXT_EJE_OPTICA_UE.Name = "TXT_EJE_OPTICA_UE"
        Me.TXT_EJE_OPTICA_UE.Size = New System.Drawing.Size(70, 27)
        Me.TXT_EJE_OPTICA_UE.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.TXT_AVBIN_UD)
        Me.GroupBox2.Controls.Add(Me.TXT_ESFVP_OPTICA_UD)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.TXT_ALTURA_UD)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.TXT_EJE_OPTICA_UD)
        Me.GroupBox2.Controls.Add(Me.TXT_AV_UD)
        Me.GroupBox2.Controls.Add(Me.TXT_CIL_OPTICA_UD)
        Me.GroupBox2.Controls.Add(Me.TXT_ESFVLI_OPTICA_UD)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.TXT_ADICION_OPTICA_UD)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.TXT_PRISMA_UD)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.TXT_CENTROS_OPTICA_UD)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 169)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(800, 86)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ojo Derecho"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(686, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(67, 19)
        Me.Label23.TabIndex = 641
        Me.Label23.Text = "A.V Bin."
        '
        'TXT_AVBIN_UD
        '
        Me.TXT_AVBIN_UD.AcceptsTab = True
        Me.TXT_AVBIN_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_AVBIN_UD.Location = New System.Drawing.Point(686, 47)
        Me.TXT_AVBIN_UD.MaxLength = 50
        Me.TXT_AVBIN_UD.Name = "TXT_AVBIN_UD"
        Me.TXT_AVBIN_UD.Size = New System.Drawing.Size(70, 27)
        Me.TXT_AVBIN_UD.TabIndex = 640
        '
        'TXT_ESFVP_OPTICA_UD
        '
        Me.TXT_ESFVP_OPTICA_UD.AcceptsTab = True
        Me.TXT_ESFVP_OPTICA_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ESFVP_OPTICA_UD.Location = New System.Drawing.Point(311, 47)
        Me.TXT_ESFVP_OPTICA_UD.MaxLength = 50
        Me.TXT_ESFVP_OPTICA_UD.Name = "TXT_ESFVP_OPTICA_UD"
        Me.TXT_ESFVP_OPTICA_UD.Size = New System.Drawing.Size(70, 27)
        Me.TXT_ESFVP_OPTICA_UD.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(311, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 19)
        Me.Label9.TabIndex = 639
        Me.Label9.Text = "Cerca"
        '
        'TXT_ALTURA_UD
        '
        Me.TXT_ALTURA_UD.AcceptsTab = True
        Me.TXT_ALTURA_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ALTURA_UD.Location = New System.Drawing.Point(385, 47)
        Me.TXT_ALTURA_UD.MaxLength = 50
        Me.TXT_ALTURA_UD.Name = "TXT_ALTURA_UD"
        Me.TXT_ALTURA_UD.Size = New System.Drawing.Size(70, 27)
        Me.TXT_ALTURA_UD.TabIndex = 5
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label42.Location = New System.Drawing.Point(385, 24)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(52, 19)
        Me.Label42.TabIndex = 637
        Me.Label42.Text = "Altura"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(611, 24)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(35, 19)
        Me.Label25.TabIndex = 627
        Me.Label25.Text = "A.V"
        '
        'TXT_EJE_OPTICA_UD
        '
        Me.TXT_EJE_OPTICA_UD.AcceptsTab = True
        Me.TXT_EJE_OPTICA_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_EJE_OPTICA_UD.Location = New System.Drawing.Point(160, 47)
        Me.TXT_EJE_OPTICA_UD.MaxLength = 50
        Me.TXT_EJE_OPTICA_UD.Name = "TXT_EJE_OPTICA_UD"
        Me.TXT_EJE_OPTICA_UD.Size = New System.Drawing.Size(70, 27)
        Me.TXT_EJE_OPTICA_UD.TabIndex = 2
        '
        'TXT_AV_UD
        '
        Me.TXT_AV_UD.AcceptsTab = True
        Me.TXT_AV_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_AV_UD.Location = New System.Drawing.Point(611, 47)
        Me.TXT_AV_UD.MaxLength = 50
        Me.TXT_AV_UD.Name = "TXT_AV_UD"
        Me.TXT_AV_UD.Size = New System.Drawing.Size(70, 27)
        Me.TXT_AV_UD.TabIndex = 8
        '
        'TXT_CIL_OPTICA_UD
        '
        Me.TXT_CIL_OPTICA_UD.AcceptsTab = True
        Me.TXT_CIL_OPTICA_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CIL_OPTICA_UD.Location = New System.Drawing.Point(85, 47)
        Me.TXT_CIL_OPTICA_UD.MaxLength = 50
        Me.TXT_CIL_OPTICA_UD.Name = "TXT_CIL_OPTICA_UD"
        Me.TXT_CIL_OPTICA_UD.Size = New System.Drawing.Size(70, 27)
        Me.TXT_CIL_OPTICA_UD.TabIndex = 1
        '
        'TXT_ESFVLI_OPTICA_UD
        '
        Me.TXT_ESFVLI_OPTICA_UD.AcceptsTab = True
        Me.TXT_ESFVLI_OPTICA_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ESFVLI_OPTICA_UD.Location = New System.Drawing.Point(10, 47)
        Me.TXT_ESFVLI_OPTICA_UD.MaxLength = 50
        Me.TXT_ESFVLI_OPTICA_UD.Name = "TXT_ESFVLI_OPTICA_UD"
        Me.TXT_ESFVLI_OPTICA_UD.Size = New System.Drawing.Size(70, 27)
        Me.TXT_ESFVLI_OPTICA_UD.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(536, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(57, 19)
        Me.Label17.TabIndex = 635
        Me.Label17.Text = "Prisma"
        '
        'TXT_ADICION_OPTICA_UD
        '
        Me.TXT_ADICION_OPTICA_UD.AcceptsTab = True
        Me.TXT_ADICION_OPTICA_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ADICION_OPTICA_UD.Location = New System.Drawing.Point(235, 47)
        Me.TXT_ADICION_OPTICA_UD.MaxLength = 50
        Me.TXT_ADICION_OPTICA_UD.Name = "TXT_ADICION_OPTICA_UD"
        Me.TXT_ADICION_OPTICA_UD.Size = New System.Drawing.Size(70, 27)
        Me.TXT_ADICION_OPTICA_UD.TabIndex = 3
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(461, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(63, 19)
        Me.Label18.TabIndex = 634
        Me.Label18.Text = "Centros"
        '
        'TXT_PRISMA_UD
        '
        Me.TXT_PRISMA_UD.AcceptsTab = True
        Me.TXT_PRISMA_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PRISMA_UD.Location = New System.Drawing.Point(536, 47)
        Me.TXT_PRISMA_UD.MaxLength = 50
        Me.TXT_PRISMA_UD.Name = "TXT_PRISMA_UD"
        Me.TXT_PRISMA_UD.Size = New System.Drawing.Size(70, 27)
        Me.TXT_PRISMA_UD.TabIndex = 7
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(235, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(62, 19)
        Me.Label19.TabIndex = 633
        Me.Label19.Text = "Adición"
        '
        'TXT_CENTROS_OPTICA_UD
        '
        Me.TXT_CENTROS_OPTICA_UD.AcceptsTab = True
        Me.TXT_CENTROS_OPTICA_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CENTROS_OPTICA_UD.Location = New System.Drawing.Point(461, 47)
        Me.TXT_CENTROS_OPTICA_UD.MaxLength = 50
        Me.TXT_CENTROS_OPTICA_UD.Name = "TXT_CENTROS_OPTICA_UD"
        Me.TXT_CENTROS_OPTICA_UD.Size = New System.Drawing.Size(70, 27)
        Me.TXT_CENTROS_OPTICA_UD.TabIndex = 6
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(10, 24)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(52, 19)
        Me.Label20.TabIndex = 632
        Me.Label20.Text = "Esfera"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(160, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(31, 19)
        Me.Label22.TabIndex = 630
        Me.Label22.Text = "Eje"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(85, 24)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(64, 19)
        Me.Label21.TabIndex = 631
        Me.Label21.Text = "Cilindro"
        '
        'TXT_OBSERVACIONES
        '
        Me.TXT_OBSERVACIONES.AcceptsTab = True
        Me.TXT_OBSERVACIONES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_OBSERVACIONES.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_OBSERVACIONES.Location = New System.Drawing.Point(10, 377)
        Me.TXT_OBSERVACIONES.MaxLength = 2000
        Me.TXT_OBSERVACIONES.Multiline = True
        Me.TXT_OBSERVACIONES.Name = "TXT_OBSERVACIONES"
        Me.TXT_OBSERVACIONES.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXT_OBSERVACIONES.Size = New System.Drawing.Size(410, 163)
        Me.TXT_OBSERVACIONES.TabIndex = 5
        '
        'CMB_EMPLEADO
        '
        Me.CMB_EMPLEADO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_EMPLEADO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_EMPLEADO.FormattingEnabled = True
        Me.CMB_EMPLEADO.Location = New System.Drawing.Point(10, 131)
        Me.CMB_EMPLEADO.Name = "CMB_EMPLEADO"
        Me.CMB_EMPLEADO.Size = New System.Drawing.Size(78, 27)
        Me.CMB_EMPLEADO.TabIndex = 0
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(12, 108)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(79, 19)
        Me.Label34.TabIndex = 643
        Me.Label34.Text = "Empleado"
        '
        'PNL_IO
        '
        Me.PNL_IO.BackColor = System.Drawing.Color.CornflowerBlue
        Me.PNL_IO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PNL_IO.Controls.Add(Me.Label33)
        Me.PNL_IO.Controls.Add(Me.RB_AJENA)
        Me.PNL_IO.Controls.Add(Me.RB_PROPIA)
        Me.PNL_IO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.PNL_IO.ForeColor = System.Drawing.Color.White
        Me.PNL_IO.Location = New System.Drawing.Point(452, 93)
        Me.PNL_IO.Name = "PNL_IO"
        Me.PNL_IO.Size = New System.Drawing.Size(360, 37)
        Me.PNL_IO.TabIndex = 6
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label33.ForeColor = System.Drawing.Color.Azure
        Me.Label33.Location = New System.Drawing.Point(3, 8)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(89, 19)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "Graduación"
        '
        'RB_AJENA
        '
        Me.RB_AJENA.AutoSize = True
        Me.RB_AJENA.Checked = True
        Me.RB_AJENA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.RB_AJENA.Location = New System.Drawing.Point(282, 7)
        Me.RB_AJENA.Name = "RB_AJENA"
        Me.RB_AJENA.Size = New System.Drawing.Size(68, 23)
        Me.RB_AJENA.TabIndex = 2
        Me.RB_AJENA.TabStop = True
        Me.RB_AJENA.Text = "Ajena"
        Me.RB_AJENA.UseVisualStyleBackColor = True
        '
        'RB_PROPIA
        '
        Me.RB_PROPIA.AutoSize = True
        Me.RB_PROPIA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.RB_PROPIA.Location = New System.Drawing.Point(200, 6)
        Me.RB_PROPIA.Name = "RB_PROPIA"
        Me.RB_PROPIA.Size = New System.Drawing.Size(72, 23)
        Me.RB_PROPIA.TabIndex = 1
        Me.RB_PROPIA.Text = "Propia"
        Me.RB_PROPIA.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label44.Location = New System.Drawing.Point(12, 354)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(55, 19)
        Me.Label44.TabIndex = 663
        Me.Label44.Text = "Notas:"
        '
        'CMB_TIPO_LENTE
        '
        Me.CMB_TIPO_LENTE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_TIPO_LENTE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_TIPO_LENTE.FormattingEnabled = True
        Me.CMB_TIPO_LENTE.Items.AddRange(New Object() {"", "CERCA", "LEJOS", "PROGRESIVO", "TODO USO", "BIFOCAL", "AUDIFONO"})
        Me.CMB_TIPO_LENTE.Location = New System.Drawing.Point(452, 136)
        Me.CMB_TIPO_LENTE.Name = "CMB_TIPO_LENTE"
        Me.CMB_TIPO_LENTE.Size = New System.Drawing.Size(360, 27)
        Me.CMB_TIPO_LENTE.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(402, 139)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 19)
        Me.Label6.TabIndex = 665
        Me.Label6.Text = "Tipo:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.TXT_MARCA_OI)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.TXT_MARCA_OD)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.TXT_SN_OD)
        Me.GroupBox3.Controls.Add(Me.TXT_SN_OI)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(10, 545)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(802, 97)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Audifono"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(323, 62)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(113, 19)
        Me.Label8.TabIndex = 638
        Me.Label8.Text = "Marca/Modelo:"
        '
        'TXT_MARCA_OI
        '
        Me.TXT_MARCA_OI.AcceptsTab = True
        Me.TXT_MARCA_OI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_MARCA_OI.Location = New System.Drawing.Point(442, 58)
        Me.TXT_MARCA_OI.MaxLength = 255
        Me.TXT_MARCA_OI.Name = "TXT_MARCA_OI"
        Me.TXT_MARCA_OI.Size = New System.Drawing.Size(351, 27)
        Me.TXT_MARCA_OI.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(323, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 19)
        Me.Label7.TabIndex = 636
        Me.Label7.Text = "Marca/Modelo:"
        '
        'TXT_MARCA_OD
        '
        Me.TXT_MARCA_OD.AcceptsTab = True
        Me.TXT_MARCA_OD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_MARCA_OD.Location = New System.Drawing.Point(442, 26)
        Me.TXT_MARCA_OD.MaxLength = 255
        Me.TXT_MARCA_OD.Name = "TXT_MARCA_OD"
        Me.TXT_MARCA_OD.Size = New System.Drawing.Size(351, 27)
        Me.TXT_MARCA_OD.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(145, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 19)
        Me.Label5.TabIndex = 634
        Me.Label5.Text = "S/N"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(145, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 19)
        Me.Label4.TabIndex = 633
        Me.Label4.Text = "S/N"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(16, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(121, 19)
        Me.Label3.TabIndex = 632
        Me.Label3.Text = "Oido Izquierdo:"
        '
        'TXT_SN_OD
        '
        Me.TXT_SN_OD.AcceptsTab = True
        Me.TXT_SN_OD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_SN_OD.Location = New System.Drawing.Point(186, 27)
        Me.TXT_SN_OD.MaxLength = 50
        Me.TXT_SN_OD.Name = "TXT_SN_OD"
        Me.TXT_SN_OD.Size = New System.Drawing.Size(127, 27)
        Me.TXT_SN_OD.TabIndex = 0
        '
        'TXT_SN_OI
        '
        Me.TXT_SN_OI.AcceptsTab = True
        Me.TXT_SN_OI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_SN_OI.Location = New System.Drawing.Point(186, 59)
        Me.TXT_SN_OI.MaxLength = 50
        Me.TXT_SN_OI.Name = "TXT_SN_OI"
        Me.TXT_SN_OI.Size = New System.Drawing.Size(127, 27)
        Me.TXT_SN_OI.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(16, 29)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(112, 19)
        Me.Label11.TabIndex = 631
        Me.Label11.Text = "Oido Derecho:"
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_GUARDAR, Me.CMD_ELIMINAR, Me.ToolStripLabel4, Me.CMD_IMPRIMIR})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(824, 43)
        Me.TST_BOTONERA.TabIndex = 527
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
        'CMD_ELIMINAR
        '
        Me.CMD_ELIMINAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_ELIMINAR.Image = My.Resources.Iconos._12_Eliminar
        Me.CMD_ELIMINAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_ELIMINAR.Name = "CMD_ELIMINAR"
        Me.CMD_ELIMINAR.Size = New System.Drawing.Size(107, 40)
        Me.CMD_ELIMINAR.Text = "Eliminar"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'CMD_IMPRIMIR
        '
        Me.CMD_IMPRIMIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_IMPRIMIR.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirA4ToolStripMenuItem, Me.ImprimirTicketToolStripMenuItem})
        Me.CMD_IMPRIMIR.Image = My.Resources.Iconos._15_Imprimir
        Me.CMD_IMPRIMIR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_IMPRIMIR.Name = "CMD_IMPRIMIR"
        Me.CMD_IMPRIMIR.Size = New System.Drawing.Size(124, 40)
        Me.CMD_IMPRIMIR.Text = "Imprimir"
        '
        'ImprimirA4ToolStripMenuItem
        '
        Me.ImprimirA4ToolStripMenuItem.Name = "ImprimirA4ToolStripMenuItem"
        Me.ImprimirA4ToolStripMenuItem.Size = New System.Drawing.Size(188, 24)
        Me.ImprimirA4ToolStripMenuItem.Text = "Imprimir A4"
        '
        'ImprimirTicketToolStripMenuItem
        '
        Me.ImprimirTicketToolStripMenuItem.Name = "ImprimirTicketToolStripMenuItem"
        Me.ImprimirTicketToolStripMenuItem.Size = New System.Drawing.Size(188, 24)
        Me.ImprimirTicketToolStripMenuItem.Text = "Imprimir Ticket"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(426, 355)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(181, 19)
        Me.Label27.TabIndex = 667
        Me.Label27.Text = "Observaciones Privadas:"
        '
        'TXT_OBSERVACIONES2
        '
        Me.TXT_OBSERVACIONES2.AcceptsTab = True
        Me.TXT_OBSERVACIONES2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_OBSERVACIONES2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_OBSERVACIONES2.Location = New System.Drawing.Point(426, 377)
        Me.TXT_OBSERVACIONES2.MaxLength = 2000
        Me.TXT_OBSERVACIONES2.Multiline = True
        Me.TXT_OBSERVACIONES2.Name = "TXT_OBSERVACIONES2"
        Me.TXT_OBSERVACIONES2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXT_OBSERVACIONES2.Size = New System.Drawing.Size(386, 163)
        Me.TXT_OBSERVACIONES2.TabIndex = 666
        '
        'FRM_CLIENTES_OPTOMETRIA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(824, 655)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.TXT_OBSERVACIONES2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.CMB_TIPO_LENTE)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.PNL_IO)
        Me.Controls.Add(Me.CMB_EMPLEADO)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.TXT_OBSERVACIONES)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DTP_FECHA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_CLIENTES_OPTOMETRIA"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes Graduación / Audifonos"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.PNL_IO.ResumeLayout(False)
        Me.PNL_IO.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DTP_FECHA As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_ELIMINAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TXT_CENTROS_OPTICA_UE As System.Windows.Forms.TextBox
    Friend WithEvents TXT_ADICION_OPTICA_UE As System.Windows.Forms.TextBox
    Friend WithEvents TXT_PRISMA_UE As System.Windows.Forms.TextBox
    Friend WithEvents TXT_ESFVLI_OPTICA_UE As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CIL_OPTICA_UE As System.Windows.Forms.TextBox
    Friend WithEvents TXT_EJE_OPTICA_UE As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TXT_EJE_OPTICA_UD As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CIL_OPTICA_UD As System.Windows.Forms.TextBox
    Friend WithEvents TXT_ESFVLI_OPTICA_UD As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TXT_ADICION_OPTICA_UD As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TXT_PRISMA_UD As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TXT_CENTROS_OPTICA_UD As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TXT_AV_UE As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TXT_AV_UD As System.Windows.Forms.TextBox
    Friend WithEvents TXT_OBSERVACIONES As System.Windows.Forms.TextBox
    Friend WithEvents CMB_EMPLEADO As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TXT_ALTURA_UE As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TXT_ALTURA_UD As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents PNL_IO As System.Windows.Forms.Panel
    Friend WithEvents RB_AJENA As System.Windows.Forms.RadioButton
    Friend WithEvents RB_PROPIA As System.Windows.Forms.RadioButton
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents CMB_TIPO_LENTE As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TXT_SN_OD As System.Windows.Forms.TextBox
    Friend WithEvents TXT_SN_OI As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TXT_MARCA_OI As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TXT_MARCA_OD As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TXT_ESFVP_OPTICA_UE As System.Windows.Forms.TextBox
    Friend WithEvents TXT_ESFVP_OPTICA_UD As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CMD_IMPRIMIR As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ImprimirTicketToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirA4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TXT_AVBIN_UD As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TXT_AVBIN_UE As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TXT_OBSERVACIONES2 As System.Windows.Forms.TextBox
End Class
