<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_COBROS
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
        Me.components = New System.ComponentModel.Container
        Me.TXT_IMPORTE = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TXT_METALICO = New System.Windows.Forms.TextBox
        Me.LBL_METALICO = New System.Windows.Forms.Label
        Me.TXT_CAMBIO = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.PNL_TACTIL = New System.Windows.Forms.Panel
        Me.CMD_DEL = New System.Windows.Forms.Button
        Me.CMD_COLON = New System.Windows.Forms.Button
        Me.CMD_0 = New System.Windows.Forms.Button
        Me.CMD_9 = New System.Windows.Forms.Button
        Me.CMD_8 = New System.Windows.Forms.Button
        Me.CMD_7 = New System.Windows.Forms.Button
        Me.CMD_6 = New System.Windows.Forms.Button
        Me.CMD_5 = New System.Windows.Forms.Button
        Me.CMD_4 = New System.Windows.Forms.Button
        Me.CMD_3 = New System.Windows.Forms.Button
        Me.CMD_2 = New System.Windows.Forms.Button
        Me.CMD_1 = New System.Windows.Forms.Button
        Me.CMD_CONTINUAR = New System.Windows.Forms.Button
        Me.CMD_SALIR = New System.Windows.Forms.Button
        Me.LBL_TARJETA = New System.Windows.Forms.Label
        Me.TXT_TARJETA = New System.Windows.Forms.TextBox
        Me.LBL_VALE = New System.Windows.Forms.Label
        Me.TXT_VALE = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TXT_BANCO = New System.Windows.Forms.TextBox
        Me.TXT_PAYPAL = New System.Windows.Forms.TextBox
        Me.CMD_VALE_COMPRA = New System.Windows.Forms.Button
        Me.LBL_BANCO = New System.Windows.Forms.Label
        Me.LBL_PAYPAL = New System.Windows.Forms.Label
        Me.PNL_TACTIL.SuspendLayout()
        Me.SuspendLayout()
        '
        'TXT_IMPORTE
        '
        Me.TXT_IMPORTE.BackColor = System.Drawing.Color.Ivory
        Me.TXT_IMPORTE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_IMPORTE.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_IMPORTE.Location = New System.Drawing.Point(90, 20)
        Me.TXT_IMPORTE.MaxLength = 12
        Me.TXT_IMPORTE.Name = "TXT_IMPORTE"
        Me.TXT_IMPORTE.ReadOnly = True
        Me.TXT_IMPORTE.Size = New System.Drawing.Size(200, 26)
        Me.TXT_IMPORTE.TabIndex = 0
        Me.TXT_IMPORTE.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 19)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Importe"
        '
        'TXT_METALICO
        '
        Me.TXT_METALICO.BackColor = System.Drawing.Color.White
        Me.TXT_METALICO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_METALICO.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_METALICO.Location = New System.Drawing.Point(90, 115)
        Me.TXT_METALICO.MaxLength = 12
        Me.TXT_METALICO.Name = "TXT_METALICO"
        Me.TXT_METALICO.Size = New System.Drawing.Size(200, 26)
        Me.TXT_METALICO.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.TXT_METALICO, "Introduzca el importe que el cliente le entrega en Metálico")
        '
        'LBL_METALICO
        '
        Me.LBL_METALICO.AutoSize = True
        Me.LBL_METALICO.BackColor = System.Drawing.Color.Transparent
        Me.LBL_METALICO.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LBL_METALICO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_METALICO.Location = New System.Drawing.Point(16, 118)
        Me.LBL_METALICO.Margin = New System.Windows.Forms.Padding(3)
        Me.LBL_METALICO.Name = "LBL_METALICO"
        Me.LBL_METALICO.Size = New System.Drawing.Size(56, 17)
        Me.LBL_METALICO.TabIndex = 40
        Me.LBL_METALICO.Text = "Metalico"
        '
        'TXT_CAMBIO
        '
        Me.TXT_CAMBIO.BackColor = System.Drawing.Color.Ivory
        Me.TXT_CAMBIO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CAMBIO.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_CAMBIO.Location = New System.Drawing.Point(90, 52)
        Me.TXT_CAMBIO.MaxLength = 12
        Me.TXT_CAMBIO.Name = "TXT_CAMBIO"
        Me.TXT_CAMBIO.ReadOnly = True
        Me.TXT_CAMBIO.Size = New System.Drawing.Size(88, 26)
        Me.TXT_CAMBIO.TabIndex = 1
        Me.TXT_CAMBIO.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(19, 56)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 19)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Cambio"
        '
        'PNL_TACTIL
        '
        Me.PNL_TACTIL.BackColor = System.Drawing.Color.CornflowerBlue
        Me.PNL_TACTIL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PNL_TACTIL.Controls.Add(Me.CMD_DEL)
        Me.PNL_TACTIL.Controls.Add(Me.CMD_COLON)
        Me.PNL_TACTIL.Controls.Add(Me.CMD_0)
        Me.PNL_TACTIL.Controls.Add(Me.CMD_9)
        Me.PNL_TACTIL.Controls.Add(Me.CMD_8)
        Me.PNL_TACTIL.Controls.Add(Me.CMD_7)
        Me.PNL_TACTIL.Controls.Add(Me.CMD_6)
        Me.PNL_TACTIL.Controls.Add(Me.CMD_5)
        Me.PNL_TACTIL.Controls.Add(Me.CMD_4)
        Me.PNL_TACTIL.Controls.Add(Me.CMD_3)
        Me.PNL_TACTIL.Controls.Add(Me.CMD_2)
        Me.PNL_TACTIL.Controls.Add(Me.CMD_1)
        Me.PNL_TACTIL.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.PNL_TACTIL.Location = New System.Drawing.Point(311, -1)
        Me.PNL_TACTIL.Name = "PNL_TACTIL"
        Me.PNL_TACTIL.Size = New System.Drawing.Size(185, 354)
        Me.PNL_TACTIL.TabIndex = 7
        '
        'CMD_DEL
        '
        Me.CMD_DEL.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_DEL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_DEL.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_DEL.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Azure
        Me.CMD_DEL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DEL.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_DEL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_DEL.Location = New System.Drawing.Point(93, 290)
        Me.CMD_DEL.Name = "CMD_DEL"
        Me.CMD_DEL.Size = New System.Drawing.Size(75, 48)
        Me.CMD_DEL.TabIndex = 11
        Me.CMD_DEL.TabStop = False
        Me.CMD_DEL.Text = "<- DEL"
        Me.CMD_DEL.UseVisualStyleBackColor = True
        '
        'CMD_COLON
        '
        Me.CMD_COLON.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_COLON.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_COLON.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_COLON.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Azure
        Me.CMD_COLON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_COLON.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_COLON.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_COLON.Location = New System.Drawing.Point(93, 234)
        Me.CMD_COLON.Name = "CMD_COLON"
        Me.CMD_COLON.Size = New System.Drawing.Size(75, 48)
        Me.CMD_COLON.TabIndex = 9
        Me.CMD_COLON.TabStop = False
        Me.CMD_COLON.Text = "."
        Me.CMD_COLON.UseVisualStyleBackColor = True
        '
        'CMD_0
        '
        Me.CMD_0.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_0.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_0.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Azure
        Me.CMD_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_0.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_0.Location = New System.Drawing.Point(12, 290)
        Me.CMD_0.Name = "CMD_0"
        Me.CMD_0.Size = New System.Drawing.Size(75, 48)
        Me.CMD_0.TabIndex = 10
        Me.CMD_0.TabStop = False
        Me.CMD_0.Text = "0"
        Me.CMD_0.UseVisualStyleBackColor = True
        '
        'CMD_9
        '
        Me.CMD_9.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_9.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_9.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Azure
        Me.CMD_9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_9.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_9.Location = New System.Drawing.Point(12, 234)
        Me.CMD_9.Name = "CMD_9"
        Me.CMD_9.Size = New System.Drawing.Size(75, 48)
        Me.CMD_9.TabIndex = 8
        Me.CMD_9.TabStop = False
        Me.CMD_9.Text = "9"
        Me.CMD_9.UseVisualStyleBackColor = True
        '
        'CMD_8
        '
        Me.CMD_8.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_8.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Azure
        Me.CMD_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_8.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_8.Location = New System.Drawing.Point(93, 179)
        Me.CMD_8.Name = "CMD_8"
        Me.CMD_8.Size = New System.Drawing.Size(75, 48)
        Me.CMD_8.TabIndex = 7
        Me.CMD_8.TabStop = False
        Me.CMD_8.Text = "8"
        Me.CMD_8.UseVisualStyleBackColor = True
        '
        'CMD_7
        '
        Me.CMD_7.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_7.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Azure
        Me.CMD_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_7.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_7.Location = New System.Drawing.Point(12, 179)
        Me.CMD_7.Name = "CMD_7"
        Me.CMD_7.Size = New System.Drawing.Size(75, 48)
        Me.CMD_7.TabIndex = 6
        Me.CMD_7.TabStop = False
        Me.CMD_7.Text = "7"
        Me.CMD_7.UseVisualStyleBackColor = True
        '
        'CMD_6
        '
        Me.CMD_6.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_6.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Azure
        Me.CMD_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_6.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_6.Location = New System.Drawing.Point(93, 124)
        Me.CMD_6.Name = "CMD_6"
        Me.CMD_6.Size = New System.Drawing.Size(75, 48)
        Me.CMD_6.TabIndex = 5
        Me.CMD_6.TabStop = False
        Me.CMD_6.Text = "6"
        Me.CMD_6.UseVisualStyleBackColor = True
        '
        'CMD_5
        '
        Me.CMD_5.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_5.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Azure
        Me.CMD_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_5.Location = New System.Drawing.Point(12, 124)
        Me.CMD_5.Name = "CMD_5"
        Me.CMD_5.Size = New System.Drawing.Size(75, 48)
        Me.CMD_5.TabIndex = 4
        Me.CMD_5.TabStop = False
        Me.CMD_5.Text = "5"
        Me.CMD_5.UseVisualStyleBackColor = True
        '
        'CMD_4
        '
        Me.CMD_4.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_4.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Azure
        Me.CMD_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_4.Location = New System.Drawing.Point(93, 70)
        Me.CMD_4.Name = "CMD_4"
        Me.CMD_4.Size = New System.Drawing.Size(75, 48)
        Me.CMD_4.TabIndex = 3
        Me.CMD_4.TabStop = False
        Me.CMD_4.Text = "4"
        Me.CMD_4.UseVisualStyleBackColor = True
        '
        'CMD_3
        '
        Me.CMD_3.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_3.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Azure
        Me.CMD_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_3.Location = New System.Drawing.Point(12, 70)
        Me.CMD_3.Name = "CMD_3"
        Me.CMD_3.Size = New System.Drawing.Size(75, 48)
        Me.CMD_3.TabIndex = 2
        Me.CMD_3.TabStop = False
        Me.CMD_3.Text = "3"
        Me.CMD_3.UseVisualStyleBackColor = True
        '
        'CMD_2
        '
        Me.CMD_2.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_2.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Azure
        Me.CMD_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_2.Location = New System.Drawing.Point(93, 16)
        Me.CMD_2.Name = "CMD_2"
        Me.CMD_2.Size = New System.Drawing.Size(75, 48)
        Me.CMD_2.TabIndex = 1
        Me.CMD_2.TabStop = False
        Me.CMD_2.Text = "2"
        Me.CMD_2.UseVisualStyleBackColor = True
        '
        'CMD_1
        '
        Me.CMD_1.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_1.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Azure
        Me.CMD_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_1.Location = New System.Drawing.Point(12, 16)
        Me.CMD_1.Name = "CMD_1"
        Me.CMD_1.Size = New System.Drawing.Size(75, 48)
        Me.CMD_1.TabIndex = 0
        Me.CMD_1.TabStop = False
        Me.CMD_1.Text = "1"
        Me.CMD_1.UseVisualStyleBackColor = True
        '
        'CMD_CONTINUAR
        '
        Me.CMD_CONTINUAR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_CONTINUAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_CONTINUAR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_CONTINUAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Azure
        Me.CMD_CONTINUAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_CONTINUAR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_CONTINUAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_CONTINUAR.Image = My.Resources.Iconos._13_Guardar
        Me.CMD_CONTINUAR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMD_CONTINUAR.Location = New System.Drawing.Point(16, 291)
        Me.CMD_CONTINUAR.Name = "CMD_CONTINUAR"
        Me.CMD_CONTINUAR.Size = New System.Drawing.Size(146, 50)
        Me.CMD_CONTINUAR.TabIndex = 5
        Me.CMD_CONTINUAR.TabStop = False
        Me.CMD_CONTINUAR.Text = "Continuar"
        Me.CMD_CONTINUAR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CMD_CONTINUAR.UseVisualStyleBackColor = True
        '
        'CMD_SALIR
        '
        Me.CMD_SALIR.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_SALIR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_SALIR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_SALIR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Azure
        Me.CMD_SALIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_SALIR.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_SALIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_SALIR.Image = My.Resources.Iconos._37_Salir
        Me.CMD_SALIR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMD_SALIR.Location = New System.Drawing.Point(168, 291)
        Me.CMD_SALIR.Name = "CMD_SALIR"
        Me.CMD_SALIR.Size = New System.Drawing.Size(122, 50)
        Me.CMD_SALIR.TabIndex = 6
        Me.CMD_SALIR.TabStop = False
        Me.CMD_SALIR.Text = "Salir"
        Me.CMD_SALIR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CMD_SALIR.UseVisualStyleBackColor = True
        '
        'LBL_TARJETA
        '
        Me.LBL_TARJETA.AutoSize = True
        Me.LBL_TARJETA.BackColor = System.Drawing.Color.Transparent
        Me.LBL_TARJETA.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LBL_TARJETA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_TARJETA.Location = New System.Drawing.Point(16, 150)
        Me.LBL_TARJETA.Margin = New System.Windows.Forms.Padding(3)
        Me.LBL_TARJETA.Name = "LBL_TARJETA"
        Me.LBL_TARJETA.Size = New System.Drawing.Size(51, 17)
        Me.LBL_TARJETA.TabIndex = 42
        Me.LBL_TARJETA.Text = "Tarjeta"
        '
        'TXT_TARJETA
        '
        Me.TXT_TARJETA.BackColor = System.Drawing.Color.White
        Me.TXT_TARJETA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TARJETA.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_TARJETA.Location = New System.Drawing.Point(90, 147)
        Me.TXT_TARJETA.MaxLength = 12
        Me.TXT_TARJETA.Name = "TXT_TARJETA"
        Me.TXT_TARJETA.Size = New System.Drawing.Size(200, 26)
        Me.TXT_TARJETA.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.TXT_TARJETA, "Introduzca el importe pasado por la tarjeta")
        '
        'LBL_VALE
        '
        Me.LBL_VALE.AutoSize = True
        Me.LBL_VALE.BackColor = System.Drawing.Color.Transparent
        Me.LBL_VALE.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LBL_VALE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_VALE.Location = New System.Drawing.Point(16, 182)
        Me.LBL_VALE.Margin = New System.Windows.Forms.Padding(3)
        Me.LBL_VALE.Name = "LBL_VALE"
        Me.LBL_VALE.Size = New System.Drawing.Size(32, 17)
        Me.LBL_VALE.TabIndex = 44
        Me.LBL_VALE.Text = "Vale"
        '
        'TXT_VALE
        '
        Me.TXT_VALE.BackColor = System.Drawing.Color.White
        Me.TXT_VALE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_VALE.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_VALE.Location = New System.Drawing.Point(90, 179)
        Me.TXT_VALE.MaxLength = 12
        Me.TXT_VALE.Name = "TXT_VALE"
        Me.TXT_VALE.Size = New System.Drawing.Size(200, 26)
        Me.TXT_VALE.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.TXT_VALE, "Introduzca el importe del vale si el cliente le entrega un vale de compra")
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 6000
        Me.ToolTip1.BackColor = System.Drawing.Color.Yellow
        Me.ToolTip1.InitialDelay = 1
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'TXT_BANCO
        '
        Me.TXT_BANCO.BackColor = System.Drawing.Color.White
        Me.TXT_BANCO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_BANCO.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_BANCO.Location = New System.Drawing.Point(90, 211)
        Me.TXT_BANCO.MaxLength = 12
        Me.TXT_BANCO.Name = "TXT_BANCO"
        Me.TXT_BANCO.Size = New System.Drawing.Size(200, 26)
        Me.TXT_BANCO.TabIndex = 46
        Me.ToolTip1.SetToolTip(Me.TXT_BANCO, "Introduzca el importe del vale si el cliente le entrega un vale de compra")
        '
        'TXT_PAYPAL
        '
        Me.TXT_PAYPAL.BackColor = System.Drawing.Color.White
        Me.TXT_PAYPAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PAYPAL.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_PAYPAL.Location = New System.Drawing.Point(90, 243)
        Me.TXT_PAYPAL.MaxLength = 12
        Me.TXT_PAYPAL.Name = "TXT_PAYPAL"
        Me.TXT_PAYPAL.Size = New System.Drawing.Size(200, 26)
        Me.TXT_PAYPAL.TabIndex = 48
        Me.ToolTip1.SetToolTip(Me.TXT_PAYPAL, "Introduzca el importe del vale si el cliente le entrega un vale de compra")
        '
        'CMD_VALE_COMPRA
        '
        Me.CMD_VALE_COMPRA.BackgroundImage = My.Resources.Iconos.button2
        Me.CMD_VALE_COMPRA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_VALE_COMPRA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_VALE_COMPRA.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_VALE_COMPRA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_VALE_COMPRA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_VALE_COMPRA.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.CMD_VALE_COMPRA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CMD_VALE_COMPRA.Location = New System.Drawing.Point(187, 53)
        Me.CMD_VALE_COMPRA.Name = "CMD_VALE_COMPRA"
        Me.CMD_VALE_COMPRA.Size = New System.Drawing.Size(103, 33)
        Me.CMD_VALE_COMPRA.TabIndex = 45
        Me.CMD_VALE_COMPRA.Text = "Impr. Vale"
        Me.CMD_VALE_COMPRA.UseVisualStyleBackColor = True
        '
        'LBL_BANCO
        '
        Me.LBL_BANCO.AutoSize = True
        Me.LBL_BANCO.BackColor = System.Drawing.Color.Transparent
        Me.LBL_BANCO.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LBL_BANCO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_BANCO.Location = New System.Drawing.Point(16, 214)
        Me.LBL_BANCO.Margin = New System.Windows.Forms.Padding(3)
        Me.LBL_BANCO.Name = "LBL_BANCO"
        Me.LBL_BANCO.Size = New System.Drawing.Size(46, 17)
        Me.LBL_BANCO.TabIndex = 47
        Me.LBL_BANCO.Text = "Banco"
        '
        'LBL_PAYPAL
        '
        Me.LBL_PAYPAL.AutoSize = True
        Me.LBL_PAYPAL.BackColor = System.Drawing.Color.Transparent
        Me.LBL_PAYPAL.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LBL_PAYPAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBL_PAYPAL.Location = New System.Drawing.Point(16, 246)
        Me.LBL_PAYPAL.Margin = New System.Windows.Forms.Padding(3)
        Me.LBL_PAYPAL.Name = "LBL_PAYPAL"
        Me.LBL_PAYPAL.Size = New System.Drawing.Size(48, 17)
        Me.LBL_PAYPAL.TabIndex = 49
        Me.LBL_PAYPAL.Text = "Paypal"
        '
        'FRM_COBROS
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(492, 351)
        Me.ControlBox = False
        Me.Controls.Add(Me.LBL_PAYPAL)
        Me.Controls.Add(Me.TXT_PAYPAL)
        Me.Controls.Add(Me.LBL_BANCO)
        Me.Controls.Add(Me.TXT_BANCO)
        Me.Controls.Add(Me.CMD_VALE_COMPRA)
        Me.Controls.Add(Me.LBL_VALE)
        Me.Controls.Add(Me.TXT_VALE)
        Me.Controls.Add(Me.LBL_TARJETA)
        Me.Controls.Add(Me.TXT_TARJETA)
        Me.Controls.Add(Me.CMD_SALIR)
        Me.Controls.Add(Me.CMD_CONTINUAR)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LBL_METALICO)
        Me.Controls.Add(Me.TXT_CAMBIO)
        Me.Controls.Add(Me.TXT_METALICO)
        Me.Controls.Add(Me.PNL_TACTIL)
        Me.Controls.Add(Me.TXT_IMPORTE)
        Me.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_COBROS"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cobros"
        Me.TopMost = True
        Me.PNL_TACTIL.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TXT_IMPORTE As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TXT_METALICO As System.Windows.Forms.TextBox
    Friend WithEvents LBL_METALICO As System.Windows.Forms.Label
    Friend WithEvents TXT_CAMBIO As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PNL_TACTIL As System.Windows.Forms.Panel
    Friend WithEvents CMD_CONTINUAR As System.Windows.Forms.Button
    Friend WithEvents CMD_SALIR As System.Windows.Forms.Button
    Friend WithEvents CMD_COLON As System.Windows.Forms.Button
    Friend WithEvents CMD_0 As System.Windows.Forms.Button
    Friend WithEvents CMD_9 As System.Windows.Forms.Button
    Friend WithEvents CMD_8 As System.Windows.Forms.Button
    Friend WithEvents CMD_7 As System.Windows.Forms.Button
    Friend WithEvents CMD_6 As System.Windows.Forms.Button
    Friend WithEvents CMD_5 As System.Windows.Forms.Button
    Friend WithEvents CMD_4 As System.Windows.Forms.Button
    Friend WithEvents CMD_3 As System.Windows.Forms.Button
    Friend WithEvents CMD_2 As System.Windows.Forms.Button
    Friend WithEvents CMD_1 As System.Windows.Forms.Button
    Friend WithEvents CMD_DEL As System.Windows.Forms.Button
    Friend WithEvents LBL_TARJETA As System.Windows.Forms.Label
    Friend WithEvents TXT_TARJETA As System.Windows.Forms.TextBox
    Friend WithEvents LBL_VALE As System.Windows.Forms.Label
    Friend WithEvents TXT_VALE As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CMD_VALE_COMPRA As System.Windows.Forms.Button
    Friend WithEvents LBL_BANCO As System.Windows.Forms.Label
    Friend WithEvents TXT_BANCO As System.Windows.Forms.TextBox
    Friend WithEvents LBL_PAYPAL As System.Windows.Forms.Label
    Friend WithEvents TXT_PAYPAL As System.Windows.Forms.TextBox
End Class
