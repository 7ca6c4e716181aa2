<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_REFERENCIAS_TRASPASAR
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.CMB_CENTRO1 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.CMB_CENTRO2 = New System.Windows.Forms.ComboBox
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton
        Me.GRID_VENDIDAS = New System.Windows.Forms.DataGridView
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TXT_STOCK = New System.Windows.Forms.TextBox
        Me.TXT_STOCK1 = New System.Windows.Forms.TextBox
        Me.TXT_STOCK2 = New System.Windows.Forms.TextBox
        Me.LBL_REFERENCIA = New System.Windows.Forms.Label
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.TST_BOTONERA.SuspendLayout()
        CType(Me.GRID_VENDIDAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CMB_CENTRO1
        '
        Me.CMB_CENTRO1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_CENTRO1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_CENTRO1.FormattingEnabled = True
        Me.CMB_CENTRO1.Location = New System.Drawing.Point(132, 80)
        Me.CMB_CENTRO1.Name = "CMB_CENTRO1"
        Me.CMB_CENTRO1.Size = New System.Drawing.Size(430, 27)
        Me.CMB_CENTRO1.TabIndex = 602
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(15, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 19)
        Me.Label3.TabIndex = 603
        Me.Label3.Text = "Centro origen:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(9, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 19)
        Me.Label4.TabIndex = 605
        Me.Label4.Text = "Centro destino:"
        '
        'CMB_CENTRO2
        '
        Me.CMB_CENTRO2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_CENTRO2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMB_CENTRO2.FormattingEnabled = True
        Me.CMB_CENTRO2.Location = New System.Drawing.Point(132, 113)
        Me.CMB_CENTRO2.Name = "CMB_CENTRO2"
        Me.CMB_CENTRO2.Size = New System.Drawing.Size(430, 27)
        Me.CMB_CENTRO2.TabIndex = 604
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
        Me.TST_BOTONERA.Size = New System.Drawing.Size(651, 43)
        Me.TST_BOTONERA.TabIndex = 606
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
        Me.CMD_GUARDAR.Image = My.Resources.Iconos.icono_actualizar
        Me.CMD_GUARDAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_GUARDAR.Name = "CMD_GUARDAR"
        Me.CMD_GUARDAR.Size = New System.Drawing.Size(196, 40)
        Me.CMD_GUARDAR.Text = "Traspasar Referencia"
        '
        'GRID_VENDIDAS
        '
        Me.GRID_VENDIDAS.AllowUserToAddRows = False
        Me.GRID_VENDIDAS.AllowUserToDeleteRows = False
        Me.GRID_VENDIDAS.AllowUserToResizeColumns = False
        Me.GRID_VENDIDAS.AllowUserToResizeRows = False
        Me.GRID_VENDIDAS.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_VENDIDAS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.GRID_VENDIDAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_VENDIDAS.Cursor = System.Windows.Forms.Cursors.Default
        Me.GRID_VENDIDAS.Location = New System.Drawing.Point(13, 184)
        Me.GRID_VENDIDAS.Name = "GRID_VENDIDAS"
        Me.GRID_VENDIDAS.ReadOnly = True
        Me.GRID_VENDIDAS.RowHeadersVisible = False
        Me.GRID_VENDIDAS.Size = New System.Drawing.Size(626, 253)
        Me.GRID_VENDIDAS.TabIndex = 607
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(479, 162)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 19)
        Me.Label1.TabIndex = 608
        Me.Label1.Text = "Historial de traspasos"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(45, 153)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 19)
        Me.Label7.TabIndex = 610
        Me.Label7.Text = "Cantidad :"
        '
        'TXT_STOCK
        '
        Me.TXT_STOCK.BackColor = System.Drawing.Color.White
        Me.TXT_STOCK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_STOCK.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_STOCK.Location = New System.Drawing.Point(132, 149)
        Me.TXT_STOCK.MaxLength = 8
        Me.TXT_STOCK.Name = "TXT_STOCK"
        Me.TXT_STOCK.Size = New System.Drawing.Size(70, 27)
        Me.TXT_STOCK.TabIndex = 609
        Me.TXT_STOCK.Tag = "E"
        Me.TXT_STOCK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXT_STOCK1
        '
        Me.TXT_STOCK1.BackColor = System.Drawing.Color.White
        Me.TXT_STOCK1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_STOCK1.Enabled = False
        Me.TXT_STOCK1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_STOCK1.Location = New System.Drawing.Point(568, 80)
        Me.TXT_STOCK1.MaxLength = 8
        Me.TXT_STOCK1.Name = "TXT_STOCK1"
        Me.TXT_STOCK1.Size = New System.Drawing.Size(71, 27)
        Me.TXT_STOCK1.TabIndex = 611
        Me.TXT_STOCK1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXT_STOCK2
        '
        Me.TXT_STOCK2.BackColor = System.Drawing.Color.White
        Me.TXT_STOCK2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_STOCK2.Enabled = False
        Me.TXT_STOCK2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_STOCK2.Location = New System.Drawing.Point(568, 114)
        Me.TXT_STOCK2.MaxLength = 8
        Me.TXT_STOCK2.Name = "TXT_STOCK2"
        Me.TXT_STOCK2.Size = New System.Drawing.Size(71, 27)
        Me.TXT_STOCK2.TabIndex = 612
        Me.TXT_STOCK2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBL_REFERENCIA
        '
        Me.LBL_REFERENCIA.AutoSize = True
        Me.LBL_REFERENCIA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.LBL_REFERENCIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_REFERENCIA.Location = New System.Drawing.Point(34, 54)
        Me.LBL_REFERENCIA.Name = "LBL_REFERENCIA"
        Me.LBL_REFERENCIA.Size = New System.Drawing.Size(93, 19)
        Me.LBL_REFERENCIA.TabIndex = 613
        Me.LBL_REFERENCIA.Text = "Referencia: "
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'FRM_REFERENCIAS_TRASPASAR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(651, 449)
        Me.Controls.Add(Me.LBL_REFERENCIA)
        Me.Controls.Add(Me.TXT_STOCK2)
        Me.Controls.Add(Me.TXT_STOCK1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TXT_STOCK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GRID_VENDIDAS)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CMB_CENTRO2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CMB_CENTRO1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1024, 700)
        Me.MinimizeBox = False
        Me.Name = "FRM_REFERENCIAS_TRASPASAR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transferencia entre inventarios"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        CType(Me.GRID_VENDIDAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CMB_CENTRO1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CMB_CENTRO2 As System.Windows.Forms.ComboBox
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents GRID_VENDIDAS As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TXT_STOCK As System.Windows.Forms.TextBox
    Friend WithEvents TXT_STOCK1 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_STOCK2 As System.Windows.Forms.TextBox
    Friend WithEvents LBL_REFERENCIA As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
End Class
