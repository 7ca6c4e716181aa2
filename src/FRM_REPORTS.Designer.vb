<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_REPORTS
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
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.CMD_IMPRIMIR = New System.Windows.Forms.ToolStripButton
        Me.PNL_CABECERA = New System.Windows.Forms.Panel
        Me.LBL_TITULO = New System.Windows.Forms.Label
        Me.LBL_EMPRESA = New System.Windows.Forms.Label
        Me.PIC_LOGO = New System.Windows.Forms.PictureBox
        Me.GRID_REPORT = New System.Windows.Forms.DataGridView
        Me.GRID_LINEAS = New System.Windows.Forms.DataGridView
        Me.TST_BOTONERA.SuspendLayout()
        Me.PNL_CABECERA.SuspendLayout()
        CType(Me.PIC_LOGO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GRID_REPORT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GRID_LINEAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_IMPRIMIR})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(900, 25)
        Me.TST_BOTONERA.TabIndex = 0
        '
        'CMD_SALIR
        '
        Me.CMD_SALIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_SALIR.Name = "CMD_SALIR"
        Me.CMD_SALIR.Size = New System.Drawing.Size(40, 22)
        Me.CMD_SALIR.Text = "Salir"
        '
        'CMD_IMPRIMIR
        '
        Me.CMD_IMPRIMIR.Name = "CMD_IMPRIMIR"
        Me.CMD_IMPRIMIR.Size = New System.Drawing.Size(60, 22)
        Me.CMD_IMPRIMIR.Text = "Imprimir"
        '
        'PNL_CABECERA
        '
        Me.PNL_CABECERA.Controls.Add(Me.LBL_TITULO)
        Me.PNL_CABECERA.Controls.Add(Me.LBL_EMPRESA)
        Me.PNL_CABECERA.Controls.Add(Me.PIC_LOGO)
        Me.PNL_CABECERA.Dock = System.Windows.Forms.DockStyle.Top
        Me.PNL_CABECERA.Location = New System.Drawing.Point(0, 25)
        Me.PNL_CABECERA.Name = "PNL_CABECERA"
        Me.PNL_CABECERA.Size = New System.Drawing.Size(900, 110)
        Me.PNL_CABECERA.TabIndex = 1
        '
        'LBL_TITULO
        '
        Me.LBL_TITULO.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LBL_TITULO.Location = New System.Drawing.Point(12, 80)
        Me.LBL_TITULO.Name = "LBL_TITULO"
        Me.LBL_TITULO.Size = New System.Drawing.Size(780, 24)
        Me.LBL_TITULO.TabIndex = 2
        '
        'LBL_EMPRESA
        '
        Me.LBL_EMPRESA.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LBL_EMPRESA.Location = New System.Drawing.Point(12, 8)
        Me.LBL_EMPRESA.Name = "LBL_EMPRESA"
        Me.LBL_EMPRESA.Size = New System.Drawing.Size(700, 70)
        Me.LBL_EMPRESA.TabIndex = 1
        '
        'PIC_LOGO
        '
        Me.PIC_LOGO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PIC_LOGO.Location = New System.Drawing.Point(796, 6)
        Me.PIC_LOGO.Name = "PIC_LOGO"
        Me.PIC_LOGO.Size = New System.Drawing.Size(96, 96)
        Me.PIC_LOGO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PIC_LOGO.TabIndex = 0
        Me.PIC_LOGO.TabStop = False
        '
        'GRID_REPORT
        '
        Me.GRID_REPORT.AllowUserToAddRows = False
        Me.GRID_REPORT.AllowUserToDeleteRows = False
        Me.GRID_REPORT.BackgroundColor = System.Drawing.Color.White
        Me.GRID_REPORT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GRID_REPORT.Location = New System.Drawing.Point(0, 135)
        Me.GRID_REPORT.Name = "GRID_REPORT"
        Me.GRID_REPORT.ReadOnly = True
        Me.GRID_REPORT.RowHeadersVisible = False
        Me.GRID_REPORT.Size = New System.Drawing.Size(900, 265)
        Me.GRID_REPORT.TabIndex = 2
        '
        'GRID_LINEAS
        '
        Me.GRID_LINEAS.AllowUserToAddRows = False
        Me.GRID_LINEAS.AllowUserToDeleteRows = False
        Me.GRID_LINEAS.BackgroundColor = System.Drawing.Color.White
        Me.GRID_LINEAS.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GRID_LINEAS.Location = New System.Drawing.Point(0, 400)
        Me.GRID_LINEAS.Name = "GRID_LINEAS"
        Me.GRID_LINEAS.ReadOnly = True
        Me.GRID_LINEAS.RowHeadersVisible = False
        Me.GRID_LINEAS.Size = New System.Drawing.Size(900, 200)
        Me.GRID_LINEAS.TabIndex = 3
        '
        'FRM_REPORTS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.GRID_REPORT)
        Me.Controls.Add(Me.GRID_LINEAS)
        Me.Controls.Add(Me.PNL_CABECERA)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.Name = "FRM_REPORTS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LISTADOS"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.PNL_CABECERA.ResumeLayout(False)
        CType(Me.PIC_LOGO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GRID_REPORT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GRID_LINEAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_IMPRIMIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents PNL_CABECERA As System.Windows.Forms.Panel
    Friend WithEvents LBL_TITULO As System.Windows.Forms.Label
    Friend WithEvents LBL_EMPRESA As System.Windows.Forms.Label
    Friend WithEvents PIC_LOGO As System.Windows.Forms.PictureBox
    Friend WithEvents GRID_REPORT As System.Windows.Forms.DataGridView
    Friend WithEvents GRID_LINEAS As System.Windows.Forms.DataGridView
End Class
