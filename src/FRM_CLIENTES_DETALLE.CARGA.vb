' A modal form for viewing, editing or creating one client record, keyed by the shared fields
' INT_ACCION (1 edits, 2 inserts) and LID_LOCAL (the current client id). Callers open it through
' Ficha, which sets both fields, clears the controls, loads or prepares a record and then calls
' ShowDialog, which raises Load. Load reads the BLN_SEG permissions to hide or disable controls.
' While editing, PageUp and PageDown move LID_LOCAL to the neighbouring client and reload the
' controls in place.
Partial Public Class FRM_CLIENTES_DETALLE
    Inherits System.Windows.Forms.Form

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim SQL As String = ""

        ' Key navigation works only in edit mode with a current id, and every other case falls
        ' through to normal key handling.
        If INT_ACCION <> 1 Or LID_LOCAL = 0 Then
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If

        ' For key messages, WParam holds the virtual key code, so it matches the Keys values
        ' directly.
        Select Case msg.WParam.ToInt32
            Case Keys.PageUp
                ' This picks the nearest lower id among non-deleted clients of the same
                ' ID_USUARIO. For example, with ids 12, 30 and 40 and LID_LOCAL 40, it returns 30.
                SQL = "SELECT TOP 1 ID FROM TBL_CLIENTES WHERE ELIMINADO = 0 AND ID < " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY ID DESC"
                Dim LID_ANTERIOR As Long = MOD_ACCESO_DATOS.LNG_SCALAR(SQL, "", "")
                ' A result that is not a positive id below the current one leaves the shown record
                ' unchanged.
                If LID_ANTERIOR < LID_LOCAL And LID_ANTERIOR > 0 Then
                    LID_LOCAL = LID_ANTERIOR
                    LIMPIAR()
                    CARGAR(LID_ANTERIOR)
                End If
                ' True consumes the key even when no neighbour exists, so the focused control
                ' never receives PageUp.
                Return True
            Case Keys.PageDown
                ' This is the mirror of PageUp: the smallest id above LID_LOCAL, so 30 steps to 40
                ' in the example above.
                SQL = "SELECT TOP 1 ID FROM TBL_CLIENTES WHERE ELIMINADO = 0 AND ID > " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY ID"
                Dim LID_SIGUIENTE As Long = MOD_ACCESO_DATOS.LNG_SCALAR(SQL, "", "")
                If LID_SIGUIENTE > LID_LOCAL And LID_SIGUIENTE > 0 Then
                    LID_LOCAL = LID_SIGUIENTE
                    LIMPIAR()
                    CARGAR(LID_SIGUIENTE)
                End If
                Return True
        End Select

        Return MyBase.ProcessCmdKey(msg, keyData)

    End Function

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub FRM_CLIENTES_DETALLE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        MOD_PANTALLAS.ASIGNAR_COLOR_FORM(Me)

        ' Without client access, the form is disposed before any other setup runs.
        If Not BLN_SEG(INT_BLNSEG.CLIENTES) Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If

        ' Values of INT_TIPO_SMS outside 0 to 3 leave the designer caption.
        Select Case INT_TIPO_SMS
            Case 0, 1, 2
                CMD_ENVIAR_SMS.Text = "Enviar SMS"
            Case 3
                CMD_ENVIAR_SMS.Text = "Enviar EMAIL"
        End Select

        CMD_PERSONALIZAR.Enabled = BLN_SEG(INT_BLNSEG.ADMIN)

        ' Read-only users lose every editing command, but CMD_PERSONALIZAR is governed only by the
        ' ADMIN flag above.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then

            CMD_ELIMINAR.Enabled = False
            CMD_GUARDAR.Enabled = False
            CMD_CITA.Enabled = False
            CMD_COLOR.Enabled = False
            CMD_EXPLORACION.Enabled = False
            CMD_LASER.Enabled = False
            CMD_LENTILLAS.Enabled = False
            CMD_MEDIDAS.Enabled = False
            CMD_NUEVA_DEUDA.Enabled = False
            CMD_NUEVO_BONO.Enabled = False
            CMD_NUEVO_TICKET.Enabled = False
            CMD_OPTOMETRIA.Enabled = False
            CMD_PIEL.Enabled = False
            CMD_POBLACIONES.Enabled = False
            CMD_ENVIAR_SMS.Enabled = False

        End If

        ' This flag disables delete on its own, whatever the read-only setting.
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) = True Then
            CMD_ELIMINAR.Enabled = False
        End If

        ' Load runs after Ficha has set INT_ACCION, so in edit mode this hides the address and
        ' contact block and moves and enlarges the observations box into that space.
        If BLN_SEG(INT_BLNSEG.DATOSCLIENTES) = True And INT_ACCION = 1 Then
            Label12.Visible = False
            Label9.Visible = False
            Label10.Visible = False
            Label11.Visible = False
            Label8.Visible = False
            Label7.Visible = False
            Label13.Visible = False

            TXT_DOMICILIO.Visible = False
            TXT_CODIGO_POSTAL.Visible = False
            TXT_PROVINCIA.Visible = False
            TXT_POBLACION.Visible = False
            TXT_TELEFONO.Visible = False
            TXT_SMS.Visible = False
            TXT_EMAIL.Visible = False

            CMD_POBLACIONES.Visible = False

            Label14.Location = New Drawing.Point(8, 251)
            TXT_OBSERVACIONES.Location = New Drawing.Point(10, 274)
            TXT_OBSERVACIONES.Height = 270

        End If

        REDIMENSIONAR_FICHAS()

    End Sub

    Sub Ficha(ByVal sACCION As Integer, Optional ByVal LID As Long = 0)

        INT_ACCION = sACCION
        LID_LOCAL = LID

        ' The controls are cleared first, so an insert starts blank and a load never keeps values
        ' from a previous record.
        LIMPIAR()

        Select Case sACCION
            Case 1 'Modificar
                CARGAR(LID_LOCAL)
            Case 2 'Insertar
                TXT_CODIGO.Enabled = False
                CMD_CITA.Enabled = False
                ' The next code is left-padded and cut to five characters. For example, 37 becomes
                ' "00037".
                TXT_CODIGO.Text = Strings.Right("00000" & OBTENER_ID("TBL_CLIENTES", "CODIGO").ToString, 5)
                TXT_NOMBRE.Focus()
                TXT_NOMBRE.Select()
        End Select

        ' This call blocks until the form is disposed, for example by CMD_SALIR.
        Me.ShowDialog()

    End Sub

    Private Sub LIMPIAR()

        TXT_CODIGO.Text = ""
        TXT_DNI.Text = ""
        ' A cleared form defaults to sending enabled and sets age to 0 and the birth date to
        ' 01/01/1900.
        CHK_ENVIAR.Checked = True

        TXT_NOMBRE.Text = ""
        TXT_APELLIDOS.Text = ""
        CMB_SEXO.SelectedValue = 0
        CMB_SEXO.Text = ""
        DTP_FECHA_NACIMIENTO.Value = "01/01/1900"
        TXT_EDAD.Text = 0
        TXT_DOMICILIO.Text = ""
        TXT_CODIGO_POSTAL.Text = ""
        TXT_PROVINCIA.Text = ""
        TXT_POBLACION.Text = ""
        TXT_TELEFONO.Text = ""
        TXT_SMS.Text = ""
        TXT_EMAIL.Text = ""
        TXT_OBSERVACIONES.Text = ""

    End Sub

End Class
