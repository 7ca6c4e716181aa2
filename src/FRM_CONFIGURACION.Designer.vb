<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_CONFIGURACION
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
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.TXT_RUTA_DOCUMENTOS = New System.Windows.Forms.TextBox
        Me.CMD_BUSCAR = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.CMB_REGION = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CMB_IDIOMA = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TXT_MONEDA = New System.Windows.Forms.TextBox
        Me.CHK_PASSWORD = New System.Windows.Forms.CheckBox
        Me.TST_BOTONERA.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(9, 55)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(363, 25)
        Me.TextBox2.TabIndex = 546
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "Configure los parametros generales del programa"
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
        Me.TST_BOTONERA.Size = New System.Drawing.Size(687, 43)
        Me.TST_BOTONERA.TabIndex = 14
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(214, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(15, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(138, 19)
        Me.Label2.TabIndex = 626
        Me.Label2.Text = "Ruta documentos:"
        '
        'TXT_RUTA_DOCUMENTOS
        '
        Me.TXT_RUTA_DOCUMENTOS.AcceptsTab = True
        Me.TXT_RUTA_DOCUMENTOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_RUTA_DOCUMENTOS.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_RUTA_DOCUMENTOS.Location = New System.Drawing.Point(154, 97)
        Me.TXT_RUTA_DOCUMENTOS.MaxLength = 32767
        Me.TXT_RUTA_DOCUMENTOS.Name = "TXT_RUTA_DOCUMENTOS"
        Me.TXT_RUTA_DOCUMENTOS.Size = New System.Drawing.Size(404, 27)
        Me.TXT_RUTA_DOCUMENTOS.TabIndex = 3
        '
        'CMD_BUSCAR
        '
        Me.CMD_BUSCAR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_BUSCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_BUSCAR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_BUSCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_BUSCAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_BUSCAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_BUSCAR.Image = My.Resources.Iconos.Buscar_16X16
        Me.CMD_BUSCAR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMD_BUSCAR.Location = New System.Drawing.Point(564, 94)
        Me.CMD_BUSCAR.Name = "CMD_BUSCAR"
        Me.CMD_BUSCAR.Size = New System.Drawing.Size(111, 32)
        Me.CMD_BUSCAR.TabIndex = 650
        Me.CMD_BUSCAR.TabStop = False
        Me.CMD_BUSCAR.Text = "Buscar"
        Me.CMD_BUSCAR.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(43, 133)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 19)
        Me.Label6.TabIndex = 652
        Me.Label6.Text = "Region / Pais:"
        '
        'CMB_REGION
        '
        Me.CMB_REGION.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMB_REGION.FormattingEnabled = True
        Me.CMB_REGION.Items.AddRange(New Object() {"ESPAÑA PENINSULA", "ISLAS CANARIAS"})
        Me.CMB_REGION.Location = New System.Drawing.Point(154, 130)
        Me.CMB_REGION.Name = "CMB_REGION"
        Me.CMB_REGION.Size = New System.Drawing.Size(404, 27)
        Me.CMB_REGION.TabIndex = 651
        Me.CMB_REGION.Text = "ESPAÑA PENINSULA"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(20, 166)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 19)
        Me.Label1.TabIndex = 654
        Me.Label1.Text = "Idioma del ticket:"
        '
        'CMB_IDIOMA
        '
        Me.CMB_IDIOMA.Enabled = False
        Me.CMB_IDIOMA.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMB_IDIOMA.FormattingEnabled = True
        Me.CMB_IDIOMA.Items.AddRange(New Object() {"CASTELLANO", "CATALÀ", "EUSKERA", "GALEGO"})
        Me.CMB_IDIOMA.Location = New System.Drawing.Point(154, 163)
        Me.CMB_IDIOMA.Name = "CMB_IDIOMA"
        Me.CMB_IDIOMA.Size = New System.Drawing.Size(192, 27)
        Me.CMB_IDIOMA.TabIndex = 653
        Me.CMB_IDIOMA.Tag = ""
        Me.CMB_IDIOMA.Text = "CASTELLANO"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(360, 167)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(133, 19)
        Me.Label3.TabIndex = 656
        Me.Label3.Text = "Símbolo Moneda:"
        '
        'TXT_MONEDA
        '
        Me.TXT_MONEDA.AcceptsTab = True
        Me.TXT_MONEDA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_MONEDA.Enabled = False
        Me.TXT_MONEDA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXT_MONEDA.Location = New System.Drawing.Point(495, 163)
        Me.TXT_MONEDA.MaxLength = 1
        Me.TXT_MONEDA.Name = "TXT_MONEDA"
        Me.TXT_MONEDA.Size = New System.Drawing.Size(63, 27)
        Me.TXT_MONEDA.TabIndex = 655
        Me.TXT_MONEDA.Text = "€"
        '
        'CHK_PASSWORD
        '
        Me.CHK_PASSWORD.AutoSize = True
        Me.CHK_PASSWORD.BackColor = System.Drawing.Color.Transparent
        Me.CHK_PASSWORD.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CHK_PASSWORD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CHK_PASSWORD.Location = New System.Drawing.Point(24, 196)
        Me.CHK_PASSWORD.Name = "CHK_PASSWORD"
        Me.CHK_PASSWORD.Size = New System.Drawing.Size(409, 23)
        Me.CHK_PASSWORD.TabIndex = 657
        Me.CHK_PASSWORD.TabStop = False
        Me.CHK_PASSWORD.Text = "Pedir usuario/password cada 3 minutos de inactividad"
        Me.CHK_PASSWORD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHK_PASSWORD.UseVisualStyleBackColor = False
        '
        'FRM_CONFIGURACION
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(687, 242)
        Me.ControlBox = False
        Me.Controls.Add(Me.CHK_PASSWORD)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TXT_MONEDA)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CMB_IDIOMA)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CMB_REGION)
        Me.Controls.Add(Me.CMD_BUSCAR)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TXT_RUTA_DOCUMENTOS)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_CONFIGURACION"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configuracion General"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TXT_RUTA_DOCUMENTOS As System.Windows.Forms.TextBox
    Friend WithEvents CMD_BUSCAR As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CMB_REGION As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CMB_IDIOMA As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TXT_MONEDA As System.Windows.Forms.TextBox
    Friend WithEvents CHK_PASSWORD As System.Windows.Forms.CheckBox
End Class
