Imports System.Drawing.Printing
Imports System.IO

Public Class FRM_DIETARIO
    ''' <summary>
    ''' LID_LOCAL stays 0 here because no method in this form assigns it.
    ''' </summary>
    Dim LID_LOCAL As Long = 0
    ''' <summary>
    ''' The hour slot to highlight and scroll to, in "HH:MM" form. Ficha sets it, and
    ''' PRECARGAR_DIETARIO compares it with each row of the HORA column. The double-click and
    ''' location handlers declare their own local STR_HORA, which hides this field inside those
    ''' methods.
    ''' </summary>
    Dim STR_HORA As String = ""
    ''' <summary>
    ''' Set to True only by Ficha when the form is opened as a modal dialog. The Resize handler
    ''' reads it so that it does not strip the dialog border.
    ''' </summary>
    Dim SHW_DLG As Boolean = False
    ''' <summary>
    ''' The client and bono passed to Ficha are kept here and forwarded unchanged to
    ''' FRM_DIETARIO_DETALLE whenever a new appointment is started from this form.
    ''' </summary>
    Dim LID_CLIENTE As Long = 0
    Dim LID_BONO As Long = 0

    ''' <summary>
    ''' Rebuilds the calendar's bold dates from scratch. It bolds every Sunday of the current year,
    ''' then every stored holiday of the logged-in user moved into the current year.
    ''' RemoveAllBoldedDates runs first so that repeated calls, such as the one after editing
    ''' employees, do not pile up dates. UpdateBoldedDates runs after the Try, so the calendar is
    ''' redrawn even when the service call fails; in that case only the Sundays stay bolded.
    ''' </summary>
    Private Sub PINTAR_FESTIVOS()
        'COLOREAR LOS FESTIVOS

        MC_CALENDARIO.RemoveAllBoldedDates()

        'PINTA LOS DOMINGOS COMO FESTIVOS PARA TODO EL AÑO
        Dim DIA_DINICIO As Date = CDate("01/01/" + Today.Year.ToString)

        ' 0 To 365 is 366 steps. In a non-leap year the last step lands on the first of January of
        ' the next year, and it is bolded if that day is a Sunday.
        For C_FECHAS As Integer = 0 To 365
            Dim DATE_DIETARIO As Date = DateAdd(DateInterval.Day, C_FECHAS, DIA_DINICIO)
            ' With FirstDayOfWeek.Sunday, Weekday returns 1 for Sunday and 7 for Saturday.
            If Weekday(DATE_DIETARIO, FirstDayOfWeek.Sunday) = 1 Then
                MC_CALENDARIO.AddBoldedDate(DATE_DIETARIO)
            End If
        Next

        Dim STR_SQL As String = "SELECT * FROM CS_DIETARIO_FESTIVOS WHERE ID_USUARIO = " & LID_LOGIN

        Try
            Dim WS_DIETARIO As New SoldaVioWs.Services
            WS_DIETARIO.Url = STR_SERVIDOR & "/Services.asmx"
            Dim DT_DIETARIO As DataTable = WS_DIETARIO.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim DTR_DIETARIO As DataTableReader = DT_DIETARIO.CreateDataReader

            While DTR_DIETARIO.Read
                Dim DATE_DIETARIO As Date = DTR_DIETARIO.Item("FECHA").ToString
                ' The stored year is dropped and replaced by the current one, so a holiday saved
                ' once recurs every year. The "d/m/yyyy" text is converted back to Date by the
                ' current culture, so this only rebuilds the right day where the culture reads the
                ' day first.
                DATE_DIETARIO = DATE_DIETARIO.Day & "/" & DATE_DIETARIO.Month & "/" & Today.Year.ToString
                MC_CALENDARIO.AddBoldedDate(DATE_DIETARIO)
            End While
            DTR_DIETARIO.Close()
            WS_DIETARIO.Dispose()
            WS_DIETARIO = Nothing
        Catch ex As Exception

        End Try
        MC_CALENDARIO.UpdateBoldedDates()
    End Sub

    ''' <summary>
    ''' The form is shown borderless when it is embedded, and it is forced back to no border on
    ''' every resize. Ficha sets SHW_DLG before it switches to FixedDialog, so the dialog border
    ''' survives the resize that follows.
    ''' </summary>
    Private Sub FRM_DIETARIO_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If SHW_DLG = False Then
            If Me.FormBorderStyle <> Windows.Forms.FormBorderStyle.None Then Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        End If
    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        CMD_SALIR.Click

        Dispose()

    End Sub

    ''' <summary>
    ''' When the DIETARIO permission is missing, the form disposes itself and returns before
    ''' anything else runs. The read-only permission only disables the buttons and menu that create
    ''' appointments, locations, multi-appointments and notices.
    ''' </summary>
    Private Sub FRM_DIETARIO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        MyBase.Load

        ASIGNAR_COLOR_FORM(Me)
        If BLN_SEG(INT_BLNSEG.DIETARIO) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then
            MulticitaToolStripMenuItem.Enabled = False
            CMD_AGREGAR_UBICACION.Enabled = False
            CMD_NUEVA_CITA.Enabled = False
            CMD_AVISOS.Enabled = False
        End If

        ' Clears the automatic selection of the first location row. It indexes row 0, so the
        ' locations grid must already contain a row at this point.
        GRID_UBICACIONES.Rows(0).Selected = False

        ToolTip1.SetToolTip(Me.CMD_NUEVA_CITA, "Haga doble click sobre cualquier celda del dietario para añadir o modificar una cita")

    End Sub

    ''' <summary>
    ''' Entry point that prepares and shows the diary for FECHA. The order matters. Locations and
    ''' holidays load first. The calendar selection is set before PRECARGAR_DIETARIO because that
    ''' method reads SelectionRange.Start to pick the weekday's availability. Appointments are laid
    ''' onto the rebuilt grid last. With SHOW_DLG the call blocks in ShowDialog until the form
    ''' closes; otherwise CARGAR_PANTALLA displays it.
    ''' </summary>
    Public Sub Ficha(ByVal FECHA As Date, Optional ByVal STR_HORA_D As String = "", Optional ByVal SHOW_DLG As Boolean = False, _
                     Optional ByVal CLIENTE As Long = 0, Optional ByVal BONO As Long = 0)

        LID_CLIENTE = CLIENTE
        LID_BONO = BONO

        ' With no hour given, the current time is snapped to a quarter slot. Minutes 0–15 become
        ' "00", 16–30 become "15", 31–45 become "30", and 46–59 become "45". For example, 9:52
        ' gives "09:45", 10:16 gives "10:15" and 10:15 gives "10:00". The hour is padded to two
        ' digits. This relies on the short time string separating hours and minutes with a colon.
        If STR_HORA_D = "" Then
            Dim STR_SPLIT() As String = Split(Now.ToShortTimeString, ":")
            If LNG_FILTRO(STR_SPLIT(1)) <= 15 Then STR_HORA = "00"
            If LNG_FILTRO(STR_SPLIT(1)) > 15 And LNG_FILTRO(STR_SPLIT(1)) <= 30 Then STR_HORA = "15"
            If LNG_FILTRO(STR_SPLIT(1)) > 30 And LNG_FILTRO(STR_SPLIT(1)) <= 45 Then STR_HORA = "30"
            If LNG_FILTRO(STR_SPLIT(1)) > 45 Then STR_HORA = "45"
            STR_HORA = STR_SPLIT(0).ToString.PadLeft(2, "0") + ":" + STR_HORA
        Else

            STR_HORA = STR_HORA_D
        End If

        CARGAR_GRID_UBICACIONES()

        GRID_UBICACIONES.Rows(0).Selected = False

        PINTAR_FESTIVOS()

        ' Start and end are set to the same day so that SelectionRange.Start is exactly FECHA.
        MC_CALENDARIO.SelectionStart = FECHA
        MC_CALENDARIO.SelectionEnd = FECHA

        PRECARGAR_DIETARIO()

        CARGAR_DIETARIO(FECHA)

        ' SHW_DLG is set before the border style changes so that the Resize handler leaves
        ' FixedDialog in place.
        If SHOW_DLG = True Then
            SHW_DLG = True
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
            Me.ShowDialog()

        Else
            CARGAR_PANTALLA(Me, False, False)
        End If

    End Sub

    ''' <summary>
    ''' Reloads the locations grid and rebuilds the "Acciones" context menu from the same rows. The
    ''' menu gets two fixed entries that call ACTUALIZAR_DISPONIBILIDAD, then a separator, then one
    ''' entry per location handled by Acciones_Click. The service call happens before anything is
    ''' cleared, so a failing call leaves the previous grid and menu as they were; the exception is
    ''' swallowed.
    ''' </summary>
    Private Sub CARGAR_GRID_UBICACIONES()

        Dim STR_SQL As String = ""

        Try
            STR_SQL = "SELECT * FROM TBL_DIETARIO_UBICACIONES" & _
                " WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & _
                " ORDER BY ID "

            Dim WS_DIETARIO As New SoldaVioWs.Services
            WS_DIETARIO.Url = STR_SERVIDOR & "/Services.asmx"
            Dim DT_DIETARIO As DataTable = WS_DIETARIO.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim DTR_DIETARIO As DataTableReader = DT_DIETARIO.CreateDataReader

            GRID_UBICACIONES.Rows.Clear()

            ' The items are cleared before they are re-added, so reloading after a location edit
            ' does not duplicate menu entries.
            Acciones.Items.Clear()
            Dim IT_ASIGNAR As New ToolStripMenuItem
            IT_ASIGNAR.Text = "Asignar Horario"
            AddHandler IT_ASIGNAR.Click, AddressOf Asignar_Click
            Acciones.Items.Add(IT_ASIGNAR)

            Dim IT_ANULAR As New ToolStripMenuItem
            IT_ANULAR.Text = "Anular Horario"
            AddHandler IT_ANULAR.Click, AddressOf Anular_Click
            Acciones.Items.Add(IT_ANULAR)
            Dim IT_SEPARADOR As New ToolStripSeparator
            Acciones.Items.Add(IT_SEPARADOR)

            While DTR_DIETARIO.Read
                ' The grid columns are the ID, an empty swatch cell and the name. The swatch's
                ' back color comes from COLOR, which is stored as an ARGB integer and read through
                ' CInt.
                GRID_UBICACIONES.Rows.Add(DTR_DIETARIO.Item("ID").ToString, "", DTR_DIETARIO.Item("UBICACION").ToString)
                GRID_UBICACIONES.Item(1, GRID_UBICACIONES.Rows.Count - 1).Style.BackColor = _
                    System.Drawing.Color.FromArgb(CInt(DTR_DIETARIO.Item("COLOR").ToString))

                Dim IT As New ToolStripMenuItem
                IT.Text = DTR_DIETARIO.Item("UBICACION").ToString
                ' The location ID is kept as text in Tag, and Acciones_Click passes it through
                ' LNG_FILTRO. The fixed entries above have no Tag and use their own handlers.
                IT.Tag = DTR_DIETARIO.Item("ID").ToString

                AddHandler IT.Click, AddressOf Acciones_Click
                Acciones.Items.Add(IT)
            End While
            DTR_DIETARIO.Close()
            WS_DIETARIO.Dispose()
            WS_DIETARIO = Nothing
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the schedule grid from nothing. Column 0 holds the hour, and columns
    ''' 1..LID_NUMERO_EMPLEADOS are named by employee code, so a column index is the employee code;
    ''' CARGAR_DIETARIO, the double-click handler and ACTUALIZAR_DISPONIBILIDAD all rely on this.
    ''' Next, one row is added per slot in TBL_DIETARIO_HORAS, and cells where the employee is
    ''' available on the selected weekday are painted Gainsboro. Errors are swallowed, which can
    ''' leave the grid partly built.
    ''' </summary>
    Private Sub PRECARGAR_DIETARIO(Optional ByVal BLN_SITUAR As Boolean = True)

        Dim STR_SQL As String = ""

        GRID_DIETARIO.Rows.Clear()
        GRID_DIETARIO.Columns.Clear()
        GRID_DIETARIO.Columns.Add("HORA", "HORA")
        GRID_DIETARIO.Columns("HORA").Width = 60

        Try

            For C_EMPLEADOS As Integer = 1 To LID_NUMERO_EMPLEADOS
                ' One scalar query runs per employee code. When no name is found, the header falls
                ' back to the code padded to two digits: 3 becomes "03" and 12 stays "12".
                Dim STR_EMPLEADO As String = STR_SCALAR("SELECT NOMBRE FROM TBL_DIETARIO_EMPLEADOS" & _
                                          " WHERE CODIGO = " & C_EMPLEADOS & _
                                          " AND ID_USUARIO = " & LID_LOGIN, "", "")
                If STR_EMPLEADO <> "" Then
                    GRID_DIETARIO.Columns.Add(C_EMPLEADOS.ToString, STR_EMPLEADO)
                Else
                    GRID_DIETARIO.Columns.Add(C_EMPLEADOS.ToString, Microsoft.VisualBasic.Right("00" & C_EMPLEADOS.ToString, 2))
                End If
                GRID_DIETARIO.Columns(C_EMPLEADOS.ToString).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            Next


            STR_SQL = "SELECT * FROM TBL_DIETARIO_HORAS" & _
                " WHERE ID_USUARIO = " & LID_LOGIN & " ORDER BY HORA "

            '---------------------------------------------------------------------------
            ' CARGAMOS LAS HORAS PREPARADAS
            '---------------------------------------------------------------------------
            Dim WS_DIETARIO As New SoldaVioWs.Services
            WS_DIETARIO.Url = STR_SERVIDOR & "/Services.asmx"
            ' This query returns a compressed byte array that DecompressData turns into a DataSet.
            ' The availability query below reuses the same service object through DB_DATATABLE.
            Dim BY_HORAS() As Byte = WS_DIETARIO.DB_DATASET(STR_SQL, STR_TOKEN, STR_BD)
            Dim DS_HORAS As DataSet = DecompressData(BY_HORAS)
            Dim DT_HORAS As DataTable = DS_HORAS.Tables(0)
            Dim DTR_HORAS As DataTableReader = DT_HORAS.CreateDataReader
            ' Stays 0 when no slot matches STR_HORA, so the final scroll then goes to the top row.
            Dim INT_HORA As Integer = 0

            While DTR_HORAS.Read
                GRID_DIETARIO.Rows.Add(DTR_HORAS.Item("HORA").ToString)
                GRID_DIETARIO.Item(0, GRID_DIETARIO.Rows.Count - 1).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' Only the slot equal to STR_HORA is painted LightSalmon and remembered for
                ' scrolling; every other hour cell is painted CornflowerBlue.
                If DTR_HORAS.Item("HORA").ToString = STR_HORA Then
                    INT_HORA = GRID_DIETARIO.Rows.Count - 1
                    GRID_DIETARIO.Item(0, INT_HORA).Style.BackColor = System.Drawing.Color.LightSalmon
                Else
                    GRID_DIETARIO.Item(0, GRID_DIETARIO.Rows.Count - 1).Style.BackColor = System.Drawing.Color.CornflowerBlue
                End If
            End While

            DTR_HORAS.Close()

            '-------------------------------------------------------------
            'PREPARAMOS LA DISPONIBILIDAD
            '-------------------------------------------------------------
            Dim DAT_FECHA As Date = MC_CALENDARIO.SelectionRange.Start
            ' Sunday is 1 and Saturday is 7. ACTUALIZAR_DISPONIBILIDAD computes DIA the same way,
            ' so rows it writes are found here.
            Dim LNG_DIA_SEMANA As Long = Weekday(DAT_FECHA, FirstDayOfWeek.Sunday)

            ' Only rows marked available are read, and EMPLEADO is limited to the column count so
            ' the index used below exists.
            STR_SQL = "SELECT * FROM TBL_DIETARIO_HORARIO" & _
            " WHERE EMPLEADO <= " & LID_NUMERO_EMPLEADOS & " AND DISPONIBLE = 1 AND DIA = " & LNG_DIA_SEMANA & _
            " AND ID_USUARIO = " & LID_LOGIN


            DT_HORAS = WS_DIETARIO.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            DTR_HORAS = DT_HORAS.CreateDataReader

            While DTR_HORAS.Read
                Dim INT_EMPLEADO As Integer = LNG_FILTRO(DTR_HORAS.Item("EMPLEADO").ToString)
                Dim STR_HORA_L As String = STR_FORMATO(DTR_HORAS.Item("HORA").ToString, 5, 2)

                'BUSCAMOS LA HORA EN LA COLUMNA
                For i_HORA As Integer = 0 To GRID_DIETARIO.Rows.Count - 1
                    ' A slot is painted only where the formatted HORA equals the hour text in
                    ' column 0; availability rows for hours missing from the slot table paint
                    ' nothing.
                    If GRID_DIETARIO.Item(0, i_HORA).Value = STR_HORA_L Then
                        GRID_DIETARIO.Item(INT_EMPLEADO, i_HORA).Style.BackColor = System.Drawing.Color.Gainsboro
                    End If
                Next

            End While
            DTR_HORAS.Close()
            WS_DIETARIO.Dispose()
            WS_DIETARIO = Nothing
            ' Callers that pass False capture and restore their own scroll position instead.
            If BLN_SITUAR Then GRID_DIETARIO.FirstDisplayedScrollingRowIndex = INT_HORA
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Lays the appointments of one day onto the grid built by PRECARGAR_DIETARIO. Rows ordered by
    ''' HORA are matched to the hour rows, and the appointment ID goes into each cell's Tag;
    ''' CellPainting, the double-click and Acciones_Click all read that Tag. With BLN_LIMPIAR the
    ''' values, tags and tooltips of every employee cell are emptied first, but back colors are not.
    ''' Without it, only cells matched by a returned row are overwritten. An appointment that
    ''' overlaps a slot filled earlier overwrites that cell.
    ''' </summary>
    Private Sub CARGAR_DIETARIO(ByVal STR_FECHA As Date, Optional ByVal BLN_LIMPIAR As Boolean = False)

        Dim STR_SQL As String = ""
        GRID_UBICACIONES.Rows(0).Selected = False
        TXT_FECHA.Text = STR_FECHA.ToLongDateString

        If BLN_LIMPIAR Then

            For i_GRID As Integer = 0 To GRID_DIETARIO.Rows.Count - 1
                For i_COL As Integer = 1 To GRID_DIETARIO.Columns.Count - 1
                    GRID_DIETARIO.Item(i_COL, i_GRID).Value = ""
                    GRID_DIETARIO.Item(i_COL, i_GRID).Tag = Nothing
                    GRID_DIETARIO.Item(i_COL, i_GRID).ToolTipText = ""
                Next i_COL
            Next i_GRID
        End If

        Try

            STR_SQL = "SELECT * FROM CS_DIETARIO" & _
                " WHERE ID_USUARIO = " & LID_LOGIN
            STR_SQL &= " AND FECHA = " & SQL_FORMATO(STR_FECHA.ToShortDateString, 1, 2)
            STR_SQL &= " ORDER BY HORA"

            Dim WS_DIETARIO As New SoldaVioWs.Services
            WS_DIETARIO.Url = STR_SERVIDOR & "/Services.asmx"

            Dim BY_DIETARIO() As Byte = WS_DIETARIO.DB_DATASET(STR_SQL, STR_TOKEN, STR_BD)
            Dim DS_DIETARIO As DataSet = DecompressData(BY_DIETARIO)
            Dim DT_DIETARIO As DataTable = DS_DIETARIO.Tables(0)
            Dim DTR_DIETARIO As DataTableReader = DT_DIETARIO.CreateDataReader

            While DTR_DIETARIO.Read
                Dim INT_EMPLEADO As Integer = LNG_FILTRO(DTR_DIETARIO.Item("EMPLEADO").ToString)
                ' Appointments of employee codes beyond the configured count have no column and
                ' are skipped.
                If INT_EMPLEADO > LID_NUMERO_EMPLEADOS Then
                    Continue While
                End If
                Dim STR_HORA_L As String = STR_FORMATO(DTR_DIETARIO.Item("HORA").ToString, 5, 2)
                Dim LNG_NOM As Long = LNG_FILTRO(DTR_DIETARIO.Item("CLIENTE").ToString)
                Dim INT_TIEMPO As Integer = LNG_FILTRO(DTR_DIETARIO.Item("TIEMPO").ToString)
                Dim STR_DESCRIPCION As String = DTR_DIETARIO.Item("DESCRIPCION").ToString
                Dim LNG_COLOR As Long = LNG_FILTRO(DTR_DIETARIO.Item("COLOR").ToString)
                ' A stored color of 0 is replaced by the fixed default -256 before it reaches
                ' FromArgb.
                If LNG_COLOR = 0 Then LNG_COLOR = -256
                Dim STR_NOM As String = DTR_DIETARIO.Item("NOM").ToString
                Dim STR_ACRONIMO As String = DTR_DIETARIO.Item("ACRONIMO").ToString
                Dim STR_TELF As String = DTR_DIETARIO.Item("TELF").ToString
                ' When the DATOSCLIENTES flag is set, the phone is masked in both the tooltip and
                ' the "TEL:" cell.
                If BLN_SEG(INT_BLNSEG.DATOSCLIENTES) Then
                    STR_TELF = "******"
                End If
                Dim STR_TOOLTIP As String = "CLIENTE: " + STR_NOM + ControlChars.NewLine
                STR_TOOLTIP = STR_TOOLTIP + "TELEFONO: " + STR_TELF + ControlChars.NewLine
                STR_TOOLTIP = STR_TOOLTIP + "DESCRIPCION: " + STR_DESCRIPCION

                'BUSCAMOS LA HORA EN LA COLUMNA
                For i_HORA As Integer = 0 To GRID_DIETARIO.Rows.Count - 1
                    If GRID_DIETARIO.Item(0, i_HORA).Value.ToString = STR_HORA_L Then
                        ' Appointments longer than 15 minutes fill one row per 15 minutes, on the
                        ' assumption that consecutive rows are consecutive quarter hours. C_TIEMPO
                        ' runs from 0 up to INT_TIEMPO-15. So 60 minutes gives steps 0, 15, 30 and
                        ' 45 (four cells), 50 minutes gives 0, 15 and 30 (three cells), and 20
                        ' minutes gives only 0 and falls to a single cell.
                        If INT_TIEMPO > 15 Then
                            Dim INT_CUENTA As Integer = 0
                            For C_TIEMPO As Integer = 0 To INT_TIEMPO - 15 Step 15
                                GRID_DIETARIO.Item(INT_EMPLEADO, i_HORA + INT_CUENTA).Tag = DTR_DIETARIO.Item("ID").ToString
                                ' The first cell shows the description. When a client is set, the
                                ' second cell shows "CTE: " plus the name and the third shows
                                ' "TEL: " plus the phone; further cells only get the tag, color
                                ' and tooltip.
                                If C_TIEMPO = 0 Then GRID_DIETARIO.Item(INT_EMPLEADO, i_HORA + INT_CUENTA).Value = STR_DESCRIPCION
                                GRID_DIETARIO.Item(INT_EMPLEADO, i_HORA + INT_CUENTA).Style.BackColor = System.Drawing.Color.FromArgb(LNG_COLOR)
                                If LNG_NOM > 0 Then
                                    GRID_DIETARIO.Item(INT_EMPLEADO, i_HORA + INT_CUENTA).ToolTipText = STR_TOOLTIP
                                    If C_TIEMPO = 15 Then GRID_DIETARIO.Item(INT_EMPLEADO, i_HORA + INT_CUENTA).Value = "CTE: " & STR_NOM
                                    If C_TIEMPO = 30 Then GRID_DIETARIO.Item(INT_EMPLEADO, i_HORA + INT_CUENTA).Value = "TEL: " & STR_TELF
                                End If
                                ' INT_CUENTA stops advancing at the last grid row, so an
                                ' appointment that runs past the end keeps rewriting the last row
                                ' instead of indexing beyond it. For example, 45 minutes starting
                                ' in the last row ends with that row showing the "TEL:" text.
                                If INT_CUENTA + i_HORA < GRID_DIETARIO.Rows.Count - 1 Then
                                    INT_CUENTA += 1
                                End If
                            Next C_TIEMPO
                        Else
                            ' Appointments of 15 minutes or less, including TIEMPO 0, occupy only
                            ' their start cell. With a client, that cell shows ACRONIMO followed
                            ' by the description.
                            GRID_DIETARIO.Item(INT_EMPLEADO, i_HORA).Tag = DTR_DIETARIO.Item("ID").ToString
                            GRID_DIETARIO.Item(INT_EMPLEADO, i_HORA).Value = STR_DESCRIPCION
                            GRID_DIETARIO.Item(INT_EMPLEADO, i_HORA).Style.BackColor = System.Drawing.Color.FromArgb(LNG_COLOR)
                            If LNG_NOM > 0 Then
                                GRID_DIETARIO.Item(INT_EMPLEADO, i_HORA).Value = STR_ACRONIMO + " - " + STR_DESCRIPCION
                                GRID_DIETARIO.Item(INT_EMPLEADO, i_HORA).ToolTipText = STR_TOOLTIP
                            End If
                        End If

                    End If
                Next i_HORA
            End While
            DTR_DIETARIO.Close()
            WS_DIETARIO.Dispose()
            WS_DIETARIO = Nothing
        Catch ex As Exception
            MsgBox("ERROR CARGANDO LAS CITAS DEL DIETARIO", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Hides the horizontal border between vertically adjacent cells of an employee column that
    ''' share the same non-empty Tag, so an appointment spanning several slots draws as one block.
    ''' Row 0 only looks below, later rows look above, and also below when they are not the last.
    ''' Header cells, which have RowIndex -1, match neither branch. Cells with no Tag keep their
    ''' borders, because Nothing compares equal to "" in this late-bound comparison.
    ''' </summary>
    Private Sub GRID_DIETARIO_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles GRID_DIETARIO.CellPainting

        If e.ColumnIndex > 0 Then
            If e.RowIndex = 0 Then
                If GRID_DIETARIO.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag = _
                    GRID_DIETARIO.Rows(e.RowIndex + 1).Cells(e.ColumnIndex).Tag _
                    And GRID_DIETARIO.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag _
                    <> "" Then

                    e.AdvancedBorderStyle.Bottom = DataGridViewAdvancedCellBorderStyle.None
                End If
            End If
            If e.RowIndex > 0 Then
                If GRID_DIETARIO.Rows(e.RowIndex - 1).Cells(e.ColumnIndex).Tag = _
                    GRID_DIETARIO.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag _
                    And GRID_DIETARIO.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag _
                    <> "" Then

                    e.AdvancedBorderStyle.Top = DataGridViewAdvancedCellBorderStyle.None

                End If

                If e.RowIndex < GRID_DIETARIO.Rows.Count - 1 Then
                    If GRID_DIETARIO.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag = _
                        GRID_DIETARIO.Rows(e.RowIndex + 1).Cells(e.ColumnIndex).Tag _
                        And GRID_DIETARIO.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag _
                        <> "" Then
                        e.AdvancedBorderStyle.Bottom = DataGridViewAdvancedCellBorderStyle.None
                    End If
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Moves the selection back one day. Setting SelectionStart in code does not raise
    ''' DateSelected, so the reload is called explicitly.
    ''' </summary>
    Private Sub CMD_ANTERIOR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        CMD_ANTERIOR.Click

        Dim DAT_FECHA As Date = DateAdd(DateInterval.Day, -1, MC_CALENDARIO.SelectionRange.Start)
        MC_CALENDARIO.SelectionStart = DAT_FECHA
        MC_CALENDARIO.SelectionEnd = DAT_FECHA
        CARGAR_FECHA()

    End Sub

    ''' <summary>
    ''' Same as the previous-day button, one day forward.
    ''' </summary>
    Private Sub CMD_SIGUIENTE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        CMD_SIGUIENTE.Click

        Dim DAT_FECHA As Date = DateAdd(DateInterval.Day, 1, MC_CALENDARIO.SelectionRange.Start)
        MC_CALENDARIO.SelectionStart = DAT_FECHA
        MC_CALENDARIO.SelectionEnd = DAT_FECHA
        CARGAR_FECHA()

    End Sub

    ''' <summary>
    ''' A double-click on an employee cell opens FRM_DIETARIO_DETALLE. An empty cell (Tag 0) starts
    ''' a new appointment through Ficha(2, …) with the selected date, the row's hour, the column
    ''' index as employee code, and the stored client and bono. A filled cell opens Ficha(1, …) with
    ''' the appointment ID, and the other arguments are fixed values. Clicks on the hour column are
    ''' ignored.
    ''' </summary>
    Private Sub GRID_DIETARIO_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        GRID_DIETARIO.DoubleClick

        Dim LNG_TAG As Long = 0

        GRID_DIETARIO.EndEdit()

        If GRID_DIETARIO.Columns(GRID_DIETARIO.CurrentCell.ColumnIndex).Index = 0 Then Exit Sub

        If Not GRID_DIETARIO.CurrentRow.Cells(GRID_DIETARIO.CurrentCell.ColumnIndex).Tag = Nothing Then
            LNG_TAG = LNG_FILTRO(GRID_DIETARIO.CurrentRow.Cells(GRID_DIETARIO.CurrentCell.ColumnIndex).Tag)
        End If

        If LNG_TAG = 0 Then

            Dim DAT_FECHA As Date = MC_CALENDARIO.SelectionRange.Start

            Dim STR_HORA As String = GRID_DIETARIO.CurrentRow.Cells(0).Value.ToString
            ' The column index is the employee code because PRECARGAR_DIETARIO adds employee
            ' columns in code order after the hour column.
            Dim LNG_EMPLEADO As Long = LNG_FILTRO(GRID_DIETARIO.CurrentCell.ColumnIndex)

            If STR_HORA = "" Or LNG_EMPLEADO = 0 Then Exit Sub

            Dim FRM_D As New FRM_DIETARIO_DETALLE
            FRM_D.Ficha(2, 0, DAT_FECHA, STR_HORA, LNG_EMPLEADO, LID_CLIENTE, LID_BONO, False)
        Else

            Dim FRM_D As New FRM_DIETARIO_DETALLE
            FRM_D.Ficha(1, LNG_TAG, Date.MinValue, "10:00", 1, 0, 0, True)

        End If

        Dim INT_ULTIMO_ROW As Long = GRID_DIETARIO.CurrentRow.Index
        ' The scroll position is read before PRECARGAR_DIETARIO rebuilds the rows, because the
        ' rebuild resets it. It is then reapplied, and the appointments are reloaded with
        ' clearing.
        Dim INT_DISPLAY As Integer = GRID_DIETARIO.FirstDisplayedScrollingRowIndex
        PRECARGAR_DIETARIO(False)
        GRID_DIETARIO.Rows(0).Selected = False
        GRID_DIETARIO.FirstDisplayedScrollingRowIndex = INT_DISPLAY
        CARGAR_DIETARIO(MC_CALENDARIO.SelectionRange.Start, True)

    End Sub

    ''' <summary>
    ''' Opens the default FRM_DIETARIO_DETALLE instance in mode 2 with Date.MinValue, "10:00" and
    ''' LID_EMPLEADO instead of a grid cell, then refreshes the grid the same way the double-click
    ''' does.
    ''' </summary>
    Private Sub CMD_NUEVA_CITA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        CMD_NUEVA_CITA.Click

        FRM_DIETARIO_DETALLE.Ficha(2, 0, Date.MinValue, "10:00", LID_EMPLEADO, LID_CLIENTE, LID_BONO, False)

        Dim INT_ULTIMO_ROW As Long = GRID_DIETARIO.CurrentRow.Index
        Dim INT_DISPLAY As Integer = GRID_DIETARIO.FirstDisplayedScrollingRowIndex
        PRECARGAR_DIETARIO(False)
        GRID_DIETARIO.Rows(0).Selected = False
        GRID_DIETARIO.FirstDisplayedScrollingRowIndex = INT_DISPLAY
        CARGAR_DIETARIO(MC_CALENDARIO.SelectionRange.Start, True)

    End Sub

    Private Sub CMD_AVISOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        CMD_AVISOS.Click

        FRM_DIETARIO_AVISOS.ShowDialog()

    End Sub

    ''' <summary>
    ''' After the locations dialog closes, the grid and context menu are rebuilt so the new location
    ''' appears in both.
    ''' </summary>
    Private Sub CMD_AGREGAR_UBICACION_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        CMD_AGREGAR_UBICACION.Click

        FRM_DIETARIO_UBICACIONES.Ficha(2, 0)
        CARGAR_GRID_UBICACIONES()

    End Sub

    ''' <summary>
    ''' Opens the current location row by its ID, then reloads the locations and the day's
    ''' appointments; any exception is swallowed.
    ''' </summary>
    Private Sub GRID_UBICACIONES_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        GRID_UBICACIONES.DoubleClick

        Try
            If GRID_UBICACIONES.Rows.Count < 1 Then Exit Sub
            FRM_DIETARIO_UBICACIONES.Ficha(1, GRID_UBICACIONES.CurrentRow.Cells("ID").Value)
            CARGAR_GRID_UBICACIONES()
            CARGAR_DIETARIO(MC_CALENDARIO.SelectionRange.Start)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Handler for each location entry of the context menu. The location ID comes from the clicked
    ''' item's Tag. Every selected cell that holds an appointment gets that location. Before
    ''' updating, CS_DIETARIO_RESERVAS is checked for another appointment (ID differs) holding the
    ''' same location, date and hour; if one exists, the user must confirm. The hour used is the row
    ''' of the selected cell, not the appointment's start.
    ''' </summary>
    Private Sub Acciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim STR_SQL As String = ""
        Dim LNG_NEW_UBICACION As Long

        If GRID_DIETARIO.Columns(GRID_DIETARIO.CurrentCell.ColumnIndex).Index = 0 Then Exit Sub
        If LNG_FILTRO(sender.tag) = 0 Then Exit Sub

        LNG_NEW_UBICACION = LNG_FILTRO(sender.tag)

        Dim INT_CELL_SELECTED As Integer = GRID_DIETARIO.GetCellCount(DataGridViewElementStates.Selected)

        If INT_CELL_SELECTED = 0 Then
            MsgBox("SELECCIONE UNA CITA PARA ASIGNAR LA UBICACION")
        Else

            ' Several selected cells of one appointment repeat the check, the question and the
            ' update once per cell, all with the same ID.
            For i_sel As Integer = 0 To INT_CELL_SELECTED - 1

                Dim LNG_TAG As Long = LNG_FILTRO(GRID_DIETARIO.SelectedCells.Item(i_sel).Tag)
                If LNG_TAG > 0 Then

                    Dim STR_HORA As String = GRID_DIETARIO.Item(0, GRID_DIETARIO.SelectedCells.Item(i_sel).RowIndex).Value

                    STR_SQL = "SELECT ID FROM CS_DIETARIO_RESERVAS "
                    STR_SQL &= " WHERE FECHA = " & SQL_FORMATO(MC_CALENDARIO.SelectionRange.Start, 1, 2)
                    STR_SQL &= " AND HORA = " & SQL_FORMATO(STR_HORA, 5, 2)
                    STR_SQL &= " AND UBICACION = " & LNG_NEW_UBICACION
                    STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN
                    STR_SQL &= " AND ID <> " & LNG_TAG

                    If LNG_SCALAR(STR_SQL, "", "") > 0 Then

                        If MsgBox("LA UBICACION YA ESTA RESERVADA PARA ESTA HORA. ¿DESEA CONTINUAR?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            STR_SQL = "UPDATE TBL_DIETARIO SET UBICACION = " & LNG_NEW_UBICACION & _
                            " WHERE ID = " & LNG_TAG & " AND ID_USUARIO = " & LID_LOGIN
                            SQL_QUERY(STR_SQL, "", "")
                        End If
                    Else

                        STR_SQL = "UPDATE TBL_DIETARIO SET UBICACION = " & LNG_NEW_UBICACION & _
                        " WHERE ID = " & LNG_TAG & " AND ID_USUARIO = " & LID_LOGIN
                        SQL_QUERY(STR_SQL, "", "")
                    End If


                End If

            Next


            ' The reload runs without PRECARGAR_DIETARIO or clearing, and the rows are then
            ' deselected so the next action starts with no selection.
            CARGAR_DIETARIO(MC_CALENDARIO.SelectionRange.Start)
            For i_rows As Integer = 0 To GRID_DIETARIO.RowCount - 1
                GRID_DIETARIO.Rows(i_rows).Selected = False
            Next
        End If

    End Sub

    Private Sub Asignar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ACTUALIZAR_DISPONIBILIDAD(True)

    End Sub

    Private Sub Anular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ACTUALIZAR_DISPONIBILIDAD(False)

    End Sub

    ''' <summary>
    ''' Writes weekly availability for each selected cell. The column index gives the employee code,
    ''' the row gives the hour, and DIA is the selected date's weekday. A cell changed on a Monday
    ''' therefore changes every Monday. An existing TBL_DIETARIO_HORARIO row is updated; otherwise a
    ''' row is inserted. True comes from "Asignar Horario" and False from "Anular Horario".
    ''' </summary>
    Private Sub ACTUALIZAR_DISPONIBILIDAD(ByVal BLN_VALOR As Boolean)
        Dim STR_SQL As String = ""
        Dim INT_SELECTED As Long

        Dim DAT_FECHA As Date = MC_CALENDARIO.SelectionRange.Start
        Dim LNG_DIA_SEMANA As Long = Weekday(DAT_FECHA, FirstDayOfWeek.Sunday)

        Dim INT_CELL_SELECTED As Integer = GRID_DIETARIO.GetCellCount(DataGridViewElementStates.Selected)

        If INT_CELL_SELECTED = 0 Then
            MsgBox("SELECCIONE UNA CITA PARA ASIGNAR LA DISPONIBILIDAD")
            Exit Sub
        End If


        For i_sel As Integer = 0 To INT_CELL_SELECTED - 1


            Dim LNG_EMPLEADO As Long = LNG_FILTRO(GRID_DIETARIO.SelectedCells.Item(i_sel).ColumnIndex.ToString)
            ' A selected cell in the hour column ends the method at once. Changes already written
            ' for earlier cells stay, and the refresh below is skipped.
            If LNG_EMPLEADO = 0 Then Exit Sub

            Dim STR_HORA As String = GRID_DIETARIO.Item(0, GRID_DIETARIO.SelectedCells.Item(i_sel).RowIndex).Value

            STR_SQL = "SELECT ID FROM TBL_DIETARIO_HORARIO "
            STR_SQL &= " WHERE DIA = " & LNG_DIA_SEMANA
            STR_SQL &= " AND HORA = " & SQL_FORMATO(STR_HORA, 5, 2)
            STR_SQL &= " AND EMPLEADO = " & LNG_EMPLEADO
            STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN

            INT_SELECTED = LNG_SCALAR(STR_SQL, "", "")

            If INT_SELECTED = 0 Then
                '---------------------------------
                'INSERTAMOS

                STR_SQL = " INSERT INTO TBL_DIETARIO_HORARIO (ID_USUARIO, DIA, HORA, EMPLEADO, DISPONIBLE) "
                STR_SQL &= " VALUES (" & LID_LOGIN & "," & LNG_DIA_SEMANA & ","
                STR_SQL &= SQL_FORMATO(STR_HORA, 5, 2) & ","
                STR_SQL &= LNG_EMPLEADO & "," & BOOL_FORMATO(BLN_VALOR) & ")"

            Else
                '------------------------------------
                'ACTUALIZAMOS

                STR_SQL = " UPDATE TBL_DIETARIO_HORARIO SET DISPONIBLE = " & BOOL_FORMATO(BLN_VALOR)
                STR_SQL &= " WHERE ID = " & INT_SELECTED & " AND ID_USUARIO = " & LID_LOGIN

            End If

            ' The first failed write stops the loop with a message, also skipping the refresh.
            If SQL_QUERY(STR_SQL, "", "") = False Then
                MsgBox("ERROR ACTUALIZANDO")
                Exit Sub
            End If

        Next

        Dim INT_ULTIMO_ROW As Long = GRID_DIETARIO.CurrentRow.Index
        Dim INT_DISPLAY As Integer = GRID_DIETARIO.FirstDisplayedScrollingRowIndex
        ' PRECARGAR_DIETARIO repaints availability from the table just written, so the new
        ' Gainsboro cells appear before the appointments are laid on top.
        PRECARGAR_DIETARIO(False)
        GRID_DIETARIO.Rows(0).Selected = False
        GRID_DIETARIO.FirstDisplayedScrollingRowIndex = INT_DISPLAY
        CARGAR_DIETARIO(MC_CALENDARIO.SelectionRange.Start)

    End Sub

    Private Sub MC_CALENDARIO_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles _
        MC_CALENDARIO.DateSelected

        CARGAR_FECHA()

    End Sub

    ''' <summary>
    ''' Reloads the grid for the calendar's current date and shows the holiday text when that date
    ''' is bolded. The calendar is disabled during the reload so no new selection starts meanwhile,
    ''' and Finally re-enables it even after an error. The holiday lookup matches day and month
    ''' only, consistent with PINTAR_FESTIVOS moving holidays into the current year.
    ''' </summary>
    Private Sub CARGAR_FECHA()

        Dim ULTIMO_ROW As Long = GRID_DIETARIO.CurrentRow.Index
        Dim DISPLAY_ROW As Integer = GRID_DIETARIO.FirstDisplayedScrollingRowIndex

        Try
            MC_CALENDARIO.Enabled = False
            PRECARGAR_DIETARIO(False)
            GRID_DIETARIO.Rows(0).Selected = False
            GRID_DIETARIO.FirstDisplayedScrollingRowIndex = DISPLAY_ROW
            CARGAR_DIETARIO(MC_CALENDARIO.SelectionRange.Start)
            TXT_FESTIVO.Visible = False

            For Each d_d As Date In MC_CALENDARIO.BoldedDates
                If d_d = MC_CALENDARIO.SelectionRange.Start Then
                    Dim STR_SQL As String = "SELECT DESCRIPCION FROM CS_DIETARIO_FESTIVOS" & _
                                            " WHERE DAY(FECHA) = " & MC_CALENDARIO.SelectionRange.Start.Day & _
                                            " AND MONTH(FECHA) = " & MC_CALENDARIO.SelectionRange.Start.Month
                    STR_SQL += " AND ID_USUARIO = " & LID_LOGIN

                    Dim STR_DESC As String = STR_SCALAR(STR_SQL, "", "")

                    ' Sundays are bolded without a holiday row, so unless one is stored the query
                    ' returns "" and the label stays hidden.
                    If STR_DESC <> "" Then
                        TXT_FESTIVO.Text = "DIA FESTIVO: " & STR_DESC
                        TXT_FESTIVO.Visible = True
                    End If

                End If
            Next
        Catch ex As Exception

        Finally
            MC_CALENDARIO.Enabled = True
        End Try

    End Sub

    Private Sub ExportarDietarioAGoogleCalendarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        ExportarDietarioAGoogleCalendarToolStripMenuItem.Click

        EXPORTAR_GOOGLE_CALENDAR()

    End Sub

    ''' <summary>
    ''' Exports the user's appointments between two typed dates as iCalendar text: one VEVENT per
    ''' row, ordered by hour. Text that CDate cannot parse throws, and the first catch turns that
    ''' into a message before any file is created. The file is created as soon as a name is chosen.
    ''' The text is written after the service Try, so whatever was built by then is written even
    ''' when the query fails.
    ''' </summary>
    Private Sub EXPORTAR_GOOGLE_CALENDAR()

        Dim DAT_FECHA_DESDE As Date
        Dim DAT_FECHA_HASTA As Date


        Dim FICHERO As New SaveFileDialog
        Dim STR_FICHERO As String

        Dim STR_SQL As String
        Dim STR_GOOGLE_CALENDAR As String

        Try

            Dim STR_FECHA_DESDE As String = InputBox("INTRODUZCA LA FECHA DE INICIO EN FORMATO DD/MM/YYYY. EJEMPLO:01/01/2015")
            DAT_FECHA_DESDE = CDate(FormatDateTime(CDate(STR_FECHA_DESDE), DateFormat.ShortDate))

            If Not IsDate(DAT_FECHA_DESDE) Then
                MsgBox("INTRODUZCA UNA FECHA DE INICIO VÁLIDA", MsgBoxStyle.Information)
                Exit Sub
            End If

            Dim STR_FECHA_HASTA As String = InputBox("INTRODUZCA LA FECHA DE FIN EN FORMATO DD/MM/YYYY. EJEMPLO:01/01/2015")

            DAT_FECHA_HASTA = CDate(FormatDateTime(CDate(STR_FECHA_HASTA), DateFormat.ShortDate))

            If Not IsDate(DAT_FECHA_HASTA) Then
                MsgBox("INTRODUZCA UNA FECHA DE FIN VÁLIDA", MsgBoxStyle.Information)
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox("ERROR AL TRATAR LA FECHA PARA LA VALIDACIÓN.", MsgBoxStyle.Information, "FECHA INVÁLIDA")
            Exit Sub
        End Try


        STR_FICHERO = ""
        FICHERO.Filter = "Archivo de texto (*.csv)|*.csv"
        ' Cancelling the dialog leaves STR_FICHERO empty, and the export stops before any file is
        ' created.
        If FICHERO.ShowDialog() = DialogResult.OK Then STR_FICHERO = FICHERO.FileName

        If STR_FICHERO = "" Then Exit Sub

        Dim FICH As New System.IO.FileInfo(STR_FICHERO)

        Dim SW As StreamWriter = File.CreateText(STR_FICHERO)

        Me.Cursor = Cursors.WaitCursor

        STR_SQL = "SELECT * FROM TBL_DIETARIO "
        STR_SQL &= " WHERE ELIMINADO = 0 AND (FECHA BETWEEN " & SQL_FORMATO(DAT_FECHA_DESDE.ToShortDateString, 1, 2)
        STR_SQL &= " AND " & SQL_FORMATO(DAT_FECHA_HASTA.ToShortDateString, 1, 2) & ") "
        STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN
        STR_SQL &= " ORDER BY HORA"

        STR_GOOGLE_CALENDAR = "BEGIN:VCALENDAR" & ControlChars.NewLine
        STR_GOOGLE_CALENDAR &= "VERSION:2.0" & ControlChars.NewLine

        Try
            Dim WS_DIETARIO As New SoldaVioWs.Services
            WS_DIETARIO.Url = STR_SERVIDOR & "/Services.asmx"

            Dim DT_DIETARIO As DataTable = WS_DIETARIO.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim DTR_DIETARIO As DataTableReader = DT_DIETARIO.CreateDataReader

            While DTR_DIETARIO.Read

                Dim DAT_FECHA As Date = CDate(DTR_DIETARIO.Item("FECHA").ToString.Trim)
                Dim DAT_HORA As Date = CDate(DTR_DIETARIO.Item("HORA").ToString.Trim)
                ' Dates are written as yyyyMMddTHHmmss. For a 09:30 start the time part is
                ' T093000.
                Dim STR_DATE As String = DAT_FECHA.Year.ToString.PadLeft(4, "0") & DAT_FECHA.Month.ToString.PadLeft(2, "0") & DAT_FECHA.Day.ToString.PadLeft(2, "0")
                STR_DATE &= "T" & DAT_HORA.Hour.ToString.PadLeft(2, "0") & DAT_HORA.Minute.ToString.PadLeft(2, "0") & "00"
                Dim STR_DATE_FIN As String = DAT_FECHA.Year.ToString.PadLeft(4, "0") & DAT_FECHA.Month.ToString.PadLeft(2, "0") & DAT_FECHA.Day.ToString.PadLeft(2, "0")
                Dim LNG_TIEMPO As Long = LNG_FILTRO(DTR_DIETARIO.Item("TIEMPO").ToString.Trim)

                ' The end time is the start plus TIEMPO minutes, still on the start day. For
                ' example, 09:30 plus 45 gives T101500, but 23:30 plus 60 gives T003000 on the
                ' same date.
                DAT_HORA = DateAdd(DateInterval.Minute, LNG_TIEMPO, DAT_HORA)
                STR_DATE_FIN &= "T" & DAT_HORA.Hour.ToString.PadLeft(2, "0") & DAT_HORA.Minute.ToString.PadLeft(2, "0") & "00"

                STR_GOOGLE_CALENDAR &= "BEGIN:VEVENT" & ControlChars.NewLine
                STR_GOOGLE_CALENDAR &= "DTSTART:" & STR_DATE & ControlChars.NewLine
                STR_GOOGLE_CALENDAR &= "DTEND:" & STR_DATE_FIN & ControlChars.NewLine
                STR_GOOGLE_CALENDAR &= "SUMMARY:" & DTR_DIETARIO.Item("DESCRIPCION").ToString.Trim & ControlChars.NewLine
                STR_GOOGLE_CALENDAR &= "DESCRIPTION:" & DTR_DIETARIO.Item("DESCRIPCION").ToString.Trim & ControlChars.NewLine
                ' LOCATION holds the text " EMPLEADO" followed by the employee code, not a place.
                STR_GOOGLE_CALENDAR &= "LOCATION: EMPLEADO" & LNG_FILTRO(DTR_DIETARIO.Item("EMPLEADO").ToString.Trim) & ControlChars.NewLine
                STR_GOOGLE_CALENDAR &= "END:VEVENT" & ControlChars.NewLine

                ' DoEvents lets the window repaint while long result sets are turned into text.
                System.Windows.Forms.Application.DoEvents()
            End While
            STR_GOOGLE_CALENDAR &= "END:VCALENDAR"

            DTR_DIETARIO.Close()
            WS_DIETARIO.Dispose()
            WS_DIETARIO = Nothing
        Catch ex As Exception
            MsgBox("NO SE HA PODIDO EXPORTAR EL FICHERO")
        Finally
            Me.Cursor = Cursors.Default
        End Try

        SW.WriteLine(STR_GOOGLE_CALENDAR)
        SW.Flush()
        SW.Close()
        MsgBox("PROCESO DE EXPORTACION FINALIZADO CORRECTAMENTE")

    End Sub

    ''' <summary>
    ''' Opens a fixed web address with the system's default handler; any failure to start it is
    ''' swallowed.
    ''' </summary>
    Private Sub ConsultarDietarioOnlineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        ConsultarDietarioOnlineToolStripMenuItem.Click

        Try
            Dim IE As New Process
            IE.StartInfo.FileName = "http://agenda.example"
            IE.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            IE.Start()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens a fixed video address the same way as the menu entry above.
    ''' </summary>
    Private Sub CMD_VIDEO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        CMD_VIDEO.Click

        Try
            Dim IE As New Process
            IE.StartInfo.FileName = "https://youtu.be/VO4ZL7QP5So"
            IE.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            IE.Start()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Lists the selected day's appointments that have a client, with HORA formatted as "HH:MM" by
    ''' padding each part and keeping the last two characters. For example, hour 9 and minute 5 give
    ''' "09:05". FRM_SELECCION returns the chosen row's first column, which is the client ID. A
    ''' positive ID opens that client's record, and the appointments are then reloaded with
    ''' clearing.
    ''' </summary>
    Private Sub QuienVieneHoyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        QuienVieneHoyToolStripMenuItem.Click

        Dim STR_SQL As String = ""
        STR_SQL &= " SELECT B.ID, RIGHT('00' + CAST(DATEPART(HOUR,A.HORA) AS NVARCHAR),2) + ':' + RIGHT('00' + CAST(DATEPART(MINUTE,A.HORA) AS NVARCHAR),2) AS HORA, "
        STR_SQL &= " B.NOM, A.DESCRIPCION, A.TIEMPO, A.EMPLEADO, A.AVISO "
        STR_SQL &= " FROM TBL_DIETARIO A "
        STR_SQL &= " LEFT JOIN CS_CLIENTES B ON A.CLIENTE = B.ID "
        STR_SQL &= " WHERE A.ELIMINADO = 0 AND ISNULL(A.CLIENTE,0) > 0 AND A.FECHA = " & SQL_FORMATO(MC_CALENDARIO.SelectionRange.Start, 1, 2)
        STR_SQL &= " AND A.ID_USUARIO = " & LID_LOGIN
        STR_SQL &= " ORDER BY HORA, EMPLEADO "

        FRM_SELECCION.FICHA(STR_SQL, "VER CITAS POR CLIENTE")

        Dim LNG_BUSCADO As Long = FRM_SELECCION.ID_BUSCADO

        If LNG_BUSCADO > 0 Then
            FRM_CLIENTES_DETALLE.Ficha(1, LNG_BUSCADO)
            CARGAR_DIETARIO(MC_CALENDARIO.SelectionRange.Start, True)
        End If

    End Sub

    ''' <summary>
    ''' After the employees dialog, the holidays are repainted and the grid is rebuilt from the
    ''' employee table, so headers and availability match it again. The reload without clearing is
    ''' enough because PRECARGAR_DIETARIO has just created empty cells.
    ''' </summary>
    Private Sub EmpleadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        EmpleadosToolStripMenuItem.Click

        FRM_DIETARIO_EMPLEADOS.ShowDialog()
        PINTAR_FESTIVOS()
        Dim LNG_ROW_SELECTED As Long = GRID_DIETARIO.CurrentRow.Index
        Dim INT_DISPLAY As Integer = GRID_DIETARIO.FirstDisplayedScrollingRowIndex
        PRECARGAR_DIETARIO(False)
        GRID_DIETARIO.Rows(0).Selected = False
        GRID_DIETARIO.FirstDisplayedScrollingRowIndex = INT_DISPLAY
        CARGAR_DIETARIO(MC_CALENDARIO.SelectionRange.Start)

    End Sub

    ''' <summary>
    ''' After the multi-appointment dialog, the grid is rebuilt and the appointments are reloaded
    ''' with the scroll position kept.
    ''' </summary>
    Private Sub MulticitaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        MulticitaToolStripMenuItem.Click

        FRM_DIETARIO_MULTICITA.ShowDialog()

        Dim LNG_ROW_SELECTED As Long = GRID_DIETARIO.CurrentRow.Index
        Dim INT_DISPLAY As Integer = GRID_DIETARIO.FirstDisplayedScrollingRowIndex
        PRECARGAR_DIETARIO(False)
        GRID_DIETARIO.Rows(0).Selected = False
        GRID_DIETARIO.FirstDisplayedScrollingRowIndex = INT_DISPLAY
        CARGAR_DIETARIO(MC_CALENDARIO.SelectionRange.Start, True)

    End Sub

End Class
