<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_REFERENCIAS_CONSUMO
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_REFERENCIAS_CONSUMO))
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.CMD_ACTUALIZAR = New System.Windows.Forms.ToolStripButton
        Me.CMD_LIMPIAR = New System.Windows.Forms.ToolStripButton
        Me.TXT_DESCRIPCION = New System.Windows.Forms.TextBox
        Me.GRID_REFERENCIAS = New System.Windows.Forms.DataGridView
        Me.Eliminar = New System.Windows.Forms.DataGridViewButtonColumn
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CODIGO = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DESCRIPCION = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CANTIDAD = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.REFERENCIA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TXT_CANTIDAD = New System.Windows.Forms.TextBox
        Me.CMD_AÑADIR = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TXT_REFERENCIA = New System.Windows.Forms.TextBox
        Me.TST_BOTONERA.SuspendLayout()
        CType(Me.GRID_REFERENCIAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = Global.ZALVORIO.My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.ToolStripLabel4, Me.CMD_ACTUALIZAR, Me.CMD_LIMPIAR})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(687, 43)
        Me.TST_BOTONERA.TabIndex = 15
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
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'CMD_ACTUALIZAR
        '
        Me.CMD_ACTUALIZAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_ACTUALIZAR.Image = Global.ZALVORIO.My.Resources.Iconos.icono_actualizar
        Me.CMD_ACTUALIZAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_ACTUALIZAR.Name = "CMD_ACTUALIZAR"
        Me.CMD_ACTUALIZAR.Size = New System.Drawing.Size(118, 40)
        Me.CMD_ACTUALIZAR.Text = "Actualizar"
        '
        'CMD_LIMPIAR
        '
        Me.CMD_LIMPIAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_LIMPIAR.Image = Global.ZALVORIO.My.Resources.Iconos._14_Ikono__Reset
        Me.CMD_LIMPIAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_LIMPIAR.Name = "CMD_LIMPIAR"
        Me.CMD_LIMPIAR.Size = New System.Drawing.Size(102, 40)
        Me.CMD_LIMPIAR.Text = "Limpiar"
        '
        'TXT_DESCRIPCION
        '
        Me.TXT_DESCRIPCION.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DESCRIPCION.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_DESCRIPCION.Location = New System.Drawing.Point(124, 130)
        Me.TXT_DESCRIPCION.Name = "TXT_DESCRIPCION"
        Me.TXT_DESCRIPCION.Size = New System.Drawing.Size(370, 27)
        Me.TXT_DESCRIPCION.TabIndex = 17
        Me.TXT_DESCRIPCION.TabStop = False
        '
        'GRID_REFERENCIAS
        '
        Me.GRID_REFERENCIAS.AllowUserToAddRows = False
        Me.GRID_REFERENCIAS.AllowUserToDeleteRows = False
        Me.GRID_REFERENCIAS.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_REFERENCIAS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.GRID_REFERENCIAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_REFERENCIAS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Eliminar, Me.ID, Me.CODIGO, Me.DESCRIPCION, Me.CANTIDAD, Me.REFERENCIA})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID_REFERENCIAS.DefaultCellStyle = DataGridViewCellStyle10
        Me.GRID_REFERENCIAS.Location = New System.Drawing.Point(12, 163)
        Me.GRID_REFERENCIAS.Name = "GRID_REFERENCIAS"
        Me.GRID_REFERENCIAS.ReadOnly = True
        Me.GRID_REFERENCIAS.RowHeadersVisible = False
        Me.GRID_REFERENCIAS.Size = New System.Drawing.Size(663, 305)
        Me.GRID_REFERENCIAS.TabIndex = 19
        Me.GRID_REFERENCIAS.TabStop = False
        '
        'Eliminar
        '
        Me.Eliminar.HeaderText = ""
        Me.Eliminar.Name = "Eliminar"
        Me.Eliminar.ReadOnly = True
        Me.Eliminar.Text = "Eliminar"
        Me.Eliminar.UseColumnTextForButtonValue = True
        Me.Eliminar.Width = 70
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'CODIGO
        '
        Me.CODIGO.HeaderText = "CODIGO"
        Me.CODIGO.Name = "CODIGO"
        Me.CODIGO.ReadOnly = True
        '
        'DESCRIPCION
        '
        Me.DESCRIPCION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DESCRIPCION.HeaderText = "DESCRIPCION"
        Me.DESCRIPCION.Name = "DESCRIPCION"
        Me.DESCRIPCION.ReadOnly = True
        '
        'CANTIDAD
        '
        Me.CANTIDAD.HeaderText = "CANTIDAD"
        Me.CANTIDAD.Name = "CANTIDAD"
        Me.CANTIDAD.ReadOnly = True
        '
        'REFERENCIA
        '
        Me.REFERENCIA.HeaderText = "REFERENCIA"
        Me.REFERENCIA.Name = "REFERENCIA"
        Me.REFERENCIA.ReadOnly = True
        Me.REFERENCIA.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(12, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 19)
        Me.Label2.TabIndex = 400
        Me.Label2.Text = "Referencia"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(121, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 19)
        Me.Label1.TabIndex = 401
        Me.Label1.Text = "Descripcion"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(497, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 19)
        Me.Label4.TabIndex = 404
        Me.Label4.Text = "Stock"
        '
        'TXT_CANTIDAD
        '
        Me.TXT_CANTIDAD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CANTIDAD.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_CANTIDAD.Location = New System.Drawing.Point(500, 130)
        Me.TXT_CANTIDAD.Name = "TXT_CANTIDAD"
        Me.TXT_CANTIDAD.Size = New System.Drawing.Size(80, 27)
        Me.TXT_CANTIDAD.TabIndex = 1
        '
        'CMD_AÑADIR
        '
        Me.CMD_AÑADIR.BackgroundImage = Global.ZALVORIO.My.Resources.Iconos.button2
        Me.CMD_AÑADIR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_AÑADIR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_AÑADIR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_AÑADIR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_AÑADIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_AÑADIR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_AÑADIR.Location = New System.Drawing.Point(586, 111)
        Me.CMD_AÑADIR.Name = "CMD_AÑADIR"
        Me.CMD_AÑADIR.Size = New System.Drawing.Size(89, 45)
        Me.CMD_AÑADIR.TabIndex = 405
        Me.CMD_AÑADIR.TabStop = False
        Me.CMD_AÑADIR.Text = "Guardar"
        Me.CMD_AÑADIR.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(12, 55)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(663, 48)
        Me.TextBox2.TabIndex = 547
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        '
        'TXT_REFERENCIA
        '
        Me.TXT_REFERENCIA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_REFERENCIA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_REFERENCIA.Location = New System.Drawing.Point(12, 130)
        Me.TXT_REFERENCIA.MaxLength = 15
        Me.TXT_REFERENCIA.Name = "TXT_REFERENCIA"
        Me.TXT_REFERENCIA.Size = New System.Drawing.Size(106, 27)
        Me.TXT_REFERENCIA.TabIndex = 548
        Me.TXT_REFERENCIA.TabStop = False
        '
        'FRM_REFERENCIAS_CONSUMO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(687, 480)
        Me.ControlBox = False
        Me.Controls.Add(Me.TXT_REFERENCIA)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.CMD_AÑADIR)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TXT_CANTIDAD)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GRID_REFERENCIAS)
        Me.Controls.Add(Me.TXT_DESCRIPCION)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_REFERENCIAS_CONSUMO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Consumo propio"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        CType(Me.GRID_REFERENCIAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TXT_DESCRIPCION As System.Windows.Forms.TextBox
    Friend WithEvents GRID_REFERENCIAS As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TXT_CANTIDAD As System.Windows.Forms.TextBox
    Friend WithEvents CMD_AÑADIR As System.Windows.Forms.Button
    Friend WithEvents CMD_ACTUALIZAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CMD_LIMPIAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents Eliminar As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CODIGO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DESCRIPCION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CANTIDAD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents REFERENCIA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TXT_REFERENCIA As System.Windows.Forms.TextBox
End Class
