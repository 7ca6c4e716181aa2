' Fills two combo boxes with the selected client's non-deleted optometry and contact-lens records
' for the logged-in user, newest first, and keeps grid data errors from being thrown.
Partial Public Class FRM_IMPAGADOS_DETALLE_OPTICA
    Inherits System.Windows.Forms.Form

    Private Sub LLENAR_COMBOS_OPTOMETRIA()

        Dim STR_CONSULTA As String = ""

        ' When BLN_COMBOS is False, both combos are left unchanged.
        If BLN_COMBOS = False Then Exit Sub

        Try

            ' Zero-pads each date part, so day 5 becomes '005' and RIGHT keeps '05'; each item
            ' then reads "F: dd/mm/yyyy T:type EMP:employee".
            STR_CONSULTA = "SELECT ID, 'F: ' + RIGHT('00' + CAST(DAY(FECHA) AS NVARCHAR),2) + '/' + RIGHT('00' + CAST(MONTH(FECHA) AS NVARCHAR) ,2) + '/' + RIGHT('0000' + CAST(YEAR(FECHA) AS NVARCHAR) ,4) + ' T:' + TIPO_LENTE + ' EMP:' + CAST(EMPLEADO AS NVARCHAR) AS DESCRIPCION "
            STR_CONSULTA = STR_CONSULTA & " FROM TBL_CLIENTES_OPTOMETRIA "
            STR_CONSULTA = STR_CONSULTA & " WHERE ELIMINADO = 0 AND ID_CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE) & " AND ID_USUARIO = " & LID_LOGIN
            STR_CONSULTA = STR_CONSULTA & " ORDER BY FECHA DESC "

            ' Any failure in either query is swallowed, so a failed first fill also skips the
            ' second.
            LLENAR_COMBO(CMB_ID_OPTOMETRIA, STR_CONSULTA, "DESCRIPCION", "ID")

            ' Same shape as the optometry query, but labels the brand with M:.
            STR_CONSULTA = "SELECT ID, 'F: ' + RIGHT('00' + CAST(DAY(FECHA) AS NVARCHAR),2) + '/' + RIGHT('00' + CAST(MONTH(FECHA) AS NVARCHAR) ,2) + '/' + RIGHT('0000' + CAST(YEAR(FECHA) AS NVARCHAR) ,4) + ' M:' + MARCA + ' EMP:' + CAST(EMPLEADO AS NVARCHAR) AS DESCRIPCION"
            STR_CONSULTA = STR_CONSULTA & " FROM TBL_CLIENTES_LENTILLAS "
            STR_CONSULTA = STR_CONSULTA & " WHERE ELIMINADO = 0 AND ID_CLIENTE = " & COMBO_FORMATO(CMB_CLIENTE) & " AND ID_USUARIO = " & LID_LOGIN
            STR_CONSULTA = STR_CONSULTA & " ORDER BY FECHA DESC "

            LLENAR_COMBO(CMB_ID_LENTILLAS, STR_CONSULTA, "DESCRIPCION", "ID")

        Catch ex As Exception

        End Try

    End Sub


    Private Sub GRID_LINEAS_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles GRID_LINEAS.DataError

        ' Suppresses the exception the grid would otherwise raise for a bad cell value.
        e.ThrowException = False

    End Sub

End Class
