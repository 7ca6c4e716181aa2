''' <summary>
''' A modal dialog for sending one email: callers open it through FICHA, and the send button checks
''' the body and recipient, and warns on a blank subject, before passing the fields to ENVIAR_EMAIL.
''' </summary>
Public Class FRM_AUX_EMAIL

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Disposing the form ends the ShowDialog call made in FICHA and returns control to the
        ' caller.
        Me.Dispose()
    End Sub

    Private Sub FRM_AUX_EMAIL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)
    End Sub

    Public Sub FICHA(ByVal STR_EMAIL As String)
        ' An empty argument leaves TXT_PARA unchanged rather than clearing it.
        If STR_EMAIL <> "" Then TXT_PARA.Text = STR_EMAIL
        Me.ShowDialog()
    End Sub

    Private Sub CMD_CONFIGURACION_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_CONFIGURACION.Click
        FRM_SMS_CONFIGURACION.ShowDialog()
    End Sub

    Private Sub CMD_ENVIAR_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ENVIAR_2.Click

        'SE ENVIA A CONTINUACION EL EMAIL
        Dim STR_DESTINO1, STR_DESTINO2 As String
        STR_DESTINO1 = "" : STR_DESTINO2 = ""

        ' The body is trimmed, so whitespace-only text counts as empty; the recipient check below
        ' is not trimmed.
        If TXT_MENSAJE.Text.Trim = "" Then
            MsgBox("EL CUERPO DEL MENSAJE DE ESTE EMAIL ESTA VACÍO, NO SE PUEDE ENVIAR")
            TXT_MENSAJE.Focus()
            Exit Sub
        End If

        If TXT_PARA.Text = "" Then
            MsgBox("DEBE INTRODUCIR UN EMAIL DE CONTACTO")
            TXT_PARA.Focus()
            Exit Sub
        Else
            If COMPROBAR_MAIL(TXT_PARA.Text) = False Then
                MsgBox("DEBE INTRODUCIR UN EMAIL VALIDO")
                TXT_PARA.Focus()
                Exit Sub
            End If

        End If

        If TXT_ASUNTO.Text.Trim = "" Then
            ' A blank subject is only a warning; answering Yes continues the send.
            If MsgBox("ASUNTO DEL MENSAJE ESTA EN BLANCO. ¿DESEA CONTINUAR CON EL ENVÍO?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                TXT_ASUNTO.Focus()
                Exit Sub
            End If
        End If

        LBL_ENVIANDO.Visible = True
        Me.Cursor = Cursors.WaitCursor
        ' Lets the label and wait cursor repaint before ENVIAR_EMAIL blocks the UI thread.
        Application.DoEvents()

        If ENVIAR_EMAIL(TXT_PARA.Text, TXT_ASUNTO.Text, TXT_MENSAJE.Text, "", "", False, True) = True Then
            MsgBox("MENSAJE ENVIADO CON ÉXITO")
            Me.Dispose()
        Else
            ' On failure the form stays open with its fields intact, so the user can change
            ' settings and retry.
            MsgBox("EL MENSAJE NO SE PUDO ENVIAR. REVISE SU CONEXIÓN A INTERNET Y LOS PARAMETROS DE CONFIGURACION.")
        End If

        LBL_ENVIANDO.Visible = False
        Me.Cursor = Cursors.Default


    End Sub

End Class
