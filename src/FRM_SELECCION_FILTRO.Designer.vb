Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_SELECCION_FILTRO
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
        Me.TXT_NUMERO = New System.Windows.Forms.Label
        Me.TXT_REGISTROS = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.GRID = New System.Windows.Forms.DataGridView
        Me.Label2 = New System.Windows.Forms.Label
        Me.TXT_BUSCAR = New System.Windows.Forms.TextBox
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        CType(Me.GRID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TST_BOTONERA.SuspendLayout()
        Me.SuspendLayout()
        '
        'TXT_NUMERO
        '
        Me.TXT_NUMERO.AutoSize = True
        Me.TXT_NUMERO.BackColor = System.Drawing.Color.CornflowerBlue
        Me.TXT_NUMERO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_NUMERO.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_NUMERO.ForeColor = System.Drawing.Color.White
        Me.TXT_NUMERO.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TXT_NUMERO.Location = New System.Drawing.Point(706, 486)
        Me.TXT_NUMERO.Margin = New System.Windows.Forms.Padding(4)
        Me.TXT_NUMERO.Name = "TXT_NUMERO"
        Me.TXT_NUMERO.Size = New System.Drawing.Size(20, 21)
        Me.TXT_NUMERO.TabIndex = 218
        Me.TXT_NUMERO.Text = "0"
        Me.TXT_NUMERO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TXT_REGISTROS
        '
        Me.TXT_REGISTROS.AutoSize = True
        Me.TXT_REGISTROS.BackColor = System.Drawing.Color.CornflowerBlue
        Me.TXT_REGISTROS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_REGISTROS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_REGISTROS.ForeColor = System.Drawing.Color.White
        Me.TXT_REGISTROS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TXT_REGISTROS.Location = New System.Drawing.Point(506, 486)
        Me.TXT_REGISTROS.Margin = New System.Windows.Forms.Padding(4)
        Me.TXT_REGISTROS.Name = "TXT_REGISTROS"
        Me.TXT_REGISTROS.Size = New System.Drawing.Size(192, 21)
        Me.TXT_REGISTROS.TabIndex = 217
        Me.TXT_REGISTROS.Text = "NÚMERO DE REGISTROS"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(6, 57)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(718, 20)
        Me.TextBox2.TabIndex = 224
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "Seleccione un registro. Para salir sin seleccionar ningun registro presione la te" & _
            "cla ESC."
        '
        'GRID
        '
        Me.GRID.AllowUserToAddRows = False
        Me.GRID.AllowUserToDeleteRows = False
        Me.GRID.AllowUserToResizeColumns = False
        Me.GRID.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightYellow
        Me.GRID.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.GRID.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GRID.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.GRID.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GRID.DefaultCellStyle = DataGridViewCellStyle2
        Me.GRID.Location = New System.Drawing.Point(10, 120)
        Me.GRID.Margin = New System.Windows.Forms.Padding(4)
        Me.GRID.MultiSelect = False
        Me.GRID.Name = "GRID"
        Me.GRID.ReadOnly = True
        Me.GRID.RowHeadersVisible = False
        Me.GRID.RowHeadersWidth = 15
        Me.GRID.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GRID.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GRID.ShowEditingIcon = False
        Me.GRID.Size = New System.Drawing.Size(716, 358)
        Me.GRID.TabIndex = 225
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(3, 87)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 19)
        Me.Label2.TabIndex = 227
        Me.Label2.Text = "Buscar:"
        '
        'TXT_BUSCAR
        '
        Me.TXT_BUSCAR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_BUSCAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_BUSCAR.Location = New System.Drawing.Point(72, 85)
        Me.TXT_BUSCAR.Margin = New System.Windows.Forms.Padding(4)
        Me.TXT_BUSCAR.Name = "TXT_BUSCAR"
        Me.TXT_BUSCAR.Size = New System.Drawing.Size(654, 27)
        Me.TXT_BUSCAR.TabIndex = 226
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
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1536, 62)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.TST_BOTONERA.Size = New System.Drawing.Size(737, 43)
        Me.TST_BOTONERA.TabIndex = 228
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
        'FRM_SELECCION_FILTRO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(737, 514)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TXT_BUSCAR)
        Me.Controls.Add(Me.GRID)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TXT_NUMERO)
        Me.Controls.Add(Me.TXT_REGISTROS)
        Me.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_SELECCION_FILTRO"
        Me.Text = "Buscar"
        Me.TopMost = True
        CType(Me.GRID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TXT_NUMERO As System.Windows.Forms.Label
    Friend WithEvents TXT_REGISTROS As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents GRID As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TXT_BUSCAR As System.Windows.Forms.TextBox
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
End Class
