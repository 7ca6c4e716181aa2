''' <summary>
''' Edits three settings stored with GetSetting/SaveSetting under application ZALVORIO, section
''' GENERAL: the documents folder, the region and the CHK_PASSWORD flag. Load checks
''' BLN_SEG(INT_BLNSEG.ADMIN) before filling the controls, the browse button only changes the text
''' box, and nothing is stored until CMD_GUARDAR writes all three keys and closes the form.
''' </summary>
Public Class FRM_CONFIGURACION

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub FRM_CONFIGURACION_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call ASIGNAR_COLOR_FORM(Me)
        If BLN_SEG(INT_BLNSEG.ADMIN) = False Then
            Call MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.", MsgBoxStyle.OkOnly)
            Me.Dispose()
            ' Stops here so that a disposed form never reads or shows any settings.
            Exit Sub
        End If

        Me.TXT_RUTA_DOCUMENTOS.Text = GetSetting("ZALVORIO", "GENERAL", "DOCUMENTOS", "")
        Me.CMB_REGION.Text = GetSetting("ZALVORIO", "GENERAL", "REGION", "")
        ' When no region has been saved yet, the empty default becomes "ESPAÑA PENINSULA".
        If Me.CMB_REGION.Text = "" Then Me.CMB_REGION.Text = "ESPAÑA PENINSULA"

        Me.CHK_PASSWORD.Checked = CType(LNG_FILTRO(GetSetting("ZALVORIO", "GENERAL", "PASSWORD", "")), Boolean)
    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        SaveSetting("ZALVORIO", "GENERAL", "DOCUMENTOS", Me.TXT_RUTA_DOCUMENTOS.Text)
        SaveSetting("ZALVORIO", "GENERAL", "REGION", Me.CMB_REGION.Text)
        ' The Boolean is saved as its string form, and Load reads it back through LNG_FILTRO.
        SaveSetting("ZALVORIO", "GENERAL", "PASSWORD", CStr(CHK_PASSWORD.Checked))
        Me.Dispose()
    End Sub

    Private Sub CMD_BUSCAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_BUSCAR.Click
        Dim FrmCarpetas As New System.Windows.Forms.FolderBrowserDialog
        FrmCarpetas.ShowNewFolderButton = True
        FrmCarpetas.Description = "Seleccione la carpeta para los documentos de cliente"
        ' If the dialog is cancelled, the current path stays as it is.
        If FrmCarpetas.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.TXT_RUTA_DOCUMENTOS.Text = FrmCarpetas.SelectedPath
        End If
    End Sub
End Class
