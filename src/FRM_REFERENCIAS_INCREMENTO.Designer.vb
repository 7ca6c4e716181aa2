<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_REFERENCIAS_INCREMENTO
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.CHK_EUROS = New System.Windows.Forms.RadioButton
        Me.CHK_PORCENTAJE = New System.Windows.Forms.RadioButton
        Me.TXT_EUROS = New System.Windows.Forms.TextBox
        Me.TXT_PORCENTAJE = New System.Windows.Forms.TextBox
        Me.GRID_INCREMENTO = New System.Windows.Forms.DataGridView
        Me.ID_REFERENCIA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SELECCIONAR = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.CODIGO = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DESCRIPCION = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IVA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BIACTUAL = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TOTALACTUAL = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BIACTUALIZADO = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TOTALACTUALIZADO = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.CMB_IVA = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.CMB_MARCA = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.OPT_PVC = New System.Windows.Forms.RadioButton
        Me.OPT_PVP = New System.Windows.Forms.RadioButton
        Me.OPT_TODOS = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.RD_REDONDEO_NO = New System.Windows.Forms.RadioButton
        Me.RD_REDONDEO_005 = New System.Windows.Forms.RadioButton
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        CType(Me.GRID_INCREMENTO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TST_BOTONERA.SuspendLayout()
        Me.SuspendLayout()
        '
        'CHK_EUROS
        '
        Me.CHK_EUROS.AutoSize = True
        Me.CHK_EUROS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_EUROS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_EUROS.Location = New System.Drawing.Point(153, 104)
        Me.CHK_EUROS.Name = "CHK_EUROS"
        Me.CHK_EUROS.Size = New System.Drawing.Size(122, 23)
        Me.CHK_EUROS.TabIndex = 561
        Me.CHK_EUROS.Text = "€ Incremento"
        Me.CHK_EUROS.UseVisualStyleBackColor = True
        '
        'CHK_PORCENTAJE
        '
        Me.CHK_PORCENTAJE.AutoSize = True
        Me.CHK_PORCENTAJE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_PORCENTAJE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_PORCENTAJE.Location = New System.Drawing.Point(11, 104)
        Me.CHK_PORCENTAJE.Name = "CHK_PORCENTAJE"
        Me.CHK_PORCENTAJE.Size = New System.Drawing.Size(129, 23)
        Me.CHK_PORCENTAJE.TabIndex = 560
        Me.CHK_PORCENTAJE.Text = "% Incremento"
        Me.CHK_PORCENTAJE.UseVisualStyleBackColor = True
        '
        'TXT_EUROS
        '
        Me.TXT_EUROS.BackColor = System.Drawing.Color.White
        Me.TXT_EUROS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_EUROS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_EUROS.Location = New System.Drawing.Point(153, 131)
        Me.TXT_EUROS.MaxLength = 6
        Me.TXT_EUROS.Name = "TXT_EUROS"
        Me.TXT_EUROS.Size = New System.Drawing.Size(122, 27)
        Me.TXT_EUROS.TabIndex = 555
        '
        'TXT_PORCENTAJE
        '
        Me.TXT_PORCENTAJE.BackColor = System.Drawing.Color.White
        Me.TXT_PORCENTAJE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PORCENTAJE.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_PORCENTAJE.Location = New System.Drawing.Point(11, 131)
        Me.TXT_PORCENTAJE.MaxLength = 6
        Me.TXT_PORCENTAJE.Name = "TXT_PORCENTAJE"
        Me.TXT_PORCENTAJE.Size = New System.Drawing.Size(129, 27)
        Me.TXT_PORCENTAJE.TabIndex = 554
        '
        'GRID_INCREMENTO
        '
        Me.GRID_INCREMENTO.AllowUserToAddRows = False
        Me.GRID_INCREMENTO.AllowUserToDeleteRows = False
        Me.GRID_INCREMENTO.AllowUserToResizeColumns = False
        Me.GRID_INCREMENTO.AllowUserToResizeRows = False
        Me.GRID_INCREMENTO.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_INCREMENTO.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.GRID_INCREMENTO.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_INCREMENTO.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_REFERENCIA, Me.SELECCIONAR, Me.CODIGO, Me.DESCRIPCION, Me.IVA, Me.BIACTUAL, Me.TOTALACTUAL, Me.BIACTUALIZADO, Me.TOTALACTUALIZADO})
        Me.GRID_INCREMENTO.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_INCREMENTO.DefaultCellStyle = DataGridViewCellStyle6
        Me.GRID_INCREMENTO.Location = New System.Drawing.Point(9, 210)
        Me.GRID_INCREMENTO.Name = "GRID_INCREMENTO"
        Me.GRID_INCREMENTO.RowHeadersVisible = False
        Me.GRID_INCREMENTO.Size = New System.Drawing.Size(841, 359)
        Me.GRID_INCREMENTO.TabIndex = 558
        Me.GRID_INCREMENTO.TabStop = False
        '
        'ID_REFERENCIA
        '
        Me.ID_REFERENCIA.HeaderText = "ID_REFERENCIA"
        Me.ID_REFERENCIA.Name = "ID_REFERENCIA"
        Me.ID_REFERENCIA.ReadOnly = True
        Me.ID_REFERENCIA.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ID_REFERENCIA.Visible = False
        '
        'SELECCIONAR
        '
        Me.SELECCIONAR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.SELECCIONAR.HeaderText = "Seleccionar"
        Me.SELECCIONAR.Name = "SELECCIONAR"
        Me.SELECCIONAR.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SELECCIONAR.Width = 94
        '
        'CODIGO
        '
        Me.CODIGO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CODIGO.HeaderText = "Código"
        Me.CODIGO.Name = "CODIGO"
        Me.CODIGO.ReadOnly = True
        Me.CODIGO.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CODIGO.Width = 84
        '
        'DESCRIPCION
        '
        Me.DESCRIPCION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DESCRIPCION.HeaderText = "Descripción"
        Me.DESCRIPCION.Name = "DESCRIPCION"
        Me.DESCRIPCION.ReadOnly = True
        Me.DESCRIPCION.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'IVA
        '
        Me.IVA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.IVA.HeaderText = "Iva"
        Me.IVA.Name = "IVA"
        Me.IVA.ReadOnly = True
        Me.IVA.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.IVA.Width = 56
        '
        'BIACTUAL
        '
        Me.BIACTUAL.HeaderText = "PVP Actual"
        Me.BIACTUAL.Name = "BIACTUAL"
        Me.BIACTUAL.ReadOnly = True
        Me.BIACTUAL.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BIACTUAL.Width = 115
        '
        'TOTALACTUAL
        '
        Me.TOTALACTUAL.HeaderText = "PVC Actual"
        Me.TOTALACTUAL.Name = "TOTALACTUAL"
        Me.TOTALACTUAL.ReadOnly = True
        Me.TOTALACTUAL.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TOTALACTUAL.Width = 115
        '
        'BIACTUALIZADO
        '
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BIACTUALIZADO.DefaultCellStyle = DataGridViewCellStyle7
        Me.BIACTUALIZADO.HeaderText = "PVP Actualizado"
        Me.BIACTUALIZADO.Name = "BIACTUALIZADO"
        Me.BIACTUALIZADO.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BIACTUALIZADO.Width = 115
        '
        'TOTALACTUALIZADO
        '
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TOTALACTUALIZADO.DefaultCellStyle = DataGridViewCellStyle8
        Me.TOTALACTUALIZADO.HeaderText = "PVC Actualizado"
        Me.TOTALACTUALIZADO.Name = "TOTALACTUALIZADO"
        Me.TOTALACTUALIZADO.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TOTALACTUALIZADO.Width = 115
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox1.Location = New System.Drawing.Point(9, 53)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(841, 44)
        Me.TextBox1.TabIndex = 559
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "Elija a continuacion incremento en % o euros del precio de las referencias, y pulsa" & _
            "r sobre el boton previsualizar. Para guardar los cambios haga clic sobre el bot" & _
            "on Aplicar."
        '
        'CMB_IVA
        '
        Me.CMB_IVA.BackColor = System.Drawing.Color.White
        Me.CMB_IVA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_IVA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_IVA.FormattingEnabled = True
        Me.CMB_IVA.Location = New System.Drawing.Point(287, 131)
        Me.CMB_IVA.Name = "CMB_IVA"
        Me.CMB_IVA.Size = New System.Drawing.Size(107, 27)
        Me.CMB_IVA.TabIndex = 565
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(283, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 19)
        Me.Label2.TabIndex = 566
        Me.Label2.Text = "Filtrar por IVA"
        '
        'CMB_MARCA
        '
        Me.CMB_MARCA.BackColor = System.Drawing.Color.White
        Me.CMB_MARCA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_MARCA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_MARCA.FormattingEnabled = True
        Me.CMB_MARCA.Location = New System.Drawing.Point(404, 131)
        Me.CMB_MARCA.Name = "CMB_MARCA"
        Me.CMB_MARCA.Size = New System.Drawing.Size(228, 27)
        Me.CMB_MARCA.TabIndex = 567
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(406, 108)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 19)
        Me.Label3.TabIndex = 568
        Me.Label3.Text = "Filtrar por Marca"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.OPT_PVC)
        Me.Panel1.Controls.Add(Me.OPT_PVP)
        Me.Panel1.Controls.Add(Me.OPT_TODOS)
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Panel1.Location = New System.Drawing.Point(9, 169)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(207, 34)
        Me.Panel1.TabIndex = 569
        '
        'OPT_PVC
        '
        Me.OPT_PVC.AutoSize = True
        Me.OPT_PVC.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.OPT_PVC.ForeColor = System.Drawing.Color.White
        Me.OPT_PVC.Location = New System.Drawing.Point(138, 5)
        Me.OPT_PVC.Name = "OPT_PVC"
        Me.OPT_PVC.Size = New System.Drawing.Size(56, 23)
        Me.OPT_PVC.TabIndex = 563
        Me.OPT_PVC.Text = "PVC"
        Me.OPT_PVC.UseVisualStyleBackColor = True
        '
        'OPT_PVP
        '
        Me.OPT_PVP.AutoSize = True
        Me.OPT_PVP.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.OPT_PVP.ForeColor = System.Drawing.Color.White
        Me.OPT_PVP.Location = New System.Drawing.Point(78, 5)
        Me.OPT_PVP.Name = "OPT_PVP"
        Me.OPT_PVP.Size = New System.Drawing.Size(55, 23)
        Me.OPT_PVP.TabIndex = 562
        Me.OPT_PVP.Text = "PVP"
        Me.OPT_PVP.UseVisualStyleBackColor = True
        '
        'OPT_TODOS
        '
        Me.OPT_TODOS.AutoSize = True
        Me.OPT_TODOS.Checked = True
        Me.OPT_TODOS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.OPT_TODOS.ForeColor = System.Drawing.Color.White
        Me.OPT_TODOS.Location = New System.Drawing.Point(4, 5)
        Me.OPT_TODOS.Name = "OPT_TODOS"
        Me.OPT_TODOS.Size = New System.Drawing.Size(71, 23)
        Me.OPT_TODOS.TabIndex = 561
        Me.OPT_TODOS.TabStop = True
        Me.OPT_TODOS.Text = "Todos"
        Me.OPT_TODOS.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(235, 161)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(412, 43)
        Me.Label1.TabIndex = 570
        Me.Label1.Text = "Seleccione el tipo de precio (venta, compra o ambos) a los que quiere que afecte " & _
            "el incremento de precios"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.RD_REDONDEO_NO)
        Me.Panel2.Controls.Add(Me.RD_REDONDEO_005)
        Me.Panel2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Panel2.Location = New System.Drawing.Point(637, 170)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(213, 34)
        Me.Panel2.TabIndex = 572
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(3, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 19)
        Me.Label4.TabIndex = 567
        Me.Label4.Text = "Redondear"
        '
        'RD_REDONDEO_NO
        '
        Me.RD_REDONDEO_NO.AutoSize = True
        Me.RD_REDONDEO_NO.Checked = True
        Me.RD_REDONDEO_NO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.RD_REDONDEO_NO.ForeColor = System.Drawing.Color.White
        Me.RD_REDONDEO_NO.Location = New System.Drawing.Point(110, 2)
        Me.RD_REDONDEO_NO.Name = "RD_REDONDEO_NO"
        Me.RD_REDONDEO_NO.Size = New System.Drawing.Size(47, 23)
        Me.RD_REDONDEO_NO.TabIndex = 564
        Me.RD_REDONDEO_NO.TabStop = True
        Me.RD_REDONDEO_NO.Text = "No"
        Me.RD_REDONDEO_NO.UseVisualStyleBackColor = True
        '
        'RD_REDONDEO_005
        '
        Me.RD_REDONDEO_005.AutoSize = True
        Me.RD_REDONDEO_005.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.RD_REDONDEO_005.ForeColor = System.Drawing.Color.White
        Me.RD_REDONDEO_005.Location = New System.Drawing.Point(167, 2)
        Me.RD_REDONDEO_005.Name = "RD_REDONDEO_005"
        Me.RD_REDONDEO_005.Size = New System.Drawing.Size(40, 23)
        Me.RD_REDONDEO_005.TabIndex = 562
        Me.RD_REDONDEO_005.Text = "Sí"
        Me.RD_REDONDEO_005.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.Iconos.button2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.Image = My.Resources.Iconos.Buscar_16X16
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Button1.Location = New System.Drawing.Point(703, 80)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(147, 37)
        Me.Button1.TabIndex = 556
        Me.Button1.TabStop = False
        Me.Button1.Text = "Previsualizar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackgroundImage = My.Resources.Iconos.button2
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.Enabled = False
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Button2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button2.Location = New System.Drawing.Point(703, 121)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(147, 37)
        Me.Button2.TabIndex = 557
        Me.Button2.TabStop = False
        Me.Button2.Text = "Aplicar Cambios"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.ToolStripLabel4})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(862, 43)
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
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'FRM_REFERENCIAS_INCREMENTO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(862, 580)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CMB_MARCA)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CMB_IVA)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CHK_EUROS)
        Me.Controls.Add(Me.CHK_PORCENTAJE)
        Me.Controls.Add(Me.TXT_EUROS)
        Me.Controls.Add(Me.TXT_PORCENTAJE)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GRID_INCREMENTO)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "FRM_REFERENCIAS_INCREMENTO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Referencias Incremento"
        CType(Me.GRID_INCREMENTO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CHK_EUROS As System.Windows.Forms.RadioButton
    Friend WithEvents CHK_PORCENTAJE As System.Windows.Forms.RadioButton
    Friend WithEvents TXT_EUROS As System.Windows.Forms.TextBox
    Friend WithEvents TXT_PORCENTAJE As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GRID_INCREMENTO As System.Windows.Forms.DataGridView
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CMB_IVA As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CMB_MARCA As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents OPT_PVC As System.Windows.Forms.RadioButton
    Friend WithEvents OPT_PVP As System.Windows.Forms.RadioButton
    Friend WithEvents OPT_TODOS As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RD_REDONDEO_NO As System.Windows.Forms.RadioButton
    Friend WithEvents RD_REDONDEO_005 As System.Windows.Forms.RadioButton
    Friend WithEvents ID_REFERENCIA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SELECCIONAR As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CODIGO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DESCRIPCION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IVA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BIACTUAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TOTALACTUAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BIACTUALIZADO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TOTALACTUALIZADO As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
