''' <summary>
''' Signs a user in: Enter in either box or the accept button checks that both trimmed fields are
''' filled, runs COMPROBAR_USUARIO and disposes the form on success, while the exit button sets
''' LID_LOGIN to 0. A TBL_DATOS_CONTROL match turns on BLN_SEG entries 0 to 32 except OCULTARPVC
''' through DATOSCLIENTES, with employee 1. Otherwise the first TBL_SEGURIDAD row gives the account
''' from ID_USUARIO, clears ADMIN, reads flags 1 to 32 from columns named after their INT_BLNSEG
''' members and sets the employee to at least 1. No row, a zero account or any exception rejects;
''' only success sets LID_LOGIN and STR_USER.
''' </summary>
Public Class FRM_LOGIN

#Region "BOTONERA"
    Private Sub FRM_LOGIN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ASIGNAR_COLOR_FORM(Me)

        LBL_VERSION.Text = "Version: " & STR_VERSION

        TXT_USUARIO.Select()
        TXT_USUARIO.Focus()
    End Sub
    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        LID_LOGIN = 0
        Me.Dispose()
    End Sub
    Private Sub TXT_CONTRASEÑA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TXT_CONTRASEÑA.KeyDown, TXT_USUARIO.KeyDown
        Select Case e.KeyCode
            Case Keys.Return
                CMD_ACEPTAR_Click(sender, e)
        End Select
    End Sub
    Private Sub CMD_ACEPTAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ACEPTAR.Click
        If VALIDAR_CONTROLES() Then
            If COMPROBAR_USUARIO() Then
                Me.Dispose()
            Else
                MsgBox("EL USUARIO O LA CONTRASEÑA NO SON CORRECTOS", MsgBoxStyle.Exclamation)
                TXT_CONTRASEÑA.Focus()
            End If
        End If
    End Sub
#End Region

#Region "VALIDACION DE DATOS"
    Private Function VALIDAR_CONTROLES() As Boolean
        If TXT_USUARIO.Text.Trim() = "" Then
            MsgBox("EL CAMPO USUARIO NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_USUARIO.Focus()
            Return False
        End If
        If TXT_CONTRASEÑA.Text.Trim() = "" Then
            MsgBox("EL CAMPO CONTRASEÑA NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_CONTRASEÑA.Focus()
            Return False
        End If
        Return True
    End Function

    'COMPRUEBA EL USUARIO EN LA BASE DE DATOS DE LOGIN: PRIMERO EL ADMINISTRADOR DE LA CUENTA
    '(TBL_DATOS_CONTROL), DESPUES LOS USUARIOS DE LA CUENTA (TBL_SEGURIDAD) CON SUS PERMISOS
    Private Function COMPROBAR_USUARIO() As Boolean
        Dim STR_SQL As String
        Dim LID As Long
        Dim I As Integer

        STR_SQL = "SELECT ID FROM TBL_DATOS_CONTROL WHERE ELIMINADO = 0"
        STR_SQL = STR_SQL & " AND USUARIO = " & SQL_FORMATO(TXT_USUARIO.Text, 6, 2)
        STR_SQL = STR_SQL & " AND CONTRASEÑA = " & SQL_FORMATO(TXT_CONTRASEÑA.Text, 6, 2)
        LID = LNG_SCALAR(STR_SQL, STR_BD_LOGIN, STR_SERVIDOR_LOGIN)

        If LID > 0 Then
            For I = 0 To 32
                BLN_SEG(I) = Not (I >= INT_BLNSEG.OCULTARPVC And I <= INT_BLNSEG.DATOSCLIENTES)
            Next
            LID_EMPLEADO = 1
        Else
            STR_SQL = "SELECT * FROM TBL_SEGURIDAD WHERE ELIMINADO = 0"
            STR_SQL = STR_SQL & " AND USUARIO = " & SQL_FORMATO(TXT_USUARIO.Text, 6, 2)
            STR_SQL = STR_SQL & " AND CLAVE = " & SQL_FORMATO(TXT_CONTRASEÑA.Text, 6, 2)
            Try
                Dim OBJ_WS As New ZALVORIO.SoldaVioWs.Services
                OBJ_WS.Url = STR_SERVIDOR_LOGIN & "/Services.asmx"
                Dim OBJ_DT As DataTable = OBJ_WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD_LOGIN)
                OBJ_WS.Dispose()
                If OBJ_DT.Rows.Count = 0 Then Return False

                Dim OBJ_ROW As DataRow = OBJ_DT.Rows(0)
                LID = LNG_FILTRO(OBJ_ROW("ID_USUARIO").ToString())
                If LID = 0 Then Return False

                'CADA PERMISO SE LEE DE LA COLUMNA CON EL NOMBRE DE SU POSICION EN INT_BLNSEG
                BLN_SEG(INT_BLNSEG.ADMIN) = False
                For I = 1 To 32
                    BLN_SEG(I) = LNG_FILTRO(OBJ_ROW([Enum].GetName(GetType(INT_BLNSEG), I)).ToString()) <> 0
                Next
                LID_EMPLEADO = Math.Max(LNG_FILTRO(OBJ_ROW("EMPLEADO").ToString()), 1)
            Catch ex As Exception
                Return False
            End Try
        End If

        LID_LOGIN = LID
        STR_USER = TXT_USUARIO.Text.Trim()

        Return True
    End Function
#End Region

End Class
