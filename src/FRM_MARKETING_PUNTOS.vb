''' <summary>
''' Edits the points-program settings for the logged-in user, stored as one row of
''' TBL_MARKETING_PUNTOS keyed by LID_LOGIN. Load checks the points and read-only permissions, then
''' CARGAR fills the checkboxes and text boxes from the web service. Saving runs VALIDAR_CONTROLES,
''' then GUARDAR, which inserts a row when the user has none and otherwise updates the existing one.
''' Only when the save succeeds does FRM_PRINCIPAL reapply the settings and the form close. The
''' key-press handlers limit what can be typed into the three numeric boxes.
''' </summary>
Public Class FRM_MARKETING_PUNTOS

    'CONFIGURACION DEL PROGRAMA DE PUNTOS: POR CADA TXT_EUROS DE COMPRA SE DAN TXT_PUNTOS PUNTOS,
    'QUE CADUCAN PASADOS TXT_VALIDEZ DIAS. LA COLUMNA VC ES DE FRM_VENTACRUZADA Y NO SE TOCA.

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub FRM_MARKETING_PUNTOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)

        ' Without the points permission the form closes before anything is loaded, and Exit Sub
        ' keeps CARGAR from running on the disposed form.
        If BLN_SEG(INT_BLNSEG.PUNTOS) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        ' Read-only users can still see the settings but cannot save them.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then
            Me.CMD_GUARDAR.Enabled = False
        End If

        CARGAR()
    End Sub

    ''' <summary>
    ''' The controls are cleared first, so a user with no row, or a query that throws (the exception
    ''' is swallowed), sees an empty, inactive configuration. If several rows match, the last one
    ''' read wins.
    ''' </summary>
    Private Sub CARGAR()
        Dim STR_SQL As String = "SELECT * FROM TBL_MARKETING_PUNTOS WHERE ID_USUARIO = " & LID_LOGIN

        CHK_ACTIVAR.Checked = False
        CHK_IMPRIMIR.Checked = False
        TXT_EUROS.Text = ""
        TXT_PUNTOS.Text = ""
        TXT_VALIDEZ.Text = ""
        Try
            Dim DATA_SERVIDOR As New SoldaVioWs.Services
            DATA_SERVIDOR.Url = STR_SERVIDOR & "/Services.asmx"
            Dim DT As DataTable = DATA_SERVIDOR.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim DR As DataTableReader = DT.CreateDataReader
            While DR.Read
                ' A stored flag counts as checked when it converts to any non-zero number, e.g. 1
                ' or -1.
                CHK_ACTIVAR.Checked = LNG_FILTRO(DR("ACTIVAR").ToString.Trim) <> 0
                CHK_IMPRIMIR.Checked = LNG_FILTRO(DR("IMPRIMIR").ToString.Trim) <> 0
                TXT_EUROS.Text = STR_FORMATO(DR("EUROS").ToString.Trim, 2, 2)
                TXT_PUNTOS.Text = STR_FORMATO(DR("PUNTOS").ToString.Trim, 7, 2)
                TXT_VALIDEZ.Text = STR_FORMATO(DR("VALIDEZ").ToString.Trim, 7, 2)
            End While
            DR.Close()
            DATA_SERVIDOR.Dispose()
            DATA_SERVIDOR = Nothing
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        If Not VALIDAR_CONTROLES() Then Exit Sub
        If GUARDAR() Then
            FRM_PRINCIPAL.APLICAR_CONFIGURACION_PUNTOS()
            Me.Dispose()
        End If
    End Sub

    Private Function GUARDAR() As Boolean
        Dim STR_SQL As String = ""
        ' A result of 0 is taken as "no row for this user" and selects the INSERT branch.
        Dim LNG_ID As Long = LNG_SCALAR("SELECT ID FROM TBL_MARKETING_PUNTOS WHERE ID_USUARIO = " & LID_LOGIN, "", "")

        'SIN FILA PARA EL USUARIO SE INSERTA; SI NO, SE ACTUALIZA LA QUE HAY
        If LNG_ID = 0 Then
            STR_SQL = "INSERT INTO TBL_MARKETING_PUNTOS (ID_USUARIO, ACTIVAR, IMPRIMIR, EUROS, PUNTOS, VALIDEZ, VC)"
            STR_SQL &= " VALUES (" & LID_LOGIN & ","
            STR_SQL &= BOOL_FORMATO(CHK_ACTIVAR.Checked) & ","
            STR_SQL &= BOOL_FORMATO(CHK_IMPRIMIR.Checked) & ","
            STR_SQL &= SQL_FORMATO(TXT_EUROS.Text, 3, 2) & ","
            STR_SQL &= SQL_FORMATO(TXT_PUNTOS.Text, 7, 2) & ","
            ' VC is written as 0 only when the row is created; the UPDATE branch never sets it.
            STR_SQL &= SQL_FORMATO(TXT_VALIDEZ.Text, 7, 2) & ",0)"
        Else
            STR_SQL = "UPDATE TBL_MARKETING_PUNTOS SET"
            STR_SQL &= " ACTIVAR = " & BOOL_FORMATO(CHK_ACTIVAR.Checked) & ","
            STR_SQL &= " IMPRIMIR = " & BOOL_FORMATO(CHK_IMPRIMIR.Checked) & ","
            STR_SQL &= " EUROS = " & SQL_FORMATO(TXT_EUROS.Text, 3, 2) & ","
            STR_SQL &= " PUNTOS = " & SQL_FORMATO(TXT_PUNTOS.Text, 7, 2) & ","
            STR_SQL &= " VALIDEZ = " & SQL_FORMATO(TXT_VALIDEZ.Text, 7, 2)
            ' Matching on both ID and ID_USUARIO limits the update to the row found above for this
            ' user.
            STR_SQL &= " WHERE ID = " & LNG_ID & " AND ID_USUARIO = " & LID_LOGIN
        End If

        ' Returning False keeps the form open so the user can retry; CMD_GUARDAR_Click refreshes
        ' FRM_PRINCIPAL and closes only on True.
        If SQL_QUERY(STR_SQL, "", "") = False Then
            MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function

    Private Function VALIDAR_CONTROLES() As Boolean
        'CON EL PROGRAMA ACTIVO HACEN FALTA LOS EUROS, LOS PUNTOS Y LA VALIDEZ
        If CHK_ACTIVAR.Checked Then
            ' Euros go through DBL_FILTRO because that box accepts a decimal comma, while points
            ' and validity are whole numbers. When the program is inactive none of the three is
            ' checked and they are saved as typed, even if empty.
            If DBL_FILTRO(TXT_EUROS.Text) <= 0 Then MsgBox("EL CAMPO EUROS NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS") : TXT_EUROS.Focus() : Return False
            If LNG_FILTRO(TXT_PUNTOS.Text) <= 0 Then MsgBox("EL CAMPO PUNTOS NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS") : TXT_PUNTOS.Focus() : Return False
            If LNG_FILTRO(TXT_VALIDEZ.Text) <= 0 Then MsgBox("EL CAMPO VALIDEZ NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS") : TXT_VALIDEZ.Focus() : Return False
        End If
        Return True
    End Function

    Private Sub TXT_EUROS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_EUROS.KeyPress
        ' A typed period is turned into a comma (Chr(44)), so the comma is the only decimal
        ' separator. Backspace (Chr(8)) and Ctrl+C (Chr(3)) pass, and any other non-digit is
        ' dropped.
        If e.KeyChar = "." Then e.KeyChar = Chr(44)
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> Chr(8) And e.KeyChar <> Chr(44) And e.KeyChar <> Chr(3) Then e.KeyChar = ""
        ' A comma is refused in an empty box or when the text already has one, so "12,5" can be
        ' typed but not a leading comma in an empty box or a second comma.
        If e.KeyChar = Chr(44) Then
            If CType(sender, TextBox).Text.Length = 0 Then e.KeyChar = ""
            If InStr(CType(sender, TextBox).Text, CStr(e.KeyChar)) > 0 Then e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' Shared by points and validity: only digits, backspace and Ctrl+C get through, so no decimal
    ''' separator can be entered.
    ''' </summary>
    Private Sub TXT_PUNTOS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_PUNTOS.KeyPress, TXT_VALIDEZ.KeyPress
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> Chr(8) And e.KeyChar <> Chr(3) Then e.KeyChar = ""
    End Sub

End Class
