Imports VB = Microsoft.VisualBasic

Partial Public Class TP_PRINCIPAL
    Inherits System.Windows.Forms.UserControl

#Region "PUNTOS"

    ' ********************************************************************************
    ' EVENTO que comienza a hacer todas las operaciones para el canje de puntos
    ' ********************************************************************************
    Private Sub CMD_CANJEAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_CANJEAR.Click
        Dim SQL As String = ""
        Dim LNG_PUNTOS As Long

        ' COMPROBAMOS QUE EL CLIENTE TIENE PUNTOS
        LNG_PUNTOS = LNG_SCALAR("SELECT PUNTOS FROM TBL_CLIENTES WHERE ID = " & COMBO_FORMATO(CMB_CLIENTE) & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        ' The handler leaves silently, with no message, when BLN_PUNTOS is False or the client's
        ' PUNTOS in TBL_CLIENTES reads 0. The combo's selection and LID_LOGIN scope every query in
        ' this handler.
        If BLN_PUNTOS = False Or LNG_PUNTOS = 0 Then Exit Sub

        ' vemos si hay algún punto a descontar
        Dim LNG_DESCONTAR As Long = 0
        ' pasamos el texto del textbox a numeros
        LNG_DESCONTAR = LNG_FILTRO(TXT_CANJEAR.Text)
        ' A request that LNG_FILTRO turns into 0 is refused before anything is read or written,
        ' and the box is cleared for a new entry.
        If LNG_DESCONTAR = 0 Then
            MsgBox("DEBE INTRODUCIR UN VALOR EN LOS PUNTOS A CANJEAR")
            TXT_CANJEAR.Text = ""
            TXT_CANJEAR.Focus()
            Exit Sub
        End If

        ' RECOGEMOS LOS PUNTOS QUE TIENE ACTUALMENTE
        Dim LNG_PUNTOS_CLIENTE As Double
        ' The balance counts only this client's unredeemed rows (CANJEO = 0) dated no earlier than
        ' LNG_VALIDEZ days before today. With LNG_VALIDEZ = 30, points dated 31 days ago are
        ' already outside it.
        LNG_PUNTOS_CLIENTE = LNG_SCALAR("SELECT SUM(TOTAL) FROM CS_CLIENTES_PUNTOS WHERE CANJEO = 0 AND ID_CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE) & " AND ID_USUARIO = " & LID_LOGIN & " AND FECHA >= " & SQL_FORMATO(DateAdd(DateInterval.Day, (LNG_VALIDEZ * -1), Today()).ToShortDateString, 1, 2), "", "")
        If LNG_PUNTOS_CLIENTE = 0 Then
            MsgBox("NO DISPONE DE PUNTOS PARA CANJEAR")
            TXT_CANJEAR.Text = ""
            TXT_CANJEAR.Focus()
            Exit Sub
        ElseIf LNG_DESCONTAR > LNG_PUNTOS_CLIENTE Then
            MsgBox("NO PUEDE CANJEAR MAS PUNTOS DE LOS QUE TIENE EL CLIENTE ACTUALMENTE")
            TXT_CANJEAR.Text = ""
            TXT_CANJEAR.Focus()
            Exit Sub
        End If


        ' The redemption is written first, as one row with CANJEO = 1 and the request as negative
        ' points (50 requested gives -50). The client id goes into ID_FACTURA. CANJEO = 1 keeps
        ' this row out of the CANJEO = 0 balance and out of the row list consumed below.
        SQL = "INSERT INTO TBL_CLIENTES_PUNTOS (ID_USUARIO, ID_FACTURA, FECHA, PUNTOS, PUNTOS_USADOS, USADOS, CANJEO, ELIMINADO) VALUES ("
        SQL = SQL & LID_LOGIN & "," & COMBO_FORMATO(CMB_CLIENTE) & "," & SQL_FORMATO(Today().ToShortDateString, 1, 2)
        SQL = SQL & "," & (LNG_DESCONTAR * -1) & ",0,0,1,0)"
        ' GURADAMOS LOS PUNTOS CANJEADOS
        If SQL_QUERY(SQL, "", "") = False Then
            MsgBox("ERROR AÑADIENDO LINEA DE CANJEO")
            Exit Sub
        End If
        ' The newest CANJEO = 1 row for this client, matched the same way the insert wrote it, is
        ' taken as the one just inserted. Its ID is kept so both failure paths below can delete it
        ' again.
        Dim LNG_CANJEO As Long = LNG_SCALAR("SELECT MAX(ID) FROM TBL_CLIENTES_PUNTOS WHERE CANJEO = 1 AND ID_FACTURA = " & COMBO_FORMATO(CMB_CLIENTE) & " AND ID_USUARIO = " & LID_LOGIN, "", "")


        Dim DATFECHA_MIN As Date
        ' This is the same cutoff as the balance query, so the row list and the final refresh use
        ' identical dates.
        DATFECHA_MIN = DateAdd(DateInterval.Day, (LNG_VALIDEZ * -1), Today())

        ' vamos a ir actualizando todos los puntos que tiene el cliente disponibles hasta llegar al total a descontar
        SQL = "SELECT * FROM CS_CLIENTES_PUNTOS WHERE ID_CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE) & " AND CANJEO = 0 AND TOTAL > 0 AND ID_USUARIO = " & LID_LOGIN
        SQL = SQL & " AND FECHA >= " & SQL_FORMATO(DATFECHA_MIN.ToShortDateString, 1, 2)
        SQL = SQL & " ORDER BY ID ASC"
        Try
            Dim WsTpv As New ZALVORIO.SoldaVioWs.Services
            WsTpv.Url = STR_SERVIDOR & "/Services.asmx"
            ' The row list comes straight from the web service with STR_TOKEN and STR_BD, not
            ' through the scalar helpers.
            Dim DtPuntos As System.Data.DataTable = WsTpv.DB_DATATABLE(SQL, STR_TOKEN, STR_BD)
            Dim DtrPuntos As System.Data.DataTableReader

            DtrPuntos = DtPuntos.CreateDataReader

            ' por cada linea de la consulta vamos descontar los puntos necesarios
            SQL = ""
            Do While DtrPuntos.Read
                Dim LNG_ID_PUNTOS As Long
                Dim LNG_LINE_PUNTOS As Long
                Dim LNG_LINE_TOTAL As Long

                LNG_ID_PUNTOS = LNG_FILTRO(DtrPuntos.Item("ID").ToString.Trim)
                LNG_LINE_PUNTOS = LNG_FILTRO(DtrPuntos.Item("PUNTOS").ToString.Trim)
                LNG_LINE_TOTAL = LNG_FILTRO(DtrPuntos.Item("TOTAL").ToString.Trim)

                ' Each row's PUNTOS minus TOTAL is treated as already used. Example with 50 to
                ' redeem: a row with PUNTOS 30 and TOTAL 30 is used up (PUNTOS_USADOS 30, 20
                ' left). A next row with PUNTOS 40 and TOTAL 30 gets PUNTOS_USADOS 40 - 30 + 20 =
                ' 30, and the remainder drops to 0. The row after that ends the loop.
                If LNG_DESCONTAR >= LNG_LINE_TOTAL Then
                    ' si tenemos que descontar a una linea todos los puntos los ponemos a 0
                    SQL = SQL & "UPDATE TBL_CLIENTES_PUNTOS SET USADOS = -1, PUNTOS_USADOS = " & LNG_LINE_PUNTOS
                    SQL = SQL & " WHERE ID = " & LNG_ID_PUNTOS & " AND ID_USUARIO = " & LID_LOGIN & ";"
                    LNG_DESCONTAR = LNG_DESCONTAR - LNG_LINE_TOTAL
                ElseIf LNG_DESCONTAR > 0 Then
                    ' si tenemos que descontar una parte de una linea la descontamos
                    SQL = SQL & "UPDATE TBL_CLIENTES_PUNTOS SET USADOS = -1, PUNTOS_USADOS = " & LNG_LINE_PUNTOS - LNG_LINE_TOTAL + LNG_DESCONTAR
                    SQL = SQL & " WHERE ID = " & LNG_ID_PUNTOS & " AND ID_USUARIO = " & LID_LOGIN & ";"
                    LNG_DESCONTAR = 0
                Else
                    Exit Do
                End If
            Loop
            DtrPuntos.Close()
            WsTpv.Dispose()
            WsTpv = Nothing

            ' If the batch of updates fails, the redemption row inserted above is deleted, so no
            ' redemption stays recorded without its consumed lines.
            If SQL_QUERY(SQL, "", "") = False Then
                SQL_QUERY("DELETE FROM TBL_CLIENTES_PUNTOS WHERE ID = " & LNG_CANJEO & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                MsgBox("ERROR ACTUALIZANDO LAS LINEAS DE PUNTOS")
                Exit Sub
            End If

        Catch ex As System.Exception
            SQL_QUERY("DELETE FROM TBL_CLIENTES_PUNTOS WHERE ID = " & LNG_CANJEO & " AND ID_USUARIO = " & LID_LOGIN, "", "")
            MsgBox("ERROR ACTUALIZANDO LAS LINEAS DE PUNTOS")
        Finally
            ' Finally clears the box on every way out of the Try, including the Exit Sub after a
            ' failed batch.
            TXT_CANJEAR.Text = ""
            TXT_CANJEAR.Focus()
        End Try


        ' actualizamos los puntos del cliente con los actuales después del movimiento
        Try
            ' This refresh runs after success and after the Catch path, which has no Exit Sub, but
            ' not after the failed-batch Exit Sub. It reuses the same cutoff, so TXT_PUNTOS shows
            ' the balance the next redemption will check.
            SQL = "SELECT SUM(TOTAL) FROM CS_CLIENTES_PUNTOS WHERE CANJEO = 0 AND ID_CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE) & " AND ID_USUARIO = " & LID_LOGIN
            SQL = SQL & " AND FECHA >= " & SQL_FORMATO(DATFECHA_MIN.ToShortDateString, 1, 2)
            TXT_PUNTOS.Text = STR_FORMATO(STR_SCALAR(SQL, "", ""), 7, 2)
        Catch ex As System.Exception
            MsgBox("ERROR ACTUALIZANDO LOS PUNTOS")
        End Try

    End Sub

    ' ********************************************************************************
    ' VALIDACION que hace que solo se puedan meter números al punto a descontar
    ' ********************************************************************************
    Private Sub TXT_CANJEAR_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_CANJEAR.KeyPress
        ' Only digits and Backspace get through; any other key is replaced before it reaches the
        ' box, so decimal points and minus signs can't be typed. Pasted text does not pass through
        ' KeyPress, so the click handler's LNG_FILTRO call still sees it.
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> ChrW(Keys.Back) Then
            e.KeyChar = ""
        End If
    End Sub

#End Region

End Class
