Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Data

Imports System.Data.OleDb
Imports System
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Drawing.Color


Partial Public Class FRM_MAIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exports a semicolon-separated yearly comparison of CS_REPORT_CONTROL_EMPLEADOS totals for
    ''' the logged-in user. It reads the monthly totals of the entered year and of the year before
    ''' through the web service, then adds one row per group and rows for quarterly totals and
    ''' differences. The whole text is built in STR_LINEA and written once at the end. Any failed
    ''' query shows a message, closes the writer, restores the cursor and leaves the sub.
    ''' </summary>
    Private Sub InformeAnualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformeAnualToolStripMenuItem.Click
        Dim STR_NOMBRE_FICHERO As String = ""
        Dim STR_SENTENCIA_SQL As String = ""

        Dim STR_LINEA As String = ""
        Dim LSTR_NOMBRE_FICHERO As SaveFileDialog = New SaveFileDialog()

        Dim LSTR_GRUPO As String

        ' InputBox returns "" when cancelled, and "" fails the numeric check below, so cancelling
        ' shows the year error.
        Dim LSTR_ANO_ACTUAL As String = InputBox("INTRODUZCA EL AÑO", "")
        Dim LLNG_ANO_ANTERIOR As String

        ' Only a numeric entry exactly four characters long is accepted. For example, "12345" is
        ' rejected by its length and "abcd" by IsNumeric.
        If Not IsNumeric(LSTR_ANO_ACTUAL) Or LSTR_ANO_ACTUAL.Length <> 4 Then
            MsgBox("ERROR EN EL AÑO")
            Exit Sub
        Else
            ' The previous year is kept as text because it is concatenated straight into the SQL
            ' and the CSV headers. For year N the value is N - 1.
            LLNG_ANO_ANTERIOR = (LNG_FILTRO(LSTR_ANO_ACTUAL) - 1).ToString
        End If

        LSTR_NOMBRE_FICHERO.Filter = "Archivo de texto (*.csv)|*.csv"

        ' Cancelling the save dialog leaves the file name empty, so the sub exits before any file
        ' is created.
        If LSTR_NOMBRE_FICHERO.ShowDialog() = Windows.Forms.DialogResult.OK Then
            STR_NOMBRE_FICHERO = LSTR_NOMBRE_FICHERO.FileName
        End If

        If STR_NOMBRE_FICHERO = "" Then
            Exit Sub
        End If


        Dim LFIL_FICHERO As System.IO.FileInfo

        LFIL_FICHERO = New System.IO.FileInfo(STR_NOMBRE_FICHERO)

        ' CreateText creates the file, or empties it if it already exists, right here. Nothing is
        ' written until the end, so any early exit below leaves an empty file behind.
        Dim LOB_WRITER As StreamWriter = File.CreateText(STR_NOMBRE_FICHERO)

        ' The wait cursor is reset on every exit path below as well as at the end.
        Me.Cursor = Cursors.WaitCursor


        ' The _2008_ variables hold the monthly totals of the year before the entered one, and the
        ' _2009_ variables those of the entered year. A month with no rows stays 0. DBL_TOTAL_2009
        ' is reused, first for each group's yearly total and then for the whole year.
        Dim DBL_TOTAL_2008_1 As Double = 0
        Dim DBL_TOTAL_2008_2 As Double = 0
        Dim DBL_TOTAL_2008_3 As Double = 0
        Dim DBL_TOTAL_2008_4 As Double = 0
        Dim DBL_TOTAL_2008_5 As Double = 0
        Dim DBL_TOTAL_2008_6 As Double = 0
        Dim DBL_TOTAL_2008_7 As Double = 0
        Dim DBL_TOTAL_2008_8 As Double = 0
        Dim DBL_TOTAL_2008_9 As Double = 0
        Dim DBL_TOTAL_2008_10 As Double = 0
        Dim DBL_TOTAL_2008_11 As Double = 0
        Dim DBL_TOTAL_2008_12 As Double = 0

        Dim DBL_TOTAL_2009_1 As Double = 0
        Dim DBL_TOTAL_2009_2 As Double = 0
        Dim DBL_TOTAL_2009_3 As Double = 0
        Dim DBL_TOTAL_2009_4 As Double = 0
        Dim DBL_TOTAL_2009_5 As Double = 0
        Dim DBL_TOTAL_2009_6 As Double = 0
        Dim DBL_TOTAL_2009_7 As Double = 0
        Dim DBL_TOTAL_2009_8 As Double = 0
        Dim DBL_TOTAL_2009_9 As Double = 0
        Dim DBL_TOTAL_2009_10 As Double = 0
        Dim DBL_TOTAL_2009_11 As Double = 0
        Dim DBL_TOTAL_2009_12 As Double = 0
        Dim DBL_TOTAL_2009 As Double = 0

        ' DBL_EVOL_n is the percentage change of month n between the previous year and the entered
        ' year. There is none for January, and each stays 0 unless both years have data for that
        ' month and the previous value is not 0.
        Dim DBL_EVOL_2 As Double = 0
        Dim DBL_EVOL_3 As Double = 0
        Dim DBL_EVOL_4 As Double = 0
        Dim DBL_EVOL_5 As Double = 0
        Dim DBL_EVOL_6 As Double = 0
        Dim DBL_EVOL_7 As Double = 0
        Dim DBL_EVOL_8 As Double = 0
        Dim DBL_EVOL_9 As Double = 0
        Dim DBL_EVOL_10 As Double = 0
        Dim DBL_EVOL_11 As Double = 0
        Dim DBL_EVOL_12 As Double = 0

        ' First pass: the previous year's totals summed per month, for this user only.
        STR_SENTENCIA_SQL = " SELECT SUM(TOTAL) AS TOTAL, MONTH(FECHA) AS MES "
        STR_SENTENCIA_SQL += " FROM [CS_REPORT_CONTROL_EMPLEADOS] "
        STR_SENTENCIA_SQL += " WHERE YEAR(FECHA) = " & LLNG_ANO_ANTERIOR
        STR_SENTENCIA_SQL += " AND ID_USUARIO = " & LID_LOGIN

        STR_SENTENCIA_SQL += " GROUP BY MONTH(FECHA) "
        STR_SENTENCIA_SQL += " ORDER BY MONTH(FECHA) "
        Try

            ' Each query goes through the web service at STR_SERVIDOR, passing the SQL, STR_TOKEN
            ' and STR_BD, and gets back a DataTable that is read row by row.
            Dim ltb_datatable_sql As New SoldaVioWs.Services

            ltb_datatable_sql.Url = STR_SERVIDOR & "/Services.asmx"

            Dim ltb_select_datatable As DataTable = ltb_datatable_sql.DB_DATATABLE(STR_SENTENCIA_SQL, STR_TOKEN, STR_BD)

            Dim ltbr_select_datatablereader As DataTableReader = ltb_select_datatable.CreateDataReader
            Do While ltbr_select_datatablereader.Read()
                ' DoEvents lets the form process pending messages, so the window keeps repainting
                ' while rows are read.
                Application.DoEvents()
                ' The month number is parsed with DBL_FILTRO and routed to its variable. A value
                ' outside 1 to 12 is ignored.
                Select Case DBL_FILTRO(ltbr_select_datatablereader("MES").ToString)
                    Case 1
                        DBL_TOTAL_2008_1 = DBL_FILTRO(ltbr_select_datatablereader("TOTAL").ToString)
                    Case 2
                        DBL_TOTAL_2008_2 = DBL_FILTRO(ltbr_select_datatablereader("TOTAL").ToString)
                    Case 3
                        DBL_TOTAL_2008_3 = DBL_FILTRO(ltbr_select_datatablereader("TOTAL").ToString)
                    Case 4
                        DBL_TOTAL_2008_4 = DBL_FILTRO(ltbr_select_datatablereader("TOTAL").ToString)
                    Case 5
                        DBL_TOTAL_2008_5 = DBL_FILTRO(ltbr_select_datatablereader("TOTAL").ToString)
                    Case 6
                        DBL_TOTAL_2008_6 = DBL_FILTRO(ltbr_select_datatablereader("TOTAL").ToString)
                    Case 7
                        DBL_TOTAL_2008_7 = DBL_FILTRO(ltbr_select_datatablereader("TOTAL").ToString)
                    Case 8
                        DBL_TOTAL_2008_8 = DBL_FILTRO(ltbr_select_datatablereader("TOTAL").ToString)
                    Case 9
                        DBL_TOTAL_2008_9 = DBL_FILTRO(ltbr_select_datatablereader("TOTAL").ToString)
                    Case 10
                        DBL_TOTAL_2008_10 = DBL_FILTRO(ltbr_select_datatablereader("TOTAL").ToString)
                    Case 11
                        DBL_TOTAL_2008_11 = DBL_FILTRO(ltbr_select_datatablereader("TOTAL").ToString)
                    Case 12
                        DBL_TOTAL_2008_12 = DBL_FILTRO(ltbr_select_datatablereader("TOTAL").ToString)

                End Select
            Loop
            ltbr_select_datatablereader.Close()

            ltb_datatable_sql.Dispose()
            ltb_datatable_sql = Nothing

        Catch ex As Exception
            ' Any failure in the service call or the reading lands here. The writer is closed, so
            ' the file stays empty, and the export stops.
            MsgBox("NO SE HA PODIDO EXPORTAR EL FICHERO")
            LOB_WRITER.Close()
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try


        ' Second pass, for the entered year. It must run after the previous-year pass because the
        ' percentage changes below divide by those totals.
        STR_SENTENCIA_SQL = " SELECT SUM(TOTAL) AS TOTAL, MONTH(FECHA) AS MES "
        STR_SENTENCIA_SQL += " FROM [CS_REPORT_CONTROL_EMPLEADOS] "
        STR_SENTENCIA_SQL += " WHERE YEAR(FECHA) = " & LSTR_ANO_ACTUAL
        STR_SENTENCIA_SQL += " AND ID_USUARIO = " & LID_LOGIN

        STR_SENTENCIA_SQL += " GROUP BY MONTH(FECHA) "
        STR_SENTENCIA_SQL += " ORDER BY MONTH(FECHA) "

        Try

            Dim ltb_datatable_sql_1 As New SoldaVioWs.Services

            ltb_datatable_sql_1.Url = STR_SERVIDOR & "/Services.asmx"

            Dim ltb_select_datatable_1 As DataTable = ltb_datatable_sql_1.DB_DATATABLE(STR_SENTENCIA_SQL, STR_TOKEN, STR_BD)

            Dim ltbr_select_datatablereader_1 As DataTableReader = ltb_select_datatable_1.CreateDataReader
            Do While ltbr_select_datatablereader_1.Read()
                Application.DoEvents()
                Select Case DBL_FILTRO(ltbr_select_datatablereader_1("MES").ToString)
                    Case 1
                        DBL_TOTAL_2009_1 = DBL_FILTRO(ltbr_select_datatablereader_1("TOTAL").ToString)
                    Case 2
                        DBL_TOTAL_2009_2 = DBL_FILTRO(ltbr_select_datatablereader_1("TOTAL").ToString)
                        ' Example: previous February 200 and current 250 give 250 / 200 * 100 -
                        ' 100 = 25. With a previous value of 0 the division is skipped and the
                        ' change stays 0.
                        If DBL_TOTAL_2008_2 <> 0 Then DBL_EVOL_2 = (((DBL_TOTAL_2009_2 / DBL_TOTAL_2008_2) * 100) - 100)
                    Case 3
                        DBL_TOTAL_2009_3 = DBL_FILTRO(ltbr_select_datatablereader_1("TOTAL").ToString)
                        If DBL_TOTAL_2008_3 <> 0 Then DBL_EVOL_3 = (((DBL_TOTAL_2009_3 / DBL_TOTAL_2008_3) * 100) - 100)
                    Case 4
                        DBL_TOTAL_2009_4 = DBL_FILTRO(ltbr_select_datatablereader_1("TOTAL").ToString)
                        If DBL_TOTAL_2008_4 <> 0 Then DBL_EVOL_4 = (((DBL_TOTAL_2009_4 / DBL_TOTAL_2008_4) * 100) - 100)
                    Case 5
                        DBL_TOTAL_2009_5 = DBL_FILTRO(ltbr_select_datatablereader_1("TOTAL").ToString)
                        If DBL_TOTAL_2008_5 <> 0 Then DBL_EVOL_5 = (((DBL_TOTAL_2009_5 / DBL_TOTAL_2008_5) * 100) - 100)
                    Case 6
                        DBL_TOTAL_2009_6 = DBL_FILTRO(ltbr_select_datatablereader_1("TOTAL").ToString)
                        If DBL_TOTAL_2008_6 <> 0 Then DBL_EVOL_6 = (((DBL_TOTAL_2009_6 / DBL_TOTAL_2008_6) * 100) - 100)
                    Case 7
                        DBL_TOTAL_2009_7 = DBL_FILTRO(ltbr_select_datatablereader_1("TOTAL").ToString)
                        If DBL_TOTAL_2008_7 <> 0 Then DBL_EVOL_7 = (((DBL_TOTAL_2009_7 / DBL_TOTAL_2008_7) * 100) - 100)
                    Case 8
                        DBL_TOTAL_2009_8 = DBL_FILTRO(ltbr_select_datatablereader_1("TOTAL").ToString)
                        If DBL_TOTAL_2008_8 <> 0 Then DBL_EVOL_8 = (((DBL_TOTAL_2009_8 / DBL_TOTAL_2008_8) * 100) - 100)
                    Case 9
                        DBL_TOTAL_2009_9 = DBL_FILTRO(ltbr_select_datatablereader_1("TOTAL").ToString)
                        If DBL_TOTAL_2008_9 <> 0 Then DBL_EVOL_9 = (((DBL_TOTAL_2009_9 / DBL_TOTAL_2008_9) * 100) - 100)
                    Case 10
                        DBL_TOTAL_2009_10 = DBL_FILTRO(ltbr_select_datatablereader_1("TOTAL").ToString)
                        If DBL_TOTAL_2008_10 <> 0 Then DBL_EVOL_10 = (((DBL_TOTAL_2009_10 / DBL_TOTAL_2008_10) * 100) - 100)
                    Case 11
                        DBL_TOTAL_2009_11 = DBL_FILTRO(ltbr_select_datatablereader_1("TOTAL").ToString)
                        If DBL_TOTAL_2008_11 <> 0 Then DBL_EVOL_11 = (((DBL_TOTAL_2009_11 / DBL_TOTAL_2008_11) * 100) - 100)
                    Case 12
                        DBL_TOTAL_2009_12 = DBL_FILTRO(ltbr_select_datatablereader_1("TOTAL").ToString)
                        If DBL_TOTAL_2008_12 <> 0 Then DBL_EVOL_12 = (((DBL_TOTAL_2009_12 / DBL_TOTAL_2008_12) * 100) - 100)
                End Select
            Loop
            ltbr_select_datatablereader_1.Close()
            ltb_datatable_sql_1.Dispose()
            ltb_datatable_sql_1 = Nothing


        Catch ex As Exception
            MsgBox("NO SE HA PODIDO EXPORTAR EL FICHERO")
            LOB_WRITER.Close()

            Me.Cursor = Cursors.Default
            Exit Sub
        End Try


        'Imprimir estructura
        STR_LINEA = "Ano " & LSTR_ANO_ACTUAL & ";;;;;;;;;;;;;;;" & vbNewLine
        STR_LINEA = STR_LINEA & "Productos;ENE.-" & LLNG_ANO_ANTERIOR & ";ENE.-" & LSTR_ANO_ACTUAL & ";EVOL.%;FEBRERO;MARZO;ABRIL;MAYO;JUNIO;JULIO;AGOSTO;SEPTIEMBRE;OCTUBRE;NOVIEMBRE;DICIEMBRE;TOTAL ANO" & vbNewLine
        ' In this row the January columns hold both years' totals, the EVOL column is left empty,
        ' and the February to December columns carry the percentage changes DBL_EVOL_2 to
        ' DBL_EVOL_12 rather than amounts.
        STR_LINEA = STR_LINEA & ";" & STR_FORMATO(DBL_TOTAL_2008_1, 2, 2) & ";" & STR_FORMATO(DBL_TOTAL_2009_1, 2, 2) & ";;"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_EVOL_2, 4, 2) & ";" & STR_FORMATO(DBL_EVOL_3, 4, 2) & ";" & STR_FORMATO(DBL_EVOL_4, 4, 2) & ";"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_EVOL_5, 4, 2) & ";" & STR_FORMATO(DBL_EVOL_6, 4, 2) & ";" & STR_FORMATO(DBL_EVOL_7, 4, 2) & ";"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_EVOL_8, 4, 2) & ";" & STR_FORMATO(DBL_EVOL_9, 4, 2) & ";" & STR_FORMATO(DBL_EVOL_10, 4, 2) & ";"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_EVOL_11, 4, 2) & ";" & STR_FORMATO(DBL_EVOL_12, 4, 2) & ";" & vbNewLine


        'miramos los GRUPOS DEL ANO ACTUAL


        STR_SENTENCIA_SQL = " SELECT DISTINCT CASE WHEN ISNULL(GRUPO,'') = '' THEN 'S/N' ELSE GRUPO END AS GRUPO "
        STR_SENTENCIA_SQL += " FROM [CS_REPORT_CONTROL_EMPLEADOS] "
        STR_SENTENCIA_SQL += " WHERE  YEAR(FECHA) = " & LSTR_ANO_ACTUAL
        STR_SENTENCIA_SQL += " AND ID_USUARIO = " & LID_LOGIN

        STR_SENTENCIA_SQL += " ORDER BY CASE WHEN ISNULL(GRUPO,'') = '' THEN 'S/N' ELSE GRUPO END "
        Try

            ' One service client serves this query and also the per-group queries inside the loop.
            ' It is disposed only after the loop ends.
            Dim ltb_datatable_sql_2 As New SoldaVioWs.Services

            ltb_datatable_sql_2.Url = STR_SERVIDOR & "/Services.asmx"

            Dim ltb_select_datatable_2 As DataTable = ltb_datatable_sql_2.DB_DATATABLE(STR_SENTENCIA_SQL, STR_TOKEN, STR_BD)

            Dim ltbr_select_datatablereader_2 As DataTableReader = ltb_select_datatable_2.CreateDataReader
            Do While ltbr_select_datatablereader_2.Read()
                Application.DoEvents()

                LSTR_GRUPO = ltbr_select_datatablereader_2("GRUPO").ToString

                ' These are declared with "= 0" inside the loop, so Visual Basic resets them for
                ' each group. A month missing for this group therefore does not carry over the
                ' previous group's figure.
                Dim DBL_GRUPO_01 As Double = 0
                Dim DBL_GRUPO_02 As Double = 0
                Dim DBL_GRUPO_03 As Double = 0
                Dim DBL_GRUPO_04 As Double = 0
                Dim DBL_GRUPO_05 As Double = 0
                Dim DBL_GRUPO_06 As Double = 0
                Dim DBL_GRUPO_07 As Double = 0
                Dim DBL_GRUPO_08 As Double = 0
                Dim DBL_GRUPO_09 As Double = 0
                Dim DBL_GRUPO_10 As Double = 0
                Dim DBL_GRUPO_11 As Double = 0
                Dim DBL_GRUPO_12 As Double = 0

                STR_SENTENCIA_SQL = " SELECT MONTH(FECHA) AS MES, SUM(TOTAL) AS TOTAL "
                STR_SENTENCIA_SQL += " FROM [CS_REPORT_CONTROL_EMPLEADOS] "
                STR_SENTENCIA_SQL += " WHERE  YEAR(FECHA) = " & LSTR_ANO_ACTUAL
                ' The same CASE expression as in the group list is used, so 'S/N' matches rows
                ' with an empty or NULL group. Single quotes are doubled so a group name
                ' containing an apostrophe stays inside the SQL literal.
                STR_SENTENCIA_SQL += " AND CASE WHEN ISNULL(GRUPO,'') = '' THEN 'S/N' ELSE GRUPO END = '" & Replace(LSTR_GRUPO, "'", "''") & "'"
                STR_SENTENCIA_SQL += " AND ID_USUARIO = " & LID_LOGIN

                STR_SENTENCIA_SQL += " GROUP BY MONTH(FECHA) "

                Try
                    Dim ltb_select_datatable_2_1 As DataTable = ltb_datatable_sql_2.DB_DATATABLE(STR_SENTENCIA_SQL, STR_TOKEN, STR_BD)

                    Dim ltbr_select_datatablereader_2_1 As DataTableReader = ltb_select_datatable_2_1.CreateDataReader
                    Do While ltbr_select_datatablereader_2_1.Read()
                        Application.DoEvents()
                        Select Case DBL_FILTRO(ltbr_select_datatablereader_2_1("MES").ToString)
                            Case 1
                                DBL_GRUPO_01 = DBL_FILTRO(ltbr_select_datatablereader_2_1("TOTAL").ToString)

                            Case 2
                                DBL_GRUPO_02 = DBL_FILTRO(ltbr_select_datatablereader_2_1("TOTAL").ToString)

                            Case 3
                                DBL_GRUPO_03 = DBL_FILTRO(ltbr_select_datatablereader_2_1("TOTAL").ToString)

                            Case 4
                                DBL_GRUPO_04 = DBL_FILTRO(ltbr_select_datatablereader_2_1("TOTAL").ToString)

                            Case 5
                                DBL_GRUPO_05 = DBL_FILTRO(ltbr_select_datatablereader_2_1("TOTAL").ToString)

                            Case 6
                                DBL_GRUPO_06 = DBL_FILTRO(ltbr_select_datatablereader_2_1("TOTAL").ToString)
                            Case 7
                                DBL_GRUPO_07 = DBL_FILTRO(ltbr_select_datatablereader_2_1("TOTAL").ToString)
                            Case 8
                                DBL_GRUPO_08 = DBL_FILTRO(ltbr_select_datatablereader_2_1("TOTAL").ToString)
                            Case 9
                                DBL_GRUPO_09 = DBL_FILTRO(ltbr_select_datatablereader_2_1("TOTAL").ToString)
                            Case 10
                                DBL_GRUPO_10 = DBL_FILTRO(ltbr_select_datatablereader_2_1("TOTAL").ToString)
                            Case 11
                                DBL_GRUPO_11 = DBL_FILTRO(ltbr_select_datatablereader_2_1("TOTAL").ToString)
                            Case 12
                                DBL_GRUPO_12 = DBL_FILTRO(ltbr_select_datatablereader_2_1("TOTAL").ToString)
                        End Select
                    Loop
                    ltbr_select_datatablereader_2_1.Close()

                Catch ex As Exception
                    ' A failure inside one group stops the whole export, including groups not yet
                    ' processed, and the file is left empty.
                    MsgBox("NO SE HA PODIDO EXPORTAR EL FICHERO")
                    LOB_WRITER.Close()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End Try


                ' The group's total for the entered year is fetched separately through DBL_SCALAR
                ' for the last column of its row.
                STR_SENTENCIA_SQL = "Select SUM(TOTAL) FROM CS_REPORT_CONTROL_EMPLEADOS "
                STR_SENTENCIA_SQL += " WHERE YEAR(FECHA) = " & LSTR_ANO_ACTUAL
                STR_SENTENCIA_SQL += " And CASE WHEN ISNULL(GRUPO,'') = '' THEN 'S/N' ELSE GRUPO END = '" & Replace(LSTR_GRUPO, "'", "''") & "'"
                STR_SENTENCIA_SQL += " AND ID_USUARIO = " & LID_LOGIN

                DBL_TOTAL_2009 = DBL_SCALAR(STR_SENTENCIA_SQL)

                ' Group row layout: name, an empty previous-January column, January, an empty EVOL
                ' column, February to December, and then the group's year total. This aligns each
                ' amount under its month header.
                STR_LINEA = STR_LINEA & LSTR_GRUPO & ";;"
                STR_LINEA = STR_LINEA & STR_FORMATO(DBL_GRUPO_01, 2, 2) & ";;" & STR_FORMATO(DBL_GRUPO_02, 2, 2) & ";"
                STR_LINEA = STR_LINEA & STR_FORMATO(DBL_GRUPO_03, 2, 2) & ";" & STR_FORMATO(DBL_GRUPO_04, 2, 2) & ";"
                STR_LINEA = STR_LINEA & STR_FORMATO(DBL_GRUPO_05, 2, 2) & ";" & STR_FORMATO(DBL_GRUPO_06, 2, 2) & ";"
                STR_LINEA = STR_LINEA & STR_FORMATO(DBL_GRUPO_07, 2, 2) & ";" & STR_FORMATO(DBL_GRUPO_08, 2, 2) & ";"
                STR_LINEA = STR_LINEA & STR_FORMATO(DBL_GRUPO_09, 2, 2) & ";" & STR_FORMATO(DBL_GRUPO_10, 2, 2) & ";"
                STR_LINEA = STR_LINEA & STR_FORMATO(DBL_GRUPO_11, 2, 2) & ";" & STR_FORMATO(DBL_GRUPO_12, 2, 2) & ";"
                STR_LINEA = STR_LINEA & STR_FORMATO(DBL_TOTAL_2009, 2, 2) & vbNewLine


            Loop

            ltbr_select_datatablereader_2.Close()

            ltb_datatable_sql_2.Dispose()
            ltb_datatable_sql_2 = Nothing

        Catch ex As Exception
            ' Reached if the group list query or reading fails. Cleanup is the same as for the
            ' earlier queries.
            MsgBox("NO SE HA PODIDO EXPORTAR EL FICHERO")
            LOB_WRITER.Close()
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        ' An empty 16-field row separates the group rows from the totals.
        STR_LINEA = STR_LINEA & ";;;;;;;;;;;;;;;" & vbNewLine

        'Calculo totales TOTALES

        DBL_TOTAL_2009 = DBL_SCALAR("SELECT SUM(TOTAL) FROM CS_REPORT_CONTROL_EMPLEADOS WHERE YEAR(FECHA) = " & LSTR_ANO_ACTUAL & " AND ID_USUARIO = " & LID_LOGIN)

        ' The Total row uses the group-row layout, filled from the monthly totals of the second
        ' pass.
        STR_LINEA = STR_LINEA & "Total;;"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_TOTAL_2009_1, 2, 2) & ";;" & STR_FORMATO(DBL_TOTAL_2009_2, 2, 2) & ";"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_TOTAL_2009_3, 2, 2) & ";" & STR_FORMATO(DBL_TOTAL_2009_4, 2, 2) & ";"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_TOTAL_2009_5, 2, 2) & ";" & STR_FORMATO(DBL_TOTAL_2009_6, 2, 2) & ";"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_TOTAL_2009_7, 2, 2) & ";" & STR_FORMATO(DBL_TOTAL_2009_8, 2, 2) & ";"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_TOTAL_2009_9, 2, 2) & ";" & STR_FORMATO(DBL_TOTAL_2009_10, 2, 2) & ";"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_TOTAL_2009_11, 2, 2) & ";" & STR_FORMATO(DBL_TOTAL_2009_12, 2, 2) & ";"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_TOTAL_2009, 2, 2) & vbNewLine


        'Trimestre

        Dim DBL_1R_TRIMESTRE_N As Double = DBL_SCALAR("SELECT SUM(TOTAL) FROM [CS_REPORT_CONTROL_EMPLEADOS] WHERE MONTH(FECHA) IN (1,2,3) AND YEAR(FECHA) = " & LSTR_ANO_ACTUAL & " AND ID_USUARIO = " & LID_LOGIN)
        Dim DBL_2O_TRIMESTRE_N As Double = DBL_SCALAR("Select SUM(TOTAL) FROM [CS_REPORT_CONTROL_EMPLEADOS] WHERE MONTH(FECHA) In (4,5,6) And YEAR(FECHA) = " & LSTR_ANO_ACTUAL & " AND ID_USUARIO = " & LID_LOGIN)
        Dim DBL_3R_TRIMESTRE_N As Double = DBL_SCALAR("Select SUM(TOTAL) FROM [CS_REPORT_CONTROL_EMPLEADOS] WHERE MONTH(FECHA) In (7,8,9) And YEAR(FECHA) = " & LSTR_ANO_ACTUAL & " AND ID_USUARIO = " & LID_LOGIN)
        Dim DBL_4O_TRIMESTRE_N As Double = DBL_SCALAR("Select SUM(TOTAL) FROM [CS_REPORT_CONTROL_EMPLEADOS] WHERE MONTH(FECHA) In (10,11,12) And YEAR(FECHA) = " & LSTR_ANO_ACTUAL & " AND ID_USUARIO = " & LID_LOGIN)
        Dim DBL_1R_TRIMESTRE_2 As Double = DBL_SCALAR("SELECT SUM(TOTAL) FROM [CS_REPORT_CONTROL_EMPLEADOS] WHERE MONTH(FECHA) IN (1,2,3) AND YEAR(FECHA) = " & LLNG_ANO_ANTERIOR & " AND ID_USUARIO = " & LID_LOGIN)
        Dim DBL_2O_TRIMESTRE_2 As Double = DBL_SCALAR("SELECT SUM(TOTAL) FROM [CS_REPORT_CONTROL_EMPLEADOS] WHERE MONTH(FECHA) IN (4,5,6) AND YEAR(FECHA) = " & LLNG_ANO_ANTERIOR & " AND ID_USUARIO = " & LID_LOGIN)
        Dim DBL_3R_TRIMESTRE_2 As Double = DBL_SCALAR("SELECT SUM(TOTAL) FROM [CS_REPORT_CONTROL_EMPLEADOS] WHERE MONTH(FECHA) IN (7,8,9) AND YEAR(FECHA) = " & LLNG_ANO_ANTERIOR & " AND ID_USUARIO = " & LID_LOGIN)
        Dim DBL_4O_TRIMESTRE_2 As Double = DBL_SCALAR("SELECT SUM(TOTAL) FROM [CS_REPORT_CONTROL_EMPLEADOS] WHERE MONTH(FECHA) IN (10,11,12) AND YEAR(FECHA) = " & LLNG_ANO_ANTERIOR & " AND ID_USUARIO = " & LID_LOGIN)

        ' The previous year's full total, used in the last column of its row and in the yearly
        ' difference.
        Dim DBL_TOTAL_2008_TRIMESTRE As Double = DBL_SCALAR("SELECT SUM(TOTAL) FROM CS_REPORT_CONTROL_EMPLEADOS  WHERE  YEAR(FECHA) = " & LLNG_ANO_ANTERIOR & " AND ID_USUARIO = " & LID_LOGIN)

        ' Quarter row: four empty fields come first, then each quarter appears as a label and its
        ' amount, with an empty field between pairs.
        STR_LINEA = STR_LINEA & ";;;;1R TRIMESTRE;" & STR_FORMATO(DBL_1R_TRIMESTRE_N, 2, 2) & ";;2O TRIMESTRE;" & STR_FORMATO(DBL_2O_TRIMESTRE_N, 2, 2)
        STR_LINEA = STR_LINEA & ";;3R TRIMESTRE;" & STR_FORMATO(DBL_3R_TRIMESTRE_N, 2, 2) & ";;4O TRIMESTRE;" & STR_FORMATO(DBL_4O_TRIMESTRE_N, 2, 2) & ";;" & vbNewLine

        ' Previous-year row, in the same layout as the Total row, built from the first-pass
        ' monthly totals and the previous year's full total.
        STR_LINEA = STR_LINEA & "Ano " & LLNG_ANO_ANTERIOR & ";;"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_TOTAL_2008_1, 2, 2) & ";;" & STR_FORMATO(DBL_TOTAL_2008_2, 2, 2) & ";"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_TOTAL_2008_3, 2, 2) & ";" & STR_FORMATO(DBL_TOTAL_2008_4, 2, 2) & ";"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_TOTAL_2008_5, 2, 2) & ";" & STR_FORMATO(DBL_TOTAL_2008_6, 2, 2) & ";"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_TOTAL_2008_7, 2, 2) & ";" & STR_FORMATO(DBL_TOTAL_2008_8, 2, 2) & ";"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_TOTAL_2008_9, 2, 2) & ";" & STR_FORMATO(DBL_TOTAL_2008_10, 2, 2) & ";"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_TOTAL_2008_11, 2, 2) & ";" & STR_FORMATO(DBL_TOTAL_2008_12, 2, 2) & ";"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_TOTAL_2008_TRIMESTRE, 2, 2) & vbNewLine

        ' The previous year's quarters follow the same label and value layout as the entered
        ' year's quarter row.
        STR_LINEA = STR_LINEA & ";;;;1R TRIMESTRE;" & DBL_1R_TRIMESTRE_2 & ";;2O TRIMESTRE;" & DBL_2O_TRIMESTRE_2
        STR_LINEA = STR_LINEA & ";;3R TRIMESTRE;" & DBL_3R_TRIMESTRE_2 & ";;4O TRIMESTRE;" & DBL_4O_TRIMESTRE_2 & ";;" & vbNewLine

        ' Differences between the entered year and the previous year, month by month and for the
        ' whole year. For example, January 250 against 200 gives 50. The next row gives the
        ' quarterly differences in the quarter layout.
        STR_LINEA = STR_LINEA & "Incremento ano " & LSTR_ANO_ACTUAL & ";;"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_TOTAL_2009_1 - DBL_TOTAL_2008_1, 2, 2) & ";;" & STR_FORMATO(DBL_TOTAL_2009_2 - DBL_TOTAL_2008_2, 2, 2) & ";"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_TOTAL_2009_3 - DBL_TOTAL_2008_3, 2, 2) & ";" & STR_FORMATO(DBL_TOTAL_2009_4 - DBL_TOTAL_2008_4, 2, 2) & ";"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_TOTAL_2009_5 - DBL_TOTAL_2008_5, 2, 2) & ";" & STR_FORMATO(DBL_TOTAL_2009_6 - DBL_TOTAL_2008_6, 2, 2) & ";"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_TOTAL_2009_7 - DBL_TOTAL_2008_7, 2, 2) & ";" & STR_FORMATO(DBL_TOTAL_2009_8 - DBL_TOTAL_2008_8, 2, 2) & ";"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_TOTAL_2009_9 - DBL_TOTAL_2008_9, 2, 2) & ";" & STR_FORMATO(DBL_TOTAL_2009_10 - DBL_TOTAL_2008_10, 2, 2) & ";"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_TOTAL_2009_11 - DBL_TOTAL_2008_11, 2, 2) & ";" & STR_FORMATO(DBL_TOTAL_2009_12 - DBL_TOTAL_2008_12, 2, 2) & ";"
        STR_LINEA = STR_LINEA & STR_FORMATO(DBL_TOTAL_2009 - DBL_TOTAL_2008_TRIMESTRE, 2, 2) & vbNewLine
        STR_LINEA = STR_LINEA & ";;;;1R TRIMESTRE;" & STR_FORMATO(DBL_1R_TRIMESTRE_N - DBL_1R_TRIMESTRE_2, 2, 2) & ";;2O TRIMESTRE;" & STR_FORMATO(DBL_2O_TRIMESTRE_N - DBL_2O_TRIMESTRE_2, 2, 2)
        STR_LINEA = STR_LINEA & ";;3R TRIMESTRE;" & STR_FORMATO(DBL_3R_TRIMESTRE_N - DBL_3R_TRIMESTRE_2, 2, 2) & ";;4O TRIMESTRE;" & STR_FORMATO(DBL_4O_TRIMESTRE_N - DBL_4O_TRIMESTRE_2, 2, 2) & ";;" & vbNewLine


        ' The whole report is written in a single call, then flushed and closed. Only then is the
        ' file path shown as a success message.
        LOB_WRITER.WriteLine(STR_LINEA)
        LOB_WRITER.Flush()
        LOB_WRITER.Close()

        Me.Cursor = Cursors.Default
        MsgBox("SE HA CREADO EL FICHERO DE EXPORTACION EN " & STR_NOMBRE_FICHERO)

        Exit Sub

    End Sub


End Class
