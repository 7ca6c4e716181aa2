''' <summary>
''' A dialog that creates a credit note (abono) from an existing invoice. Ficha loads the original
''' invoice's lines into a grid of checkboxes and shows the form modally. When the user continues,
''' the IDs of the checked lines are joined into a comma-separated list. GUARDAR_ABONO then copies
''' the header, totals and chosen lines into a new invoice with negated amounts. The new invoice's
''' ID is kept in LID_TICKET, and the caller can read it through ID_TICKET after the dialog closes.
''' </summary>
Public Class FRM_FACTURAS_ABONO

    Dim LID_ABONO As Long = 0
    Dim LID_TICKET As Long = 0
    Dim LID_LOCAL As Long = 0
 
    Public ReadOnly Property ID_TICKET() As Long
        Get
            Return LID_TICKET
        End Get
    End Property

    Private Sub FRM_FACTURAS_ABONO_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)
    End Sub
 
    ''' <summary>
    ''' The second argument is the invoice being credited and is stored in LID_LOCAL, not
    ''' LID_TICKET. LID_TICKET stays 0 until GUARDAR_ABONO runs. ShowDialog blocks until the form
    ''' closes.
    ''' </summary>
    Public Sub Ficha(ByVal ID_ABONO As Long, ByVal ID_TICKET As Long)
        LID_ABONO = ID_ABONO
        LID_LOCAL = ID_TICKET
        CARGAR_LINEAS(LID_LOCAL)
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' The grid is cleared before loading, and cleared again if anything fails, so a failed load
    ''' leaves it empty rather than half filled.
    ''' </summary>
    Private Sub CARGAR_LINEAS(ByVal LID As Long)

        Dim STR_SQL As String = ""
        Dim TABLA As SoldaVioWs.Services = Nothing

        Try
            STR_SQL = "SELECT A.ID, A.ID_REFERENCIA, A.CANTIDAD, A.PRECIO, A.DESCRIPCION, B.DESCRIPCION AS DESC_IVA "
            STR_SQL = STR_SQL & " FROM TBL_FACTURAS_LINEAS A "
            STR_SQL = STR_SQL & " LEFT JOIN TBL_AUX_TIPO_IVA B ON A.IVA = B.ID AND A.ID_USUARIO = B.ID_USUARIO "
            STR_SQL = STR_SQL & " WHERE A.ELIMINADO = 0 AND A.ID_FACTURA = " & LID & " AND A.ID_USUARIO = " & LID_LOGIN

            GRID_LINEAS.Rows.Clear()

            TABLA = New SoldaVioWs.Services
            TABLA.Url = STR_SERVIDOR & "/Services.asmx"
            Dim DT As DataTable = TABLA.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)

            Dim DTR As DataTableReader = DT.CreateDataReader

            ' Each line costs two extra scalar queries. The reference code is shown only when the
            ' referenced item has ELIMINADO = 0, otherwise the reference cell stays blank.
            ' References are looked up by group when LID_GRUPO > 0 and BLN_REFERENCIAS is set, and
            ' by user otherwise.
            Do While DTR.Read

                STR_SQL = "SELECT ELIMINADO FROM TBL_REFERENCIAS WHERE ID = " & DBL_FILTRO(DTR("ID_REFERENCIA").ToString())
                If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                    STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                Else
                    STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                End If

                Dim STR_REFERENCIA As String = ""

                If LNG_SCALAR(STR_SQL, "", "") = 0 Then

                    STR_SQL = "SELECT CODIGO FROM TBL_REFERENCIAS WHERE ID = " & DBL_FILTRO(DTR("ID_REFERENCIA").ToString())

                    If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                        STR_SQL = STR_SQL & " AND ID_GRUPO = " & LID_GRUPO
                    Else
                        STR_SQL = STR_SQL & " AND ID_USUARIO = " & LID_LOGIN
                    End If

                    STR_REFERENCIA = STR_SCALAR(STR_SQL, "", "")

                End If

                ' The first cell is the unchecked selection box and the second is the line ID.
                ' CMD_CONTINUAR_Click reads the box by index 0 and the ID by index 1, so the
                ' column order must not change.
                GRID_LINEAS.Rows.Add( _
                    False, _
                    LNG_FILTRO(DTR("ID").ToString()), _
                    STR_FORMATO(STR_REFERENCIA, 6, 2), _
                    STR_FORMATO(DTR("DESCRIPCION").ToString(), 6, 2), _
                    STR_FORMATO(DTR("CANTIDAD").ToString(), 6, 2), _
                    STR_FORMATO(DTR("PRECIO").ToString(), 3, 2))

            Loop

            DTR.Close()

            TABLA.Dispose()
            TABLA = Nothing

        Catch ex As Exception

            GRID_LINEAS.Rows.Clear()
            MsgBox("ERROR CARGANDO LAS LINEAS DE LA FACTURA ...", MsgBoxStyle.Exclamation)

        Finally

            If TABLA IsNot Nothing Then TABLA.Dispose()

        End Try

    End Sub

    Private Sub CMD_CONTINUAR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CMD_CONTINUAR.Click

        Dim BLN_CONTINUE As Boolean = False
        Dim STR_SELECCIONADOS As String = ""

        ' EndEdit commits a checkbox the user is still editing, so that its value counts in the
        ' loop below.
        GRID_LINEAS.EndEdit()
        For Each row As DataGridViewRow In GRID_LINEAS.Rows

            If row.Cells(0).Value = True Then
                STR_SELECCIONADOS = STR_SELECCIONADOS & LNG_FILTRO(row.Cells(1).Value) & ","
                BLN_CONTINUE = True
            End If

        Next


        If BLN_CONTINUE = False Then
            MsgBox("DEBE SELECCIONAR ALMENOS UNA LINEA DE DEVOLUCION")
            Exit Sub

        End If

        If STR_SELECCIONADOS <> "" Then

            STR_SELECCIONADOS = STR_SELECCIONADOS.Substring(0, STR_SELECCIONADOS.Length - 1)
            BLN_CONTINUE = GUARDAR_ABONO(LID_ABONO, STR_SELECCIONADOS)

            If BLN_CONTINUE = False Then

                MsgBox("ERROR GUARDANDO ABONO")
                Exit Sub

            End If

        End If

        ' The form closes only after a successful save. Every failure exits early and leaves the
        ' dialog open.
        Me.Close()

    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Function GUARDAR_ABONO(ByVal LID_ABONO As Long, ByVal STR_REGISTROS As String) As Boolean

        Dim STR_SQL As String = ""

        ' This value becomes ID_FACTURA for the new totals and lines, so it must match the ID of
        ' the header inserted next.
        LID_TICKET = OBTENER_ID("TBL_FACTURAS_CABECERAS", "ID")

        ' Left-pads with zeros and keeps the last 8 characters. For example, 42 becomes
        ' "00000042".
        Dim STR_NUMERO As String = Strings.Right("00000000" & OBTENER_ID("(SELECT * FROM CS_FACTURAS_TICKET WHERE ELIMINADO = 0) AS A", "NUMERO").ToString(), 8)

        STR_SQL = " INSERT INTO TBL_FACTURAS_CABECERAS (ID_USUARIO, NUMERO, FECHA, HORA, CLIENTE, OBSERVACIONES, TIPO, FPAGO, DEUDA, ELIMINADO)"

        STR_SQL = STR_SQL & " SELECT " & LID_LOGIN & "," & SQL_FORMATO(STR_NUMERO, 6, 2) & ","

        STR_SQL = STR_SQL & SQL_FORMATO(Today.ToShortDateString(), 1, 2) & ","

        STR_SQL = STR_SQL & SQL_FORMATO(Now.ToShortTimeString(), 5, 2) & ","

        ' CLIENTE, OBSERVACIONES and FPAGO are copied from the original header. TIPO is set to 2,
        ' DEUDA receives LID_ABONO, and the new header is not marked deleted.
        STR_SQL = STR_SQL & " CLIENTE, OBSERVACIONES, 2, FPAGO, " & LID_ABONO & ", 0 "

        STR_SQL = STR_SQL & " FROM TBL_FACTURAS_CABECERAS "

        STR_SQL = STR_SQL & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

        If SQL_QUERY(STR_SQL, "", "") = False Then

            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS CABECERAS DEL TICKET ...", MsgBoxStyle.Exclamation)
            Return False

        End If

        STR_SQL = "INSERT INTO TBL_FACTURAS_TOTALES (ID_USUARIO, ID_FACTURA, SUMA, DTO, BASE_IMP, IVA, TOTAL)"
        ' Every total is multiplied by -1. For example, an original TOTAL of 121.00 becomes
        ' -121.00.
        STR_SQL = STR_SQL & " SELECT " & LID_LOGIN & "," & LID_TICKET & ", SUMA * -1, DTO * -1, BASE_IMP * -1, IVA * -1, TOTAL * -1 "
        STR_SQL = STR_SQL & " FROM TBL_FACTURAS_TOTALES WHERE ID_FACTURA = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

        If SQL_QUERY(STR_SQL, "", "") = False Then

            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LOS TOTALES DE LA FACTURA ...", MsgBoxStyle.Exclamation)
            Return False

        End If


        STR_SQL = " INSERT INTO TBL_FACTURAS_LINEAS (ID_USUARIO, ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO)"

        ' Only the quantity is negated, and price, VAT and discount are copied unchanged. A line
        ' of 3 units at 10.00 becomes -3 units at 10.00.
        STR_SQL = STR_SQL & " SELECT " & LID_LOGIN & "," & LID_TICKET & ", ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD * -1, "

        STR_SQL = STR_SQL & " PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO FROM TBL_FACTURAS_LINEAS "

        STR_SQL = STR_SQL & " WHERE ID_FACTURA = " & LID_LOCAL

        STR_SQL = STR_SQL & " AND ID IN (" & STR_REGISTROS & ") AND ID_USUARIO = " & LID_LOGIN

        If SQL_QUERY(STR_SQL, "", "") = False Then

            MsgBox("ERROR ARCHIVANDO LOS DATOS DE LAS LINEAS DEL TICKET ...", MsgBoxStyle.Exclamation)
            Return False

        End If

        Return True

    End Function

End Class
