<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_REFERENCIAS_STOCK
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_REFERENCIAS_STOCK))
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.CMD_IMPRIMIR = New System.Windows.Forms.ToolStripButton()
        Me.CMD_ACTUALIZAR = New System.Windows.Forms.ToolStripButton()
        Me.GRID_REFERENCIAS = New System.Windows.Forms.DataGridView()
        Me.ID_REFERENCIA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DESCRIPCION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PVC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CANTIDAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.STOCK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TXT_CBARRAS = New System.Windows.Forms.TextBox()
        Me.TXT_SUMA_RECUENTO = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TXT_SUMA_STOCK = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TXT_DIFERENCIA = New System.Windows.Forms.TextBox()
        Me.CMD_CERRAR = New System.Windows.Forms.Button()
        Me.CMD_LIMPIAR = New System.Windows.Forms.Button()
        Me.TST_BOTONERA.SuspendLayout()
        CType(Me.GRID_REFERENCIAS, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.ToolStripLabel4, Me.CMD_IMPRIMIR, Me.CMD_ACTUALIZAR})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(748, 43)
        Me.TST_BOTONERA.TabIndex = 15
        '
        'CMD_SALIR
        '
        Me.CMD_SALIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_SALIR.Font = New System.Drawing.Font("Tahoma", 12.0!)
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
        'CMD_IMPRIMIR
        '
        Me.CMD_IMPRIMIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_IMPRIMIR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_IMPRIMIR.Image = My.Resources.Iconos._15_Imprimir
        Me.CMD_IMPRIMIR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_IMPRIMIR.Name = "CMD_IMPRIMIR"
        Me.CMD_IMPRIMIR.Size = New System.Drawing.Size(112, 40)
        Me.CMD_IMPRIMIR.Text = "Imprimir"
        '
        'CMD_ACTUALIZAR
        '
        Me.CMD_ACTUALIZAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_ACTUALIZAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_ACTUALIZAR.Image = My.Resources.Iconos.icono_actualizar
        Me.CMD_ACTUALIZAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_ACTUALIZAR.Name = "CMD_ACTUALIZAR"
        Me.CMD_ACTUALIZAR.Size = New System.Drawing.Size(118, 40)
        Me.CMD_ACTUALIZAR.Text = "Actualizar"
        '
        'GRID_REFERENCIAS
        '
        Me.GRID_REFERENCIAS.AllowUserToAddRows = False
        Me.GRID_REFERENCIAS.AllowUserToDeleteRows = False
        Me.GRID_REFERENCIAS.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_REFERENCIAS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GRID_REFERENCIAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_REFERENCIAS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_REFERENCIA, Me.COD, Me.DESCRIPCION, Me.PVC, Me.CANTIDAD, Me.STOCK})
        Me.GRID_REFERENCIAS.Location = New System.Drawing.Point(13, 158)
        Me.GRID_REFERENCIAS.Name = "GRID_REFERENCIAS"
        Me.GRID_REFERENCIAS.ReadOnly = True
        Me.GRID_REFERENCIAS.RowHeadersVisible = False
        Me.GRID_REFERENCIAS.Size = New System.Drawing.Size(724, 356)
        Me.GRID_REFERENCIAS.TabIndex = 19
        Me.GRID_REFERENCIAS.TabStop = False
        '
        'ID_REFERENCIA
        '
        Me.ID_REFERENCIA.HeaderText = "ID_REFERENCIA"
        Me.ID_REFERENCIA.Name = "ID_REFERENCIA"
        Me.ID_REFERENCIA.ReadOnly = True
        Me.ID_REFERENCIA.Visible = False
        '
        'COD
        '
        Me.COD.HeaderText = "COD"
        Me.COD.Name = "COD"
        Me.COD.ReadOnly = True
        '
        'DESCRIPCION
        '
        Me.DESCRIPCION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DESCRIPCION.HeaderText = "DESCRIPCION"
        Me.DESCRIPCION.Name = "DESCRIPCION"
        Me.DESCRIPCION.ReadOnly = True
        '
        'PVC
        '
        Me.PVC.HeaderText = "PVC"
        Me.PVC.Name = "PVC"
        Me.PVC.ReadOnly = True
        '
        'CANTIDAD
        '
        Me.CANTIDAD.HeaderText = "CANTIDAD"
        Me.CANTIDAD.Name = "CANTIDAD"
        Me.CANTIDAD.ReadOnly = True
        '
        'STOCK
        '
        Me.STOCK.HeaderText = "STOCK"
        Me.STOCK.Name = "STOCK"
        Me.STOCK.ReadOnly = True
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(13, 55)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(724, 65)
        Me.TextBox2.TabIndex = 547
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(15, 127)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 19)
        Me.Label3.TabIndex = 684
        Me.Label3.Text = "Referencia CB:"
        '
        'TXT_CBARRAS
        '
        Me.TXT_CBARRAS.BackColor = System.Drawing.Color.White
        Me.TXT_CBARRAS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CBARRAS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_CBARRAS.Location = New System.Drawing.Point(133, 125)
        Me.TXT_CBARRAS.Name = "TXT_CBARRAS"
        Me.TXT_CBARRAS.Size = New System.Drawing.Size(288, 27)
        Me.TXT_CBARRAS.TabIndex = 683
        Me.TXT_CBARRAS.TabStop = False
        '
        'TXT_SUMA_RECUENTO
        '
        Me.TXT_SUMA_RECUENTO.BackColor = System.Drawing.Color.White
        Me.TXT_SUMA_RECUENTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_SUMA_RECUENTO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_SUMA_RECUENTO.Location = New System.Drawing.Point(427, 521)
        Me.TXT_SUMA_RECUENTO.Name = "TXT_SUMA_RECUENTO"
        Me.TXT_SUMA_RECUENTO.Size = New System.Drawing.Size(107, 27)
        Me.TXT_SUMA_RECUENTO.TabIndex = 685
        Me.TXT_SUMA_RECUENTO.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(273, 523)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 19)
        Me.Label1.TabIndex = 686
        Me.Label1.Text = "Suma PVC recuento"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(15, 523)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 19)
        Me.Label2.TabIndex = 688
        Me.Label2.Text = "Suma PVC Stock"
        '
        'TXT_SUMA_STOCK
        '
        Me.TXT_SUMA_STOCK.BackColor = System.Drawing.Color.White
        Me.TXT_SUMA_STOCK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_SUMA_STOCK.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_SUMA_STOCK.Location = New System.Drawing.Point(147, 521)
        Me.TXT_SUMA_STOCK.Name = "TXT_SUMA_STOCK"
        Me.TXT_SUMA_STOCK.Size = New System.Drawing.Size(107, 27)
        Me.TXT_SUMA_STOCK.TabIndex = 687
        Me.TXT_SUMA_STOCK.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(545, 523)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 19)
        Me.Label4.TabIndex = 690
        Me.Label4.Text = "Diferencia"
        '
        'TXT_DIFERENCIA
        '
        Me.TXT_DIFERENCIA.BackColor = System.Drawing.Color.White
        Me.TXT_DIFERENCIA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DIFERENCIA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_DIFERENCIA.Location = New System.Drawing.Point(630, 521)
        Me.TXT_DIFERENCIA.Name = "TXT_DIFERENCIA"
        Me.TXT_DIFERENCIA.Size = New System.Drawing.Size(107, 27)
        Me.TXT_DIFERENCIA.TabIndex = 689
        Me.TXT_DIFERENCIA.TabStop = False
        '
        'CMD_CERRAR
        '
        Me.CMD_CERRAR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_CERRAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_CERRAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_CERRAR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_CERRAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_CERRAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_CERRAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_CERRAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_CERRAR.Location = New System.Drawing.Point(579, 120)
        Me.CMD_CERRAR.Name = "CMD_CERRAR"
        Me.CMD_CERRAR.Size = New System.Drawing.Size(158, 32)
        Me.CMD_CERRAR.TabIndex = 691
        Me.CMD_CERRAR.TabStop = False
        Me.CMD_CERRAR.Text = "Cerrar inventario"
        Me.CMD_CERRAR.UseVisualStyleBackColor = True
        '
        'CMD_LIMPIAR
        '
        Me.CMD_LIMPIAR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_LIMPIAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_LIMPIAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_LIMPIAR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_LIMPIAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_LIMPIAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_LIMPIAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_LIMPIAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_LIMPIAR.Location = New System.Drawing.Point(427, 120)
        Me.CMD_LIMPIAR.Name = "CMD_LIMPIAR"
        Me.CMD_LIMPIAR.Size = New System.Drawing.Size(146, 32)
        Me.CMD_LIMPIAR.TabIndex = 692
        Me.CMD_LIMPIAR.TabStop = False
        Me.CMD_LIMPIAR.Text = "Limpiar Tabla"
        Me.CMD_LIMPIAR.UseVisualStyleBackColor = True
        '
        'FRM_REFERENCIAS_STOCK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(748, 556)
        Me.ControlBox = False
        Me.Controls.Add(Me.CMD_LIMPIAR)
        Me.Controls.Add(Me.CMD_CERRAR)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TXT_DIFERENCIA)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TXT_SUMA_STOCK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TXT_SUMA_RECUENTO)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TXT_CBARRAS)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.GRID_REFERENCIAS)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_REFERENCIAS_STOCK"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Imprimir referencias"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        CType(Me.GRID_REFERENCIAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents GRID_REFERENCIAS As System.Windows.Forms.DataGridView
    Friend WithEvents CMD_IMPRIMIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CMD_ACTUALIZAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TXT_CBARRAS As System.Windows.Forms.TextBox
    Friend WithEvents ID_REFERENCIA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DESCRIPCION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PVC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CANTIDAD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents STOCK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TXT_SUMA_RECUENTO As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TXT_SUMA_STOCK As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TXT_DIFERENCIA As System.Windows.Forms.TextBox
    Friend WithEvents CMD_CERRAR As System.Windows.Forms.Button
    Friend WithEvents CMD_LIMPIAR As System.Windows.Forms.Button
End Class
