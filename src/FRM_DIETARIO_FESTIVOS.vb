''' <summary>
''' Lets the logged-in user view, create, edit or soft-delete one holiday record in
''' TBL_DIETARIO_FESTIVOS, with every query scoped by LID_LOGIN. A caller runs Ficha with a mode and
''' an optional record id. Ficha fills the province combo, either loads the record or defaults the
''' date, and then shows the form modally. Load checks permissions at display time. Save and delete
''' read the mode and id that Ficha stored, so it must run first. Save then builds an UPDATE or an
''' INSERT, and delete flags the row as removed.
''' </summary>
Public Class FRM_DIETARIO_FESTIVOS
    ''' <summary>
    ''' Mode shared by Ficha, GUARDAR and delete: 1 means an existing record and 2 means a new one.
    ''' </summary>
    Dim INT_ACCION As Integer
    Dim LID_LOCAL As Long

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub FRM_DIETARIO_FESTIVOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)
        ' Load only fires inside ShowDialog, after Ficha has filled the fields. Lacking either the
        ' diary or the auxiliaries permission closes the form straight away.
        If BLN_SEG(INT_BLNSEG.DIETARIO) = False Or BLN_SEG(INT_BLNSEG.AUXILIARES) = False Then MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. " & _
            "Disculpe las molestias.") : Me.Dispose() : Exit Sub
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then
            CMD_GUARDAR.Enabled = False
            CMD_ELIMINAR.Enabled = False
        End If
        ' This flag disables delete on its own, even when the user is not read-only.
        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) = True Then CMD_ELIMINAR.Enabled = False
    End Sub

    ''' <summary>
    ''' Any sACCION other than 1 or 2 matches neither branch, so the form opens with empty fields.
    ''' </summary>
    Sub Ficha(ByVal sACCION As Integer, Optional ByVal LID As Long = 0)
        INT_ACCION = sACCION
        LID_LOCAL = LID
        ' The combo is filled before CARGAR so that setting its Text can pick a loaded province.
        LLENAR_COMBO(CMB_ID_PROVINCIA, "SELECT * FROM TBL_AUX_PROVINCIAS WHERE ELIMINADO = 0  AND ID_USUARIO = " & LID_LOGIN, "PROVINCIA", "ID")

        Select Case sACCION
            Case 1
                'Detalle
                Call CARGAR(LID)

            Case 2
                'Nuevo
                DTP_FECHA.Value = Today
                DTP_FECHA.Focus()
        End Select

        Me.ShowDialog()

    End Sub

    Private Sub CARGAR(ByVal LID As Long)
        Dim SQL As String
        Dim TBL_TABLA As DataTable
        Dim RES_RESULTADO As DataTableReader

        ' A record belonging to another user returns no rows, which leaves the fields at their
        ' defaults.
        SQL = "SELECT * FROM TBL_DIETARIO_FESTIVOS " & _
               "WHERE ID = " & LID & " AND " & _
               "ID_USUARIO = " & LID_LOGIN

        Try
            Dim INT_WS As New SoldaVioWs.Services
            INT_WS.Url = STR_SERVIDOR + "/Services.asmx"
            TBL_TABLA = INT_WS.DB_DATATABLE(SQL, STR_TOKEN, STR_BD)

            RES_RESULTADO = TBL_TABLA.CreateDataReader

            ' If several rows match, the last row's values are what stay on screen.
            While RES_RESULTADO.Read
                'INFO BASICA
                If RES_RESULTADO("FECHA") Is DBNull.Value = False Then DTP_FECHA.Text = STR_FORMATO(RES_RESULTADO("FECHA").ToString, 1, 2)
                CMB_ID_PROVINCIA.Text = RES_RESULTADO("PROVINCIA").ToString
                TXT_DESCRIPCION.Text = RES_RESULTADO("DESCRIPCION").ToString
            End While

            RES_RESULTADO.Close()
            INT_WS.Dispose()
            INT_WS = Nothing

        Catch AS_EXCEPTION As Exception
            MsgBox("ERROR CARGANDO EL DIA FESTIVO ...", MsgBoxStyle.Exclamation)
            ' Disabling save stops a form that failed to load from writing blank or partial values
            ' over the record.
            CMD_GUARDAR.Enabled = False

        End Try
    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        ' Only the description is checked; the date and province are saved as they are.
        If TXT_DESCRIPCION.Text = "" Then
            MsgBox("DEBE INTRODUCIR UNA DESCRIPCION PARA EL DÍA FESTIVO")
            Exit Sub
        End If

        ' On failure the form stays open with what was typed, so the user can retry.
        If GUARDAR() = True Then Me.Dispose()

    End Sub

    Private Function GUARDAR() As Boolean
        Dim SQL As String : SQL = "" : GUARDAR = False

        Select Case INT_ACCION
            Case 1
                SQL = "UPDATE TBL_DIETARIO_FESTIVOS SET "
                SQL += " FECHA = " & SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                SQL += " PROVINCIA = " & SQL_FORMATO(CMB_ID_PROVINCIA.Text, 6, 2) & ","
                SQL += " DESCRIPCION = " & SQL_FORMATO(TXT_DESCRIPCION.Text, 6, 2)
                SQL += " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

            Case 2
                SQL = " INSERT INTO TBL_DIETARIO_FESTIVOS (ID_USUARIO, FECHA, PROVINCIA, DESCRIPCION, ELIMINADO) "
                SQL += " VALUES (" & LID_LOGIN & ","
                SQL += SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                SQL += SQL_FORMATO(CMB_ID_PROVINCIA.Text, 6, 2) & ","
                SQL += SQL_FORMATO(TXT_DESCRIPCION.Text, 6, 2) & ",0)"

        End Select

        If SQL_QUERY(SQL, "", "") = False Then
            MsgBox("ERROR GUARDANDO EL DIA FESTIVO ...", MsgBoxStyle.Exclamation) : Exit Function
        Else
            INT_ACCION = 1 : GUARDAR = True
        End If

    End Function

    Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Dim SQL As String

        If MsgBox("SE VA A ELIMINAR EL DIA FESTIVO. ¿ESTA SEGURO DE CONTINUAR?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            Select Case INT_ACCION
                ' In new mode nothing has been stored yet, so deleting only closes the form.
                Case 2
                    Me.Dispose()

                Case 1
                    ' The row is kept and only flagged with ELIMINADO = 1.
                    SQL = "UPDATE TBL_DIETARIO_FESTIVOS SET ELIMINADO = 1 " & _
                    " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
                    If SQL_QUERY(SQL, "", "") = False Then
                        MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation) : Exit Sub
                    Else
                        Me.Dispose()
                    End If
            End Select

        End If
    End Sub

End Class
