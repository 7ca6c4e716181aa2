Imports System.IO
Public Class FRM_SMS

    ''' <summary>
    ''' Disposing rather than hiding the form frees its controls, so a later use has to create a new
    ''' instance.
    ''' </summary>
    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Sets up the form for the current mode before the permission check runs. The year and absence
    ''' combos are filled only when that check passes.
    ''' </summary>
    Private Sub FRM_SMS_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ASIGNAR_COLOR_FORM(Me)

        Dim STR_SQL As String

        ' INT_TIPO_SMS selects the channel. Values 0 to 2 are SMS modes and 3 is email; any other
        ' value leaves the designer defaults unchanged.
        Select Case INT_TIPO_SMS
            ' SMS mode limits the message to a single 160-character text.
            Case 0, 1, 2

                CMD_ENVIAR.Text = "Enviar SMS"
                TXT_MENSAJE.MaxLength = 160

            ' Email mode allows up to 2000 characters and renames columns 3 and 5 in both grids,
            ' because those columns then hold the email flag and address. The character counter is
            ' hidden since its 160 limit does not apply.
            Case 3

                CMD_ENVIAR.Text = "Enviar EMAIL"
                TXT_MENSAJE.MaxLength = 2000
                GRID_CLIENTES.Columns(3).HeaderText = "EMAIL"
                GRID_ASIGNADOS.Columns(3).HeaderText = "EMAIL"
                GRID_CLIENTES.Columns(5).HeaderText = "CORREO"
                GRID_ASIGNADOS.Columns(5).HeaderText = "CORREO"
                LBL_CARACTERES.Visible = False

        End Select


        ' Access requires BLN_SEG to report ENVIARPROMO as true and SOLOLECTURA as false. If
        ' either check fails, the form disposes itself inside Load and exits before any combo is
        ' filled.
        If BLN_SEG(INT_BLNSEG.ENVIARPROMO) = False Or BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If


        'BOTON EXPORTAR SOLO SI DISPONE DE PERMISO EXPORTAR E IMPRIMIR 
        If BLN_SEG(INT_BLNSEG.DATOSCLIENTES) = True Then
            ' Export is disabled when BLN_SEG reports DATOSCLIENTES, the same flag that masks
            ' phone and email values in the client grid.
            CMD_EXPORTAR.Enabled = False
        End If

        ' Both year combos get the same distinct list of birth years for the logged-in user, in
        ' ascending order, so any pair can be chosen as a range.
        STR_SQL = "SELECT DISTINCT YEAR(FECHA_NACIMIENTO) AS FECHA FROM TBL_CLIENTES WHERE ID_USUARIO = " & LID_LOGIN & " " &
              "ORDER BY YEAR(FECHA_NACIMIENTO)"

        LLENAR_COMBO(CBO_AÑO_INICIAL, STR_SQL, "FECHA", "FECHA")
        LLENAR_COMBO(CBO_AÑO_FINAL, STR_SQL, "FECHA", "FECHA")

        ' The absence combo shows DESCRIPCION and returns VALOR. LLENAR_GRID_CLIENTES treats VALOR
        ' 0 as no filter, 999 as more than a year, and any other value as the upper end of a day
        ' band.
        LLENAR_COMBO(CBO_NOVIENE_DESDE, "SELECT * FROM TBL_AUX_NO_VIENE ORDER BY VALOR", "DESCRIPCION", "VALOR")

    End Sub

    Private Sub FRM_SMS_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Any resize resets the form to borderless, so no border can reappear after a size change.
        If FormBorderStyle <> FormBorderStyle.None Then FormBorderStyle = FormBorderStyle.None
    End Sub

    Private Sub CMD_BUSCAR_Click(sender As Object, e As EventArgs) Handles CMD_BUSCAR.Click
        LLENAR_GRID_CLIENTES()
    End Sub

    ''' <summary>
    ''' Builds one SQL filter from the averages and the combo values, runs it through the web
    ''' service, and refills GRID_CLIENTES. The grid's six columns must match those of
    ''' GRID_ASIGNADOS, because CMD_ASIGNAR copies cells by index.
    ''' </summary>
    Private Sub LLENAR_GRID_CLIENTES()

        Dim STR_SQL As String = ""
        Dim DBL_GASTO_MEDIO As Double = 0
        Dim DBL_numerO_MEDIO As Double = 0
        ' These bands give each combo its range around the user's average: plus or minus 5 for
        ' spending and plus or minus 2 for visit count.
        Dim DBL_GASTO_DESC As Integer = 5
        Dim DBL_numerO_DESC As Integer = 2


        ' Averages are taken before the filters are applied, so the ALTO/MEDIO/BAJO bands come
        ' from all of the user's clients in the chosen view, not from the filtered set.
        Select Case INT_TIPO_SMS
            Case 0, 1, 2

                DBL_GASTO_MEDIO = DBL_SCALAR("SELECT AVG(GASTO_MEDIO) FROM CS_CLIENTES_SMS WHERE ID_USUARIO = " & LID_LOGIN)
                DBL_numerO_MEDIO = DBL_SCALAR("SELECT AVG(CUENTA) FROM CS_CLIENTES_SMS WHERE ID_USUARIO = " & LID_LOGIN)
                STR_SQL = "SELECT ID, CODIGO, NOM, SMS, MOVIL FROM CS_CLIENTES_SMS WHERE ELIMINADO = 0 "

            Case 3

                DBL_GASTO_MEDIO = DBL_SCALAR("SELECT AVG(GASTO_MEDIO) FROM CS_CLIENTES_EMAIL WHERE ID_USUARIO = " & LID_LOGIN)
                DBL_numerO_MEDIO = DBL_SCALAR("SELECT AVG(CUENTA) FROM CS_CLIENTES_EMAIL WHERE ID_USUARIO = " & LID_LOGIN)
                STR_SQL = "SELECT ID, CODIGO, NOM, EMAIL, CORREO FROM CS_CLIENTES_EMAIL WHERE ELIMINADO = 0 "

        End Select

        ' The grid is cleared before the query runs, so a failed query leaves it empty and not
        ' stale.
        GRID_CLIENTES.Rows.Clear()

        STR_SQL &= " AND ID_USUARIO = " & LID_LOGIN

        If CBO_SEXO.Text <> "" Then STR_SQL &= " AND SEXO = " & SQL_FORMATO(CBO_SEXO.Text, 6, 2)

        ' Both years give an inclusive BETWEEN, and only one gives an open range. For example,
        ' only a start of 1980 produces YEAR(FECHA_NACIMIENTO) >= 1980.
        If Not CBO_AÑO_INICIAL.Text = "" Then

            If Not CBO_AÑO_FINAL.Text = "" Then
                STR_SQL &= " AND YEAR(FECHA_NACIMIENTO) BETWEEN " & SQL_FORMATO(CBO_AÑO_INICIAL.Text, 6, 2) & " AND " & SQL_FORMATO(CBO_AÑO_FINAL.Text, 6, 2)
            Else
                STR_SQL &= " AND YEAR(FECHA_NACIMIENTO) >= " & SQL_FORMATO(CBO_AÑO_INICIAL.Text, 6, 2)
            End If

        Else

            If Not CBO_AÑO_FINAL.Text = "" Then
                STR_SQL &= " AND YEAR(FECHA_NACIMIENTO) <= " & SQL_FORMATO(CBO_AÑO_FINAL.Text, 6, 2)
            End If

        End If

        ' Worked case: if the auxiliary table holds 30, 60 and 90 and 90 is selected, the lookup
        ' below returns 60, so days since ULTIMA must fall BETWEEN 60 AND 90.
        If Not CDbl(CBO_NOVIENE_DESDE.SelectedValue) = 0 Then

            If CDbl(CBO_NOVIENE_DESDE.SelectedValue) = 999 Then
                ' The 999 entry is handled separately and means more than 365 days since ULTIMA.
                STR_SQL &= " AND DATEDIFF(dd,ULTIMA,CURRENT_TIMESTAMP) > 365 "
            Else
                STR_SQL &= " AND DATEDIFF(dd,ULTIMA,CURRENT_TIMESTAMP) BETWEEN "
                ' Looks up the largest VALOR below the selected one, which becomes the lower end
                ' of the band.
                STR_SQL &= LNG_SCALAR("SELECT TOP 1 VALOR FROM TBL_AUX_NO_VIENE WHERE VALOR < " & CBO_NOVIENE_DESDE.SelectedValue.ToString & " ORDER BY VALOR DESC", "", "")
                STR_SQL &= " AND " & CBO_NOVIENE_DESDE.SelectedValue.ToString
            End If

        End If

        If CBO_FRECUENCIA.Text <> "" Then

            Select Case CBO_FRECUENCIA.Text
                ' Example: an average CUENTA of 6.3 gives ALTO > 8.3, MEDIO between 4.3 and 8.3,
                ' and BAJO < 4.3. The band edges are inclusive only for MEDIO.
                Case "ALTO" : STR_SQL &= " AND CUENTA > " & SQL_FORMATO((DBL_numerO_MEDIO + DBL_numerO_DESC).ToString, 2, 2)
                Case "MEDIO" : STR_SQL &= " AND CUENTA BETWEEN  " & SQL_FORMATO((DBL_numerO_MEDIO - DBL_numerO_DESC).ToString, 2, 2) & " AND " & SQL_FORMATO((DBL_numerO_MEDIO + DBL_numerO_DESC).ToString, 2, 2)
                Case "BAJO" : STR_SQL &= " AND CUENTA < " & SQL_FORMATO((DBL_numerO_MEDIO - DBL_numerO_DESC).ToString, 2, 2)
            End Select

        End If

        If CBO_GASTO_MEDIO.Text <> "" Then

            Select Case CBO_GASTO_MEDIO.Text
                ' Example: an average spend of 30 gives ALTO > 35, MEDIO between 25 and 35, and
                ' BAJO < 25.
                Case "ALTO" : STR_SQL &= " AND GASTO_MEDIO > " & SQL_FORMATO((DBL_GASTO_MEDIO + DBL_GASTO_DESC).ToString, 2, 2)
                Case "MEDIO" : STR_SQL &= " AND GASTO_MEDIO BETWEEN " & SQL_FORMATO((DBL_GASTO_MEDIO - DBL_GASTO_DESC).ToString, 2, 2) & " AND " & SQL_FORMATO((DBL_GASTO_MEDIO + DBL_GASTO_DESC).ToString, 2, 2)
                Case "BAJO" : STR_SQL &= " AND GASTO_MEDIO < " & SQL_FORMATO((DBL_GASTO_MEDIO - DBL_GASTO_DESC).ToString, 2, 2)
            End Select
        End If

        ' Any error from the service or from reading rows is shown in a message box. The sort and
        ' the count label below still run on whatever rows were added.
        Try

            Dim WS As New SoldaVioWs.Services
            WS.Url = STR_SERVIDOR & "/Services.asmx"

            Dim DTB_DATOS As DataTable
            DTB_DATOS = WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim DTR_DATOS As DataTableReader = DTB_DATOS.CreateDataReader

            Do While DTR_DATOS.Read

                Select Case INT_TIPO_SMS

                    Case 0, 1, 2

                        Dim STR_MOVIL As String
                        STR_MOVIL = "******"
                        ' Column 4 always gets the real phone number. Column 5 shows it only when
                        ' BLN_SEG reports DATOSCLIENTES as false and shows asterisks otherwise.
                        ' The send routines read column 4.
                        If BLN_SEG(INT_BLNSEG.DATOSCLIENTES) = False Then STR_MOVIL = DTR_DATOS("MOVIL").ToString

                        ' The SMS column converts to a Boolean and becomes the check cell that the
                        ' send routines count as reachable recipients.
                        GRID_CLIENTES.Rows.Add(
                                STR_FORMATO(DTR_DATOS("ID").ToString, 7, 2),
                                STR_FORMATO(DTR_DATOS("CODIGO").ToString, 6, 2),
                                STR_FORMATO(DTR_DATOS("NOM").ToString, 6, 2),
                                CBool(DTR_DATOS("SMS").ToString),
                                STR_FORMATO(DTR_DATOS("MOVIL").ToString, 6, 2),
                                STR_FORMATO(STR_MOVIL, 6, 2))

                    Case 3

                        Dim STR_MOVIL As String
                        STR_MOVIL = "******"
                        ' Email mode uses the same layout, with CORREO in place of MOVIL and the
                        ' EMAIL flag in column 3.
                        If BLN_SEG(INT_BLNSEG.DATOSCLIENTES) = False Then STR_MOVIL = DTR_DATOS("CORREO").ToString

                        GRID_CLIENTES.Rows.Add(
                                STR_FORMATO(DTR_DATOS("ID").ToString, 7, 2),
                                STR_FORMATO(DTR_DATOS("CODIGO").ToString, 6, 2),
                                STR_FORMATO(DTR_DATOS("NOM").ToString, 6, 2),
                                CBool(DTR_DATOS("EMAIL").ToString),
                                STR_FORMATO(DTR_DATOS("CORREO").ToString, 6, 2),
                                STR_FORMATO(STR_MOVIL, 6, 2))

                End Select


            Loop
            DTR_DATOS.Close()
            WS.Dispose()
            WS = Nothing

        Catch ex As Exception

            MsgBox("ERROR: " & ex.Message, MsgBoxStyle.Critical, "ERROR BUSCANDO CLIENTES")

        End Try

        ' Both grids are kept sorted by CODIGO in column 1.
        GRID_CLIENTES.Sort(GRID_CLIENTES.Columns(1), System.ComponentModel.ListSortDirection.Ascending) 'ASC Or DESC
        LBL_CLIENTES.Text = "Clientes asignados: " & GRID_CLIENTES.RowCount

    End Sub

    ''' <summary>
    ''' Copies the selected client rows into GRID_ASIGNADOS and skips any whose ID in cell 0 is
    ''' already there. Matching is numeric, through CLng on both sides.
    ''' </summary>
    Private Sub CMD_ASIGNAR_Click(sender As Object, e As EventArgs) Handles CMD_ASIGNAR.Click

        If GRID_CLIENTES.Rows.Count = 0 Then Exit Sub

        Dim BLN_AÑADIR As Boolean = True

        For Each ROW As DataGridViewRow In GRID_CLIENTES.SelectedRows

            If GRID_ASIGNADOS.Rows.Count > 0 Then

                For INT_LOOP As Integer = 0 To GRID_ASIGNADOS.Rows.Count - 1

                    ' The inner loop does not stop on a match, but the flag stays False once set.
                    If CLng(GRID_ASIGNADOS.Rows(INT_LOOP).Cells(0).Value) = CLng(ROW.Cells(0).Value) Then
                        BLN_AÑADIR = False
                    End If

                Next

            End If

            If BLN_AÑADIR Then
                GRID_ASIGNADOS.Rows.Add(ROW.Cells(0).Value, ROW.Cells(1).Value, ROW.Cells(2).Value, ROW.Cells(3).Value, ROW.Cells(4).Value, ROW.Cells(5).Value)
            Else
                ' Resets the flag after a skipped duplicate so that the next selected row is
                ' tested fresh.
                BLN_AÑADIR = True
            End If

        Next


        ' Re-runs the search, which reloads the client grid and clears its selection.
        LLENAR_GRID_CLIENTES()

        GRID_ASIGNADOS.Sort(GRID_ASIGNADOS.Columns(1), System.ComponentModel.ListSortDirection.Ascending) 'ASC Or DESC
        LBL_ASIGNADOS.Text = "Clientes asignados: " & GRID_ASIGNADOS.Rows.Count

    End Sub

    Private Sub CMD_DESASIGNAR_Click(sender As Object, e As EventArgs) Handles CMD_DESASIGNAR.Click

        If GRID_ASIGNADOS.Rows.Count = 0 Then Exit Sub

        ' Removes each selected row from the assigned list by its current index. The client grid
        ' is not touched.
        For Each ROW As DataGridViewRow In GRID_ASIGNADOS.SelectedRows
            GRID_ASIGNADOS.Rows.RemoveAt(ROW.Index)
        Next

        GRID_ASIGNADOS.Sort(GRID_ASIGNADOS.Columns(1), System.ComponentModel.ListSortDirection.Ascending) 'ASC Or DESC
        LBL_ASIGNADOS.Text = "Clientes asignados: " & GRID_ASIGNADOS.Rows.Count

    End Sub

    Private Sub TXT_MENSAJE_TextChanged(sender As Object, e As EventArgs) Handles TXT_MENSAJE.TextChanged
        ' Counts down from a fixed 160 in every mode. For example, 25 typed characters show
        ' "Quedan 135 caracteres". The label is hidden in email mode.
        LBL_CARACTERES.Text = "Quedan " & 160 - TXT_MENSAJE.Text.Length & " caracteres"
    End Sub

    Private Sub CMD_CONFIGURACION_Click(sender As Object, e As EventArgs) Handles CMD_CONFIGURACION.Click
        FRM_SMS_CONFIGURACION.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sends by the same mode test used in Load. Any mode other than 0 to 3 does nothing.
    ''' </summary>
    Private Sub CMD_ENVIAR_Click(sender As Object, e As EventArgs) Handles CMD_ENVIAR.Click
        ' ***********************************************************
        Select Case INT_TIPO_SMS
            Case 0, 1, 2
                ENVIAR_PROMOCION_SMS()
            Case 3
                ENVIAR_PROMOCION_EMAIL()
        End Select
        ' ***********************************************************
    End Sub

    ''' <summary>
    ''' Runs three checks in order: at least one assigned row, a non-empty message, and at least one
    ''' row flagged in column 3. It then asks for a subject and mails each row with a non-empty
    ''' address in column 4.
    ''' </summary>
    Private Sub ENVIAR_PROMOCION_EMAIL()

        Dim LNG_DESTINATARIOS As Long = 0
        Dim LNG_ASIGNADOS As Long = GRID_ASIGNADOS.Rows.Count
        Dim BLN_CONTINUAR As Boolean = True

        If LNG_ASIGNADOS = 0 Then
            MsgBox("DEBE SELECCIONAR LOS CLIENTES PARA HACER UN ENVIO EMAIL")
            Exit Sub
        End If

        If TXT_MENSAJE.Text.Trim = "" Then
            MsgBox("DEBE RELLENAR EL MENSAJE QUE DESEE ENVIAR A SUS CLIENTES POR EMAIL")
            TXT_MENSAJE.Focus()
            Exit Sub
        End If

        For INT_LOOP As Integer = 0 To LNG_ASIGNADOS - 1
            ' Only the column 3 flag is counted here. The send loop below tests the address text
            ' instead.
            If GRID_ASIGNADOS.Rows(INT_LOOP).Cells(3).Value = True Then LNG_DESTINATARIOS += 1
        Next

        If LNG_DESTINATARIOS = 0 Then
            MsgBox("NO HAY NINGUN CLIENTE SELECCIONADO CON EL CORREO ELECTRÓNICO INFORMADO")
            Exit Sub
        End If

        ' Asks for confirmation when only part of the list is flagged. For example, 8 flagged out
        ' of 10 assigned prompts with those two numbers.
        If LNG_DESTINATARIOS < LNG_ASIGNADOS Then
            If MsgBox("HAY " & LNG_DESTINATARIOS & " CLIENTES QUE TIENEN EL CAMPO CORREO ELECTRONICO INFORMADO DE UN TOTAL DE " &
                      LNG_ASIGNADOS & " CLIENTES DE LA PROMOCION. ¿DESEA CONTINUAR?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If

        ' A cancelled input box returns an empty string, and the send goes ahead with an empty
        ' subject.
        Dim str_asunto As String = InputBox("INTRODUZCA EL ASUNTO DEL EMAIL")

        Try

            ' The send button is disabled and the progress bar shown for the whole loop. Finally
            ' restores both, even when a send throws.
            CMD_ENVIAR.Enabled = False
            PB_ENVIOS.Visible = True
            PB_ENVIOS.Value = 0
            PB_ENVIOS.Maximum = LNG_ASIGNADOS

            For INT_LOOP As Integer = 0 To LNG_ASIGNADOS - 1

                ' DoEvents lets the progress bar repaint during the blocking loop. The disabled
                ' button stops a second send from starting meanwhile.
                Application.DoEvents()
                PB_ENVIOS.Value += 1

                Dim STR_EMAIL As String = GRID_ASIGNADOS.Rows(INT_LOOP).Cells(4).Value
                If STR_EMAIL <> "" Then
                    ENVIAR_EMAIL(STR_EMAIL, str_asunto, TXT_MENSAJE.Text.Trim, "", "", False, True)
                    ' Waits two seconds after each email, so 50 addresses take at least 100
                    ' seconds.
                    Threading.Thread.Sleep(2000)
                End If

            Next

            MsgBox("ENVIO DE PROMOCION EMAIL FINALIZADO CON EXITO")

        Catch ex As Exception

            MsgBox("ERROR: " & ex.Message, MsgBoxStyle.Critical, "ERROR ENVIANDO LA PROMOCION")

        Finally

            PB_ENVIOS.Visible = False
            CMD_ENVIAR.Enabled = True

        End Try

    End Sub

    ''' <summary>
    ''' Follows the email path, but checks credit first and sends with no pause between messages.
    ''' </summary>
    Private Sub ENVIAR_PROMOCION_SMS()

        Dim LNG_DESTINATARIOS As Long = 0
        Dim LNG_ASIGNADOS As Long = GRID_ASIGNADOS.Rows.Count
        Dim BLN_CONTINUAR As Boolean = True

        ' The zero-credit block applies only to mode 1. Modes 0 and 2 go on without any credit
        ' check.
        If LNG_CREDITO = 0 And INT_TIPO_SMS = 1 Then
            If MsgBox("DEBE DISPONER DE CREDITOS SMS PARA REALIZAR UN ENVIO. ¿DESEA SOLICITAR CREDITO SMS AHORA?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                FRM_ACERCADE.ShowDialog()
            End If
            Exit Sub
        End If


        If LNG_ASIGNADOS = 0 Then
            MsgBox("DEBE SELECCIONAR LOS CLIENTES PARA HACER UN ENVIO SMS")
            Exit Sub
        End If

        If TXT_MENSAJE.Text.Trim = "" Then
            MsgBox("DEBE RELLENAR EL MENSAJE QUE DESEE ENVIAR A SUS CLIENTES POR SMS")
            TXT_MENSAJE.Focus()
            Exit Sub
        End If

        For INT_LOOP As Integer = 0 To LNG_ASIGNADOS - 1
            If GRID_ASIGNADOS.Rows(INT_LOOP).Cells(3).Value = True Then LNG_DESTINATARIOS += 1
        Next

        If LNG_DESTINATARIOS = 0 Then
            MsgBox("NO HAY NINGUN CLIENTE SELECCIONADO CON EL TELÉFONO SMS INFORMADO")
            Exit Sub
        End If

        If LNG_DESTINATARIOS < LNG_ASIGNADOS Then
            If MsgBox("HAY " & LNG_DESTINATARIOS & " CLIENTES QUE TIENEN EL CAMPO SMS INFORMADO DE UN TOTAL DE " &
                      LNG_ASIGNADOS & " CLIENTES DE LA PROMOCION. ¿DESEA CONTINUAR?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If


        Try

            CMD_ENVIAR.Enabled = False
            PB_ENVIOS.Visible = True
            PB_ENVIOS.Value = 0
            PB_ENVIOS.Maximum = LNG_ASIGNADOS

            For INT_LOOP As Integer = 0 To LNG_ASIGNADOS - 1

                Application.DoEvents()
                PB_ENVIOS.Value += 1

                Dim STR_MOVIL As String = GRID_ASIGNADOS.Rows(INT_LOOP).Cells(4).Value
                ' Sends to every non-empty number in column 4, whatever the column 3 flag says.
                ' The first exception ends the loop, and the remaining rows are not sent.
                If STR_MOVIL <> "" Then ENVIAR_SMS(STR_MOVIL, TXT_MENSAJE.Text.Trim)

            Next


            MsgBox("ENVIO DE SMS FINALIZADO CON EXITO")

        Catch ex As Exception

            MsgBox("ERROR: " & ex.Message, MsgBoxStyle.Critical, "ERROR ENVIANDO LA PROMOCION")

        Finally

            PB_ENVIOS.Visible = False
            CMD_ENVIAR.Enabled = True

        End Try

    End Sub

    ''' <summary>
    ''' Writes the email address of each assigned, non-deleted client with a non-empty EMAIL to a
    ''' text file, one address per line.
    ''' </summary>
    Private Sub CMD_EXPORTAR_Click(sender As Object, e As EventArgs) Handles CMD_EXPORTAR.Click

        Dim STR_SQL As String = ""
        Dim STR_ARCHIVO As String = ""
        Dim DIAL As New SaveFileDialog()

        Dim STR_IDS As String = ""

        Dim LNG_TOTAL As Long = GRID_ASIGNADOS.Rows.Count

        If LNG_TOTAL > 0 Then
            For INT_LOOP As Integer = 0 To LNG_TOTAL - 1
                ' Val and CLng turn each ID cell into a whole number, building a list such as
                ' "12,40,57," whose trailing comma is removed below.
                STR_IDS = STR_IDS & CLng(Val(GRID_ASIGNADOS.Rows(INT_LOOP).Cells(0).Value)) & ","
            Next
        Else
            MsgBox("NO HAY CLIENTES ASIGNADOS")
            Exit Sub
        End If

        If STR_IDS.Length > 0 Then STR_IDS = Microsoft.VisualBasic.Left(STR_IDS, STR_IDS.Length - 1)

        STR_SQL = "SELECT COUNT(*) FROM TBL_CLIENTES WHERE ELIMINADO = 0 AND LEN(EMAIL) > 0 AND ID IN (" & STR_IDS & ")"
        ' A count of zero stops the export before the save dialog opens, so no empty file is
        ' created.
        If LNG_SCALAR(STR_SQL, "", "") = 0 Then
            MsgBox("NO HAY EMAIL INFORMADO EN LOS CLIENTES ASIGNADOS")
            Exit Sub
        End If

        STR_SQL = "SELECT * FROM TBL_CLIENTES WHERE ELIMINADO = 0 AND LEN(EMAIL) > 0 "
        If STR_IDS.Length > 0 Then STR_SQL &= " AND ID IN (" & STR_IDS & ")"


        DIAL.Filter = "Archivo de texto (*.txt)|*.txt"
        ' STR_ARCHIVO stays empty when the dialog is cancelled, and the method then leaves without
        ' creating a file.
        If DIAL.ShowDialog() = DialogResult.OK Then STR_ARCHIVO = DIAL.FileName()

        If STR_ARCHIVO = "" Then Exit Sub

        Dim INF_ARCHIVO As FileInfo = New FileInfo(STR_ARCHIVO)
        ' CreateText overwrites any existing file at that path as soon as the user confirms the
        ' save.
        Dim WRT_ARCHIVO As StreamWriter = File.CreateText(STR_ARCHIVO)

        STR_SQL = "SELECT * FROM TBL_CLIENTES WHERE ELIMINADO = 0 AND LEN(EMAIL) > 0 "
        If STR_IDS.Length > 0 Then STR_SQL &= " AND ID IN (" & STR_IDS & ")"

        Try

            Dim WS As New SoldaVioWs.Services
            WS.Url = STR_SERVIDOR & "/Services.asmx"

            Dim DTB_DATOS As DataTable
            DTB_DATOS = WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim DTR_DATOS As DataTableReader = DTB_DATOS.CreateDataReader

            Do While DTR_DATOS.Read

                ' Each address ends with a semicolon, on a line of its own.
                WRT_ARCHIVO.WriteLine(DTR_DATOS("EMAIL").ToString & ";")

            Loop
            DTR_DATOS.Close()
            WS.Dispose()
            WS = Nothing

        Catch ex As Exception
            ' On failure the writer is closed with whatever lines were already written, and the
            ' success message is skipped.
            MsgBox("ERROR EN LA EXPORTACION")
            WRT_ARCHIVO.Close()
            Exit Sub
        End Try


        WRT_ARCHIVO.Flush()
        WRT_ARCHIVO.Close()

        MsgBox("EXPORTACION FINALIZADA CORRECTAMENTE")

    End Sub

    ''' <summary>
    ''' Opens the same dialog that the SMS send offers when credit is zero.
    ''' </summary>
    Private Sub CMD_CREDITOS_Click(sender As Object, e As EventArgs) Handles CMD_CREDITOS.Click
        FRM_ACERCADE.ShowDialog()
    End Sub

    Private Sub CMD_VIDEO_Click(sender As Object, e As EventArgs) Handles CMD_VIDEO.Click
        ' Opens the address with the system's default handler. Any failure to start it is ignored
        ' without a message.
        Try
            Dim SYSPROCESS As New Process
            SYSPROCESS.StartInfo.FileName = "https://youtu.be/VIDEO_ID"
            SYSPROCESS.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            SYSPROCESS.Start()
        Catch ex As Exception
        End Try
    End Sub

End Class
