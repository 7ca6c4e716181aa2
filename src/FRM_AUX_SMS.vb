''' <summary>
''' A modal dialog for sending one SMS to a phone number. Callers open it through FICHA, which
''' optionally prefills the number and shows it modally. Load applies two permission flags before
''' showing the credit balance. Sending checks both fields, trims the message, and closes the dialog
''' only on success, so a failed send can be retried.
''' </summary>
Public Class FRM_AUX_SMS

    Private Sub CMD_SALIR_Click(sender As Object, e As EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub FRM_AUX_SMS_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Call ASIGNAR_COLOR_FORM(Me)

        ' Either failing check closes the dialog and ends Load, so the
        ' credit line below is skipped.
        If BLN_SEG(INT_BLNSEG.ENVIARPROMO) = False Or BLN_SEG(INT_BLNSEG.DATOSCLIENTES) = True Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If

        TXT_CREDITO_SMS.Text = LNG_CREDITO.ToString

    End Sub

    Public Sub FICHA(ByVal STR_TELEFONO As String)

        ' An empty number leaves the phone box as it is.
        If STR_TELEFONO <> "" Then
            TXT_TELEFONO.Text = STR_TELEFONO
        End If

        Me.ShowDialog()

    End Sub

    Private Sub TXT_MENSAJE_TextChanged(sender As Object, e As EventArgs) Handles TXT_MENSAJE.TextChanged

        ' Only counts down from 160, so 25 typed characters show "Quedan 135 caracteres".
        LBL_CARACTERES.Text = "Quedan " & CStr(160 - TXT_MENSAJE.Text.Length) & " caracteres"

    End Sub

    Private Sub CMD_CONFIGURACION_Click(sender As Object, e As EventArgs) Handles CMD_CONFIGURACION.Click

        FRM_SMS_CONFIGURACION.ShowDialog()

    End Sub

    Private Sub CMD_ENVIAR_Click(sender As Object, e As EventArgs) Handles CMD_ENVIAR.Click

        If VALIDAR_CONTROLES() = False Then Exit Sub

        ' Only the message is trimmed here; validation checked that the trimmed number isn't
        ' blank.
        If ENVIAR_SMS(TXT_TELEFONO.Text, TXT_MENSAJE.Text.Trim) = True Then

            MsgBox("ENVIO DE SMS FINALIZADO CON EXITO")
            Me.Dispose()

        Else
            MsgBox("ERROR EN EL ENVIO DE SMS. CONSULTE EL HISTORICO PARA OBTENER MAS DETALLES")

        End If

    End Sub

    ''' <summary>
    ''' Stops at the first blank field and focuses it for correction.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean

        If TXT_TELEFONO.Text.Trim = "" Then

            MsgBox("DEBE INTRODUCIR UN NUMERO DE TELEFONO")
            TXT_TELEFONO.Focus()
            Return False

        End If

        If TXT_MENSAJE.Text.Trim = "" Then

            MsgBox("INTRODUZCA EL MENSAJE")
            TXT_MENSAJE.Focus()
            Return False
        End If

        Return True

    End Function
End Class
