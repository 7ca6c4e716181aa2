<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_AUX_POBLACIONES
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GRID_POBLACIONES = New System.Windows.Forms.DataGridView()
        Me.TXT_CODIGO_POSTAL = New System.Windows.Forms.TextBox()
        Me.TXT_POBLACION = New System.Windows.Forms.TextBox()
        Me.CMB_ID_PROVINCIA = New ComboBoxMono()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_ELIMINAR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_NUEVO = New System.Windows.Forms.ToolStripButton()
        CType(Me.GRID_POBLACIONES, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TST_BOTONERA.SuspendLayout()
        Me.SuspendLayout()
        '
        'GRID_POBLACIONES
        '
        Me.GRID_POBLACIONES.AllowUserToAddRows = False
        Me.GRID_POBLACIONES.AllowUserToDeleteRows = False
        Me.GRID_POBLACIONES.AllowUserToResizeColumns = False
        Me.GRID_POBLACIONES.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightYellow
        Me.GRID_POBLACIONES.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.GRID_POBLACIONES.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GRID_POBLACIONES.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_POBLACIONES.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.GRID_POBLACIONES.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_POBLACIONES.DefaultCellStyle = DataGridViewCellStyle3
        Me.GRID_POBLACIONES.Location = New System.Drawing.Point(5, 76)
        Me.GRID_POBLACIONES.MultiSelect = False
        Me.GRID_POBLACIONES.Name = "GRID_POBLACIONES"
        Me.GRID_POBLACIONES.ReadOnly = True
        Me.GRID_POBLACIONES.RowHeadersVisible = False
        Me.GRID_POBLACIONES.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GRID_POBLACIONES.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GRID_POBLACIONES.Size = New System.Drawing.Size(553, 229)
        Me.GRID_POBLACIONES.TabIndex = 0
        Me.GRID_POBLACIONES.TabStop = False
        '
        'TXT_CODIGO_POSTAL
        '
        Me.TXT_CODIGO_POSTAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CODIGO_POSTAL.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_CODIGO_POSTAL.Location = New System.Drawing.Point(16, 330)
        Me.TXT_CODIGO_POSTAL.MaxLength = 5
        Me.TXT_CODIGO_POSTAL.Name = "TXT_CODIGO_POSTAL"
        Me.TXT_CODIGO_POSTAL.Size = New System.Drawing.Size(93, 27)
        Me.TXT_CODIGO_POSTAL.TabIndex = 1
        '
        'TXT_POBLACION
        '
        Me.TXT_POBLACION.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_POBLACION.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_POBLACION.Location = New System.Drawing.Point(115, 330)
        Me.TXT_POBLACION.MaxLength = 255
        Me.TXT_POBLACION.Name = "TXT_POBLACION"
        Me.TXT_POBLACION.Size = New System.Drawing.Size(229, 27)
        Me.TXT_POBLACION.TabIndex = 2
        '
        'CMB_ID_PROVINCIA
        '
        Me.CMB_ID_PROVINCIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_ID_PROVINCIA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_ID_PROVINCIA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_ID_PROVINCIA.FormattingEnabled = True
        Me.CMB_ID_PROVINCIA.Location = New System.Drawing.Point(350, 330)
        Me.CMB_ID_PROVINCIA.Name = "CMB_ID_PROVINCIA"
        Me.CMB_ID_PROVINCIA.Size = New System.Drawing.Size(208, 27)
        Me.CMB_ID_PROVINCIA.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(111, 308)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 19)
        Me.Label3.TabIndex = 652
        Me.Label3.Text = "Poblacion"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(346, 308)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 19)
        Me.Label4.TabIndex = 653
        Me.Label4.Text = "Provincia"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(12, 308)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 19)
        Me.Label1.TabIndex = 650
        Me.Label1.Text = "C.Postal"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(9, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 19)
        Me.Label2.TabIndex = 651
        Me.Label2.Text = "Listado de Poblaciones"
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_GUARDAR, Me.CMD_ELIMINAR, Me.CMD_NUEVO})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(570, 43)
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
        'CMD_ELIMINAR
        '
        Me.CMD_ELIMINAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_ELIMINAR.Image = My.Resources.Iconos._12_Eliminar
        Me.CMD_ELIMINAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_ELIMINAR.Name = "CMD_ELIMINAR"
        Me.CMD_ELIMINAR.Size = New System.Drawing.Size(107, 40)
        Me.CMD_ELIMINAR.Text = "Eliminar"
        '
        'CMD_NUEVO
        '
        Me.CMD_NUEVO.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_NUEVO.Image = My.Resources.Iconos._20_Nuevo
        Me.CMD_NUEVO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_NUEVO.Name = "CMD_NUEVO"
        Me.CMD_NUEVO.Size = New System.Drawing.Size(94, 40)
        Me.CMD_NUEVO.Text = "Nuevo"
        '
        'FRM_AUX_POBLACIONES
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(570, 371)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.Controls.Add(Me.GRID_POBLACIONES)
        Me.Controls.Add(Me.TXT_CODIGO_POSTAL)
        Me.Controls.Add(Me.TXT_POBLACION)
        Me.Controls.Add(Me.CMB_ID_PROVINCIA)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "FRM_AUX_POBLACIONES"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tabla de Poblaciones"
        CType(Me.GRID_POBLACIONES, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GRID_POBLACIONES As System.Windows.Forms.DataGridView
    Friend WithEvents TXT_CODIGO_POSTAL As System.Windows.Forms.TextBox
    Friend WithEvents TXT_POBLACION As System.Windows.Forms.TextBox
    Friend WithEvents CMB_ID_PROVINCIA As ComboBoxMono
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_ELIMINAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CMD_NUEVO As System.Windows.Forms.ToolStripButton
End Class
