Partial Public Class FRM_PRINCIPAL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closes the currently selected tab unless its caption is "TPV". Any error, such as there
    ''' being no selected tab, is swallowed and nothing changes.
    ''' </summary>
    Public Sub ELIMINAR_PESTAÑA()
        Try
            If TAB_PRINCIPAL.SelectedTab.Text = "TPV" Then Exit Sub
            'LA PESTAÑA SE QUITA CUANDO YA NO ES LA SELECCIONADA: MONO NO CAMBIA LA SELECCION AL QUITARLA
            Dim PESTAÑA As TabPage = TAB_PRINCIPAL.SelectedTab
            TAB_PRINCIPAL.SelectedIndex = 0
            TAB_PRINCIPAL.TabPages.Remove(PESTAÑA)

        Catch ex As Exception

        End Try
    End Sub

    '==========================================================================================
    '   MANEJO DE PUNTOS
    '==========================================================================================
    Private Sub CMD_CANJEAR_Click(sender As Object, e As EventArgs) Handles CMD_CANJEAR.Click
        Dim strSQL As String = ""
        ' blnCliente is true when the selected client's PUNTOS column is non-zero for the
        ' logged-in user. Together with the global BLN_PUNTOS flag it gates the whole redemption,
        ' and if either is false the method returns without any message.
        Dim blnCliente As Boolean = (LNG_SCALAR("SELECT PUNTOS FROM TBL_CLIENTES WHERE ID = " + COMBO_FORMATO(CMB_CLIENTE) + " AND ID_USUARIO = " & LID_LOGIN, "", "") <> 0)

        If Not BLN_PUNTOS Or Not blnCliente Then Exit Sub

        Dim lngFactura As Long = 0
        ' lngFactura holds the points to redeem. The loop below reduces it as rows absorb it, so
        ' after the loop it holds whatever could not be placed.
        lngFactura = LNG_FILTRO(TXT_CANJEAR.Text)
        If lngFactura = 0 Then
            MsgBox("DEBE INTRODUCIR UN VALOR EN LOS PUNTOS A CANJEAR")
            TXT_CANJEAR.Text = ""
            TXT_CANJEAR.Focus()
            Exit Sub
        End If

        ' The available balance is the sum of TOTAL over non-redemption rows dated within the last
        ' LNG_VALIDEZ days. With LNG_VALIDEZ = 90, only rows from 90 days ago onward count, and
        ' redeeming more than this sum is refused.
        Dim dblPuntos As Double = LNG_SCALAR("SELECT SUM(TOTAL) FROM CS_CLIENTES_PUNTOS WHERE CANJEO = 0 AND ID_CLIENTE = " + COMBO_FORMATO(CMB_CLIENTE) + " AND ID_USUARIO = " & LID_LOGIN & " AND FECHA >= " + SQL_FORMATO(DateAdd(DateInterval.Day, LNG_VALIDEZ * -1, Today).ToShortDateString, 1, 2), "", "")
        If dblPuntos = 0 Then
            MsgBox("NO DISPONE DE PUNTOS PARA CANJEAR")
            TXT_CANJEAR.Text = ""
            TXT_CANJEAR.Focus()
            Exit Sub
        Else
            If lngFactura > dblPuntos Then
                MsgBox("NO PUEDE CANJEAR MAS PUNTOS DE LOS QUE TIENE EL CLIENTE ACTUALMENTE")
                TXT_CANJEAR.Text = ""
                TXT_CANJEAR.Focus()
                Exit Sub
            End If
        End If

        ' The redemption itself is stored as a row flagged CANJEO = 1 with negative PUNTOS, so
        ' redeeming 40 stores -40. The client ID goes into ID_FACTURA, which the lookup below
        ' relies on.
        strSQL = "INSERT INTO TBL_CLIENTES_PUNTOS (ID_USUARIO, ID_FACTURA, FECHA, PUNTOS, PUNTOS_USADOS, USADOS, CANJEO, ELIMINADO) VALUES ("
        strSQL = strSQL & LID_LOGIN & "," & COMBO_FORMATO(CMB_CLIENTE) & "," & SQL_FORMATO(Today.ToShortDateString, 1, 2) & ","
        strSQL = strSQL + CStr(lngFactura * -1) & ",0,0,1,0)"

        If Not SQL_QUERY(strSQL, "", "") Then
            MsgBox("ERROR AÑADIENDO LINEA DE CANJEO")
        Else 'añadida correctamente la linea de canjeo
            ' The new row's ID is taken as the highest CANJEO = 1 ID for this client and user. The
            ' rollback paths use it to delete the row if marking the source rows fails.
            Dim lngCanjeo As Long = LNG_SCALAR("SELECT MAX(ID) FROM TBL_CLIENTES_PUNTOS WHERE CANJEO = 1 AND ID_FACTURA = " + COMBO_FORMATO(CMB_CLIENTE) + " AND ID_USUARIO = " & LID_LOGIN, "", "")
            Dim datFecha As Date = DateAdd(DateInterval.Day, LNG_VALIDEZ * -1, Today)
            ' Uses the same validity window as the balance check, skips rows with nothing left
            ' (TOTAL > 0) and orders by ID so the oldest points are consumed first.
            strSQL = "SELECT * FROM CS_CLIENTES_PUNTOS WHERE ID_CLIENTE = " + COMBO_FORMATO(CMB_CLIENTE) + " AND CANJEO = 0 AND TOTAL > 0 AND ID_USUARIO = " & LID_LOGIN
            strSQL = strSQL + " AND FECHA >= " + SQL_FORMATO(datFecha.ToShortDateString, 1, 2)
            strSQL = strSQL + " ORDER BY ID ASC"

            Try
                Dim WSTpv As New SoldaVioWs.Services
                WSTpv.Url = STR_SERVIDOR & "/Services.asmx"
                Dim dtTable As DataTable = WSTpv.DB_DATATABLE(strSQL, STR_TOKEN, STR_BD)
                Dim DTR As DataTableReader = dtTable.CreateDataReader

                ' strSQL is reused to collect one UPDATE per consumed row, joined with semicolons
                ' and sent as a single batch after the loop.
                strSQL = ""
                While DTR.Read
                    Dim lngID As Long = LNG_FILTRO(DTR("ID").ToString.Trim)
                    Dim lngPuntos As Long = LNG_FILTRO(DTR("PUNTOS").ToString.Trim)
                    Dim lngTotal As Long = LNG_FILTRO(DTR("TOTAL").ToString.Trim)

                    ' A row whose TOTAL fits in the remainder is fully used, and its PUNTOS_USADOS
                    ' becomes its PUNTOS. Redeeming 40 against rows with TOTAL 25 and 30 uses the
                    ' first row whole and leaves 15 for the second.
                    If lngFactura >= lngTotal Then
                        strSQL = strSQL + "UPDATE TBL_CLIENTES_PUNTOS SET USADOS = -1, PUNTOS_USADOS = " & CStr(lngPuntos)
                        strSQL = strSQL + " WHERE ID = " + CStr(lngID) + " AND ID_USUARIO = " & LID_LOGIN & ";"
                        lngFactura = lngFactura - lngTotal
                    Else
                        If lngFactura > 0 Then
                            ' Partial use stores PUNTOS minus TOTAL plus the remainder: with
                            ' PUNTOS 30, TOTAL 30 and remainder 15 this stores 15. Once the
                            ' remainder reaches zero, the next row read ends the loop.
                            strSQL = strSQL + "UPDATE TBL_CLIENTES_PUNTOS SET USADOS = -1, PUNTOS_USADOS = " & CStr(lngPuntos - lngTotal + lngFactura)
                            strSQL = strSQL + " WHERE ID = " + CStr(lngID) + " AND ID_USUARIO = " & LID_LOGIN & ";"
                            lngFactura = 0
                        Else
                            Exit While
                        End If
                    End If
                End While
                DTR.Close()

                WSTpv.Dispose()
                WSTpv = Nothing

                ' If the batch fails, or any exception occurs, the redemption row is deleted so
                ' the balance is not reduced without the source rows being marked.
                If Not SQL_QUERY(strSQL, "", "") Then
                    SQL_QUERY("DELETE FROM TBL_CLIENTES_PUNTOS WHERE ID = " & lngCanjeo & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                    MsgBox("ERROR ACTUALIZANDO LAS LINEAS DE PUNTOS")
                    Exit Sub
                End If
            Catch ex As Exception
                SQL_QUERY("DELETE FROM TBL_CLIENTES_PUNTOS WHERE ID = " & lngCanjeo & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                MsgBox("ERROR ACTUALIZANDO LAS LINEAS DE PUNTOS")
            Finally
                ' Runs on every path, including the Exit Sub above, so the input box is always
                ' cleared.
                TXT_CANJEAR.Text = ""
                TXT_CANJEAR.Focus()
            End Try
            Try
                ' Refreshes the displayed balance using the same window. This is skipped after the
                ' failed-batch Exit Sub but still runs after the exception path.
                strSQL = "SELECT SUM(TOTAL) FROM CS_CLIENTES_PUNTOS WHERE CANJEO = 0 AND ID_CLIENTE = " + COMBO_FORMATO(CMB_CLIENTE) + " AND ID_USUARIO = " & LID_LOGIN
                strSQL = strSQL + " AND FECHA >= " + SQL_FORMATO(datFecha.ToShortDateString, 1, 2)
                TXT_PUNTOS.Text = STR_FORMATO(STR_SCALAR(strSQL, "", ""), 7, 2)
            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub TXT_CANJEAR_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXT_CANJEAR.KeyPress
        ' Only digits and backspace pass unchanged; any other key has its character replaced so it
        ' is not typed.
        If Not IsNumeric(e.KeyChar) And Not e.KeyChar = ChrW(Keys.Back) Then
            e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' Opens a fixed web address with the system's default handler; failures to start are ignored.
    ''' </summary>
    Private Sub CMD_VIDEO_Click(sender As Object, e As EventArgs) Handles CMD_VIDEO.Click
        Try
            Dim vPropagador As New Process
            vPropagador.StartInfo.FileName = "https://youtu.be/RhfzPdeBBiw"
            vPropagador.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            vPropagador.Start()
        Catch ex As Exception

        End Try
    End Sub
End Class
