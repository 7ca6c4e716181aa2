Public Class FRM_DIETARIO_EMPLEADOS
    Private LID_LOCAL As Long = 0
    Private INT_ACCION As Integer = 0   'ACCION A REALIZAR (NUEVA GUARDA O ACTUALIZACION) (STD = 0)
    '      MODIFICA ID

    Private Sub FRM_DIETARIO_EMPLEADOS_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'ASIGNAMOS COLOR AL FORM
        MOD_PANTALLAS.ASIGNAR_COLOR_FORM(Me)

        'SEGURIDAD DEL DIETARIO
        If MOD_VARIABLES.BLN_SEG(INT_BLNSEG.DIETARIO) = False Or MOD_VARIABLES.BLN_SEG(INT_BLNSEG.AUXILIARES) = False Then
            'AVISAMOS DE QUE NO POSEE LICENCIA PARA ACCEDER A DIETARIO
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        'SEGURIDAD DE DIETARIO EMPLEADOS INGRESAR
        If MOD_VARIABLES.BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then
            ' When flag 27 is set, saving and adding holidays are disabled.
            CMD_GUARDAR.Enabled = False
            CMD_NUEVO_TICKET.Enabled = False
        End If

        'CARGAMOS LOS NOMBRES SI LO HUBIESE
        TXT_NOMBRE1.Text = MOD_ACCESO_DATOS.STR_SCALAR("SELECT NOMBRE FROM TBL_DIETARIO_EMPLEADOS WHERE CODIGO = 1 AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN, "", "")
        TXT_NOMBRE2.Text = MOD_ACCESO_DATOS.STR_SCALAR("SELECT NOMBRE FROM TBL_DIETARIO_EMPLEADOS WHERE CODIGO = 2 AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN, "", "")
        TXT_NOMBRE3.Text = MOD_ACCESO_DATOS.STR_SCALAR("SELECT NOMBRE FROM TBL_DIETARIO_EMPLEADOS WHERE CODIGO = 3 AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN, "", "")
        TXT_NOMBRE4.Text = MOD_ACCESO_DATOS.STR_SCALAR("SELECT NOMBRE FROM TBL_DIETARIO_EMPLEADOS WHERE CODIGO = 4 AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN, "", "")
        TXT_NOMBRE5.Text = MOD_ACCESO_DATOS.STR_SCALAR("SELECT NOMBRE FROM TBL_DIETARIO_EMPLEADOS WHERE CODIGO = 5 AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN, "", "")
        TXT_NOMBRE6.Text = MOD_ACCESO_DATOS.STR_SCALAR("SELECT NOMBRE FROM TBL_DIETARIO_EMPLEADOS WHERE CODIGO = 6 AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN, "", "")
        TXT_NOMBRE7.Text = MOD_ACCESO_DATOS.STR_SCALAR("SELECT NOMBRE FROM TBL_DIETARIO_EMPLEADOS WHERE CODIGO = 7 AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN, "", "")
        TXT_NOMBRE8.Text = MOD_ACCESO_DATOS.STR_SCALAR("SELECT NOMBRE FROM TBL_DIETARIO_EMPLEADOS WHERE CODIGO = 8 AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN, "", "")
        TXT_NOMBRE9.Text = MOD_ACCESO_DATOS.STR_SCALAR("SELECT NOMBRE FROM TBL_DIETARIO_EMPLEADOS WHERE CODIGO = 9 AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN, "", "")
        TXT_NOMBRE10.Text = MOD_ACCESO_DATOS.STR_SCALAR("SELECT NOMBRE FROM TBL_DIETARIO_EMPLEADOS WHERE CODIGO = 10 AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN, "", "")

        'CARGAMOS EL NUMERO DE EMPLEADOS
        CMB_EMPLEADOS.Text = MOD_VARIABLES.LID_NUMERO_EMPLEADOS.ToString

        'CARGAMOS LAS HORAS DE INICIO DE LA CLASE
        ' As the picker's long time text (9:00:00), the only one Mono's picker reads; none stored is 0:00:00.
        DTP_INICIO1HORA.Text = CDate("01/01/1900 " & MOD_ACCESO_DATOS.STR_SCALAR("SELECT MIN(HORA) FROM TBL_DIETARIO_HORAS WHERE ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN, "", "")).ToLongTimeString
        ' The pickers show the first and last stored slot, so the end time shown is the last
        ' 15-minute slot, not a separate closing time.
        DTP_FINAL2HORA.Text = CDate("01/01/1900 " & MOD_ACCESO_DATOS.STR_SCALAR("SELECT MAX(HORA) FROM TBL_DIETARIO_HORAS WHERE ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN, "", "")).ToLongTimeString

        'CARGAMOS LOS FESTIVOS
        MOD_ACCESO_DATOS.LLENAR_GRID(GRID_FESTIVOS, "SELECT ID, FECHA, PROVINCIA, DESCRIPCION FROM TBL_DIETARIO_FESTIVOS WHERE ELIMINADO = 0 AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN, True, "", "")
    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        'SALIMOS
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Returns True when there is nothing to do, which is when the box is empty and no row exists
    ''' for that code. An existing row is always updated, even with an empty name, so clearing a box
    ''' blanks the stored name rather than removing the row.
    ''' </summary>
    Private Function GUARDAR_EMPLEADO(ByVal LID_CODIGO As Long, ByVal TXT_CAMPO As TextBox) As Boolean
        'GUARDA EL NOMBRE, EL CODIGO RECIBIDO COMO
        'PARAMETRO Y DEVUELVE EL ESTADO DEL RESULTADO

        Dim STR_SQL As String = ""

        'EXISTE?
        If MOD_ACCESO_DATOS.LNG_SCALAR("SELECT ID FROM TBL_DIETARIO_EMPLEADOS WHERE CODIGO = " & LID_CODIGO & " AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN, "", "") > 0 Then
            'HACEMOS UPDATE DEL CAMPO
            STR_SQL = STR_SQL & "UPDATE TBL_DIETARIO_EMPLEADOS SET NOMBRE = "
            STR_SQL = STR_SQL & MOD_OPERACIONES.SQL_FORMATO(TXT_CAMPO.Text.Trim, 6, 2)
            STR_SQL = STR_SQL & " WHERE CODIGO = " & LID_CODIGO & " AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN
        Else
            'LO INSERTAMOS
            If TXT_CAMPO.Text.Trim <> "" Then
                STR_SQL = STR_SQL & "INSERT INTO TBL_DIETARIO_EMPLEADOS (ID_USUARIO, CODIGO, NOMBRE) VALUES (" & MOD_VARIABLES.LID_LOGIN & "," & LID_CODIGO
                STR_SQL = STR_SQL & "," & MOD_OPERACIONES.SQL_FORMATO(TXT_CAMPO.Text.Trim, 6, 2) & ")"
            End If

        End If

        'EJECUTAMOS LA SENTENCIA
        If STR_SQL <> "" Then
            If Not MOD_ACCESO_DATOS.SQL_QUERY(STR_SQL, "", "") Then
                MsgBox("ERROR GUARDANDO LOS EMPLEADOS DEL DIETARIO")
                ' False tells the caller to stop saving the remaining employees.
                Return False
            End If
        End If

        'RETORNAMOS OK
        Return True
    End Function
    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        'EMPLEADO 1
        Dim STR_SQL As String = ""
        ' Employees are saved in order 1 to 10. The first failure stops here, leaving earlier
        ' names saved and the hours and employee count untouched.
        If GUARDAR_EMPLEADO(1, TXT_NOMBRE1) = False Then Exit Sub
        'EMPLEADO 2
        If GUARDAR_EMPLEADO(2, TXT_NOMBRE2) = False Then Exit Sub
        'EMPLEADO 3
        If GUARDAR_EMPLEADO(3, TXT_NOMBRE3) = False Then Exit Sub
        'EMPLEADO 4
        If GUARDAR_EMPLEADO(4, TXT_NOMBRE4) = False Then Exit Sub
        'EMPLEADO 5
        If GUARDAR_EMPLEADO(5, TXT_NOMBRE5) = False Then Exit Sub
        'EMPLEADO 6
        If GUARDAR_EMPLEADO(6, TXT_NOMBRE6) = False Then Exit Sub
        'EMPLEADO 7
        If GUARDAR_EMPLEADO(7, TXT_NOMBRE7) = False Then Exit Sub
        'EMPLEADO 8
        If GUARDAR_EMPLEADO(8, TXT_NOMBRE8) = False Then Exit Sub
        'EMPLEADO 9
        If GUARDAR_EMPLEADO(9, TXT_NOMBRE9) = False Then Exit Sub
        'EMPLEADO 10
        If GUARDAR_EMPLEADO(10, TXT_NOMBRE10) = False Then Exit Sub


        'PONEMOS LAS HORAS, COMPROBANDO QUE LA HORA ES CORRECTA
        If DTP_INICIO1HORA.Text <> "0:00:00" And DTP_FINAL2HORA.Text <> "0:00:00" And DTP_FINAL2HORA.Value > DTP_INICIO1HORA.Value Then
            'SI CUMPLE LOS REQUISITOS, PROCEDEMOS A CALCULAR SI LOS MINUTOS DE DIFERENCIA SON IGUAL
            'SI NO SON EL MISMO, PROCEDEMOS A ELIMINAR LAS HORAS ACTUALES E INSERTAR EL RANGO CORRECTO
            Dim DT_INICIO1 As DateTime = MOD_ACCESO_DATOS.STR_SCALAR("SELECT MIN(HORA) FROM TBL_DIETARIO_HORAS WHERE ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN, "", "")
            Dim DT_FINAL2 As DateTime = MOD_ACCESO_DATOS.STR_SCALAR("SELECT MAX(HORA) FROM TBL_DIETARIO_HORAS WHERE ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN, "", "")
            Dim DT_INICIO1_N As DateTime = DTP_INICIO1HORA.Value
            Dim DT_FINAL2_N As DateTime = DTP_FINAL2HORA.Value
            ' The slots are rewritten when the start time or the number of minutes between start
            ' and end differs from the stored ones.
            If Format(DT_INICIO1, "HH:mm") = Format(DT_INICIO1_N, "HH:mm") And DateDiff(DateInterval.Minute, DT_INICIO1, DT_FINAL2) = DateDiff(DateInterval.Minute, DT_INICIO1_N, DT_FINAL2_N) Then
                'LO DEJAMOS ESTAR, QUE NO HAY DIFERENCIAS
            Else
                'PROCEDEMOS A ELIMINAR LOS DATOS ANTIGUOS
                STR_SQL = "DELETE FROM TBL_DIETARIO_HORAS WHERE ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN
                ' The old slots are deleted before the first insert, so if an insert below fails,
                ' the table keeps only the slots written up to that point.
                If Not MOD_ACCESO_DATOS.SQL_QUERY(STR_SQL, "", "") Then
                    MsgBox("ERROR ELIMINANDO LOS DATOS DE HORAS")
                    Exit Sub
                End If
                'INSERTAMOS LAS NUEVAS HORAS DE DICHO PERIODO
                Do Until DT_FINAL2_N < DT_INICIO1_N
                    ' Both ends are stored, in steps of 15 minutes. For example, 09:00 to 20:00
                    ' gives 44 steps plus the end slot, 45 rows in all. If the end is not on a
                    ' step, the last row is the last step before it.
                    STR_SQL = "INSERT INTO TBL_DIETARIO_HORAS (ID_USUARIO, HORA) VALUES (" & MOD_VARIABLES.LID_LOGIN & ",'" & MOD_OPERACIONES.STR_FORMATO(CStr(DT_INICIO1_N), 5, 2) & "')"
                    If Not MOD_ACCESO_DATOS.SQL_QUERY(STR_SQL, "", "") Then
                        MsgBox("ERROR INSERTANDO HORA")
                        Exit Sub
                    End If
                    'SUMAMOS 15 MINUTOS
                    DT_INICIO1_N = DateAdd(DateInterval.Minute, 15, DT_INICIO1_N)
                Loop
            End If
        End If

        'PONEMOS EL NUMERO DE EMPLEADOS
        STR_SQL = "UPDATE TBL_DATOS_CONTROL SET EMPLEADOS = " & MOD_OPERACIONES.SQL_FORMATO(CMB_EMPLEADOS.Text, 7, 2) & " WHERE ID = " & MOD_VARIABLES.LID_LOGIN
        ' The window closes only when this last update succeeds. On failure it stays open, with
        ' names and hours already saved.
        If Not MOD_ACCESO_DATOS.SQL_QUERY(STR_SQL, "", "") Then
            MsgBox("ERROR ACTUALIZANDO LOS EMPLEADOS")
        Else
            MOD_VARIABLES.LID_NUMERO_EMPLEADOS = MOD_OPERACIONES.SQL_FORMATO(CMB_EMPLEADOS.Text, 7, 2)
            'SALIMOS
            Me.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' The grid is reloaded after Ficha returns so that a holiday added there appears in the list.
    ''' </summary>
    Private Sub CMD_NUEVO_TICKET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NUEVO_TICKET.Click
        'ABRIMOS LA FICHA DE LOS FESTIVOS
        FRM_DIETARIO_FESTIVOS.Ficha(2, 0)

        'RECARGAMOS EL GRID
        MOD_ACCESO_DATOS.LLENAR_GRID(GRID_FESTIVOS, "SELECT ID, FECHA, PROVINCIA, DESCRIPCION FROM TBL_DIETARIO_FESTIVOS WHERE ELIMINADO = 0 AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN, True, "", "")
    End Sub

    Private Sub GRID_FESTIVOS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRID_FESTIVOS.DoubleClick
        Try
            'SI NO HAY FILAS, SALIMOS
            If GRID_FESTIVOS.Rows.Count < 1 Then
                ' CurrentRow is used next, so an empty grid must leave before reaching it.
                Exit Sub
            End If

            'GUARDAMOS LA POSICION ACTUAL DEL GRID
            Dim INT_ROW As Long = GRID_FESTIVOS.CurrentRow.Index
            ' The row and scroll position are kept because reloading the grid resets both. They
            ' are restored below.
            Dim INT_POS As Integer = GRID_FESTIVOS.FirstDisplayedScrollingRowIndex

            'FICHA DE LOS FESTIVOS
            FRM_DIETARIO_FESTIVOS.Ficha(1, CLng(GRID_FESTIVOS.CurrentRow.Cells("ID").Value))

            'RECARGAMOS EL GRID
            MOD_ACCESO_DATOS.LLENAR_GRID(GRID_FESTIVOS, "SELECT ID, FECHA, PROVINCIA, DESCRIPCION FROM TBL_DIETARIO_FESTIVOS WHERE ELIMINADO = 0 AND ID_USUARIO = " & MOD_VARIABLES.LID_LOGIN, True, "", "")
            ' If the reloaded list is empty or shorter than before, these indexes fail and the
            ' empty Catch ends the handler without a message.
            GRID_FESTIVOS.Rows(0).Selected = False
            GRID_FESTIVOS.FirstDisplayedScrollingRowIndex = INT_POS
            GRID_FESTIVOS.Rows(CInt(INT_ROW)).Selected = True
        Catch ex As Exception
        End Try
    End Sub
End Class
