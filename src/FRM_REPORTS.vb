Imports System.Drawing.Printing
Imports System.Text.RegularExpressions

''' <summary>
''' Ficha has to be called first: it builds both queries into the fields below and then opens the
''' form modally, so Load always finds them ready. Printing later walks the grids that Load filled.
''' </summary>
Public Class FRM_REPORTS
    'LISTADOS E IMPRESOS A4: MUESTRA LAS FILAS DEL INFORME (Y SUS LINEAS) CON LA CABECERA DE LA EMPRESA
    'Y LAS IMPRIME. EL FILTRO LLEGA CON LA SINTAXIS DE SELECCION DE REGISTROS DE LOS INFORMES.
    Private STR_TITULO As String
    Private STR_SQL_REPORT As String
    ''' <summary>
    ''' Query for the lines grid. It stays empty when the chosen view has no lines; Load then hides
    ''' that grid and printing leaves it out.
    ''' </summary>
    Private STR_SQL_LINEAS As String
    ''' <summary>
    ''' Position in the combined print row list. It is kept between PrintPage calls so each page
    ''' resumes where the previous one stopped, and it is reset to -1 before each print.
    ''' </summary>
    Private INT_FILA As Integer

    Public Sub Ficha(ByVal STR_REPORT As String, ByVal STR_FILTRO As String)
        ' A report path ending in "Listado Stock.rpt" gives "LISTADO STOCK", which matches a case
        ' below. The same title also names the print job and heads every printed page.
        STR_TITULO = IO.Path.GetFileNameWithoutExtension(STR_REPORT).ToUpper
        Me.Text = STR_TITULO
        LBL_TITULO.Text = STR_TITULO

        ' The view comes from the first "{NAME." in the filter, so "{CS_REPORT_PEDIDOS.FECHA} = 1"
        ' gives CS_REPORT_PEDIDOS. Without a match the group value is an empty string.
        Dim STR_VISTA As String = Regex.Match(STR_FILTRO, "\{(\w+)\.").Groups(1).Value
        ' The listed titles replace whatever view the filter named. Any other title keeps the
        ' filter's view and falls back to CS_REPORT_PRECIOS only when none was found.
        Select Case STR_TITULO
            Case "LISTADO CLIENTES"
                STR_VISTA = "(SELECT ID, ID_USUARIO, CODIGO, NOM AS NOMBRE, DNI, DOMICILIO, TELEFONO, MOVIL, EMAIL FROM CS_CLIENTES WHERE ELIMINADO = 0) AS A"
            Case "LISTADO STOCK"
                STR_VISTA = "TBL_REFERENCIAS_STOCK"
            Case "LISTADO PRECIOS STOCK"
                STR_VISTA = "(SELECT B.ID_USUARIO, B.CODIGO, B.DESCRIPCION, B.PVP, A.CANTIDAD FROM TMP_REFERENCIAS_STOCK A INNER JOIN CS_REFERENCIAS B ON A.ID_REFERENCIA = B.ID AND A.ID_USUARIO = B.ID_USUARIO) AS A"
            Case "LISTADO FACTURAS CP"
                STR_VISTA = "TMP_FACTURAS_CP"
            Case "LISTADO VENDIDAS MARCA"
                STR_VISTA = "TMP_REFERENCIAS_VENDIDAS"
            Case Else
                If STR_VISTA = "" Then STR_VISTA = "CS_REPORT_PRECIOS"
        End Select

        ' Every query is limited to the logged-in ID_USUARIO. The translated filter is only
        ' appended with AND, so it can narrow that limit but not widen it.
        Dim STR_WHERE As String = " WHERE ID_USUARIO = " & LID_LOGIN
        If STR_FILTRO.Trim <> "" Then STR_WHERE = STR_WHERE & " AND " & FORMULA_SQL(STR_FILTRO)
        STR_SQL_REPORT = "SELECT * FROM " & STR_VISTA & STR_WHERE

        'LINEAS DE LOS DOCUMENTOS
        Dim STR_SQL As String = ""
        ' The subquery repeats the same view and WHERE, so the lines fetched below belong only to
        ' the rows shown in the main grid.
        Dim STR_ID As String = " IN (SELECT ID FROM " & STR_VISTA & STR_WHERE & ")"
        ' The choice depends on the view, not the title, so the views set for the listed titles
        ' match no case and those listings get no lines. CS_REPORT_FACTURAS loads all of the
        ' user's TMP_FACTURAS_IVA rows without the ID subquery, and any other view leaves the
        ' query empty.
        Select Case STR_VISTA
            Case "CS_REPORT_FACTURAS_RESUMEN", "CS_REPORT_FACTURAS_RESUMEN_OPTICA"
                STR_SQL = "SELECT * FROM CS_REPORT_FACTURAS_LINEAS WHERE ID_USUARIO = " & LID_LOGIN & " AND ID_FACTURA" & STR_ID
            Case "CS_REPORT_PRESUPUESTOS_RESUMEN"
                STR_SQL = "SELECT * FROM CS_REPORT_PRESUPUESTOS_LINEAS WHERE ID_USUARIO = " & LID_LOGIN & " AND ID_PRESUPUESTO" & STR_ID
            Case "CS_REPORT_ENTREGA", "CS_REPORT_ENTREGA_OPTICA"
                STR_SQL = "SELECT * FROM TBL_DEUDAS_LINEAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND ID_DEUDA" & STR_ID
            Case "CS_REPORT_PEDIDOS"
                STR_SQL = "SELECT * FROM TBL_PEDIDOS_LINEAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND ID_PEDIDO" & STR_ID
            Case "CS_REPORT_VENCIMIENTOS_RESUMEN"
                STR_SQL = "SELECT * FROM TBL_VENCIMIENTOS_VTO WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND ID_VENCIMIENTO" & STR_ID
            Case "CS_REPORT_FACTURAS"
                STR_SQL = "SELECT * FROM TMP_FACTURAS_IVA WHERE ID_USUARIO = " & LID_LOGIN
        End Select
        STR_SQL_LINEAS = STR_SQL
        Me.ShowDialog()
    End Sub

    Private Sub FRM_REPORTS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)
        LLENAR_GRID(GRID_REPORT, STR_SQL_REPORT, True, "", "")
        GRID_LINEAS.Visible = STR_SQL_LINEAS <> ""
        If GRID_LINEAS.Visible Then LLENAR_GRID(GRID_LINEAS, STR_SQL_LINEAS, True, "", "")
        'LAS HORAS (GUARDADAS CON FECHA 01/01/1900) SE MUESTRAN COMO HORAS
        For Each COLUMNA As DataGridViewColumn In GRID_REPORT.Columns.Cast(Of DataGridViewColumn).Concat(GRID_LINEAS.Columns.Cast(Of DataGridViewColumn))
            If COLUMNA.Name.ToUpper.StartsWith("HORA") Then COLUMNA.DefaultCellStyle.Format = "t"
        Next

        'CABECERA DE LA EMPRESA
        Dim DRW_EMPRESA As DataRow = DTT_REPORTS().Rows(0)
        ' Company data is taken from the first row of DTT_REPORTS(), so Rows(0) throws if that
        ' table is empty. This label text is reused as the header of each printed page.
        LBL_EMPRESA.Text = DRW_EMPRESA("NOMBRE").ToString & vbCrLf & DRW_EMPRESA("DIRECCION").ToString & vbCrLf &
            DRW_EMPRESA("CODIGO_POSTAL").ToString & " " & DRW_EMPRESA("POBLACION").ToString & " " & DRW_EMPRESA("PROVINCIA").ToString & vbCrLf &
            "TEL: " & DRW_EMPRESA("TELEFONO").ToString & "  NIF: " & DRW_EMPRESA("NIF").ToString
        PIC_LOGO.Image = Nothing
        If Not IsDBNull(DRW_EMPRESA("IMAGEN")) Then PIC_LOGO.Image = Image.FromStream(New IO.MemoryStream(CType(DRW_EMPRESA("IMAGEN"), Byte())))
    End Sub

    ''' <summary>
    ''' Two passes turn a record-selection formula into SQL: "{VIEW.FIELD}" becomes FIELD, then each
    ''' case-insensitive "in DateTime (...) to DateTime (...)" becomes "BETWEEN x AND y". Names in
    ''' braces without a dot, and everything else, pass through unchanged.
    ''' </summary>
    Private Function FORMULA_SQL(ByVal STR_FILTRO As String) As String
        '{VISTA.CAMPO} => CAMPO ; {CAMPO} in DateTime (a, m, d, h, mi, s) to DateTime (...) => CAMPO BETWEEN ... AND ...
        STR_FILTRO = Regex.Replace(STR_FILTRO, "\{\w+\.(\w+)\}", "$1")
        Return Regex.Replace(STR_FILTRO, "in\s*DateTime\s*\(([^)]*)\)\s*to\s*DateTime\s*\(([^)]*)\)",
            Function(M As Match) "BETWEEN " & SQL_FORMATO(FECHA_FORMULA(M.Groups(1).Value), 9) & " AND " & SQL_FORMATO(FECHA_FORMULA(M.Groups(2).Value), 9),
            RegexOptions.IgnoreCase)
    End Function

    ''' <summary>
    ''' Expects six comma-separated integers (year, month, day, hour, minute, second) and returns
    ''' "yyyy-MM-dd HH:mm:ss". Fewer parts, a non-number or an impossible date throws, and Ficha
    ''' does not catch it.
    ''' </summary>
    Private Function FECHA_FORMULA(ByVal STR_PARTES As String) As String
        Dim P() As String = STR_PARTES.Split(","c)
        Return New Date(CInt(P(0)), CInt(P(1)), CInt(P(2)), CInt(P(3)), CInt(P(4)), CInt(P(5))).ToString("yyyy-MM-dd HH:mm:ss")
    End Function

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub CMD_IMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_IMPRIMIR.Click
        Dim DOC As New PrintDocument
        DOC.DocumentName = STR_TITULO
        ' The value -1 marks a fresh job and the first page turns it into 0, so printing again
        ' restarts from the first row.
        INT_FILA = -1
        AddHandler DOC.PrintPage, AddressOf IMPRIMIR_PAGINA
        Try
            DOC.Print()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        DOC.Dispose()
    End Sub

    Private Sub IMPRIMIR_PAGINA(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        'EN CADA PAGINA: CABECERA DE LA EMPRESA Y TITULO; DESPUES LAS FILAS DEL INFORME Y LAS DE LAS LINEAS
        'MONO DIBUJA LA PAGINA EN PUNTOS Y NO EN CENTESIMAS DE PULGADA
        If Not IsNothing(Type.GetType("Mono.Runtime")) Then e.Graphics.ScaleTransform(0.72F, 0.72F)
        Dim FUENTE As New Font("Tahoma", 8)
        Dim R As Rectangle = e.MarginBounds
        Dim SNG_Y As Single = R.Top
        ' The logo is drawn 80 by 80 at the top right, and the 90 added below leaves room for it
        ' plus a gap before the title.
        If Not IsNothing(PIC_LOGO.Image) Then e.Graphics.DrawImage(PIC_LOGO.Image, R.Right - 80, R.Top, 80, 80)
        e.Graphics.DrawString(LBL_EMPRESA.Text, FUENTE, Brushes.Black, R.Left, SNG_Y)
        SNG_Y += 90
        e.Graphics.DrawString(STR_TITULO, New Font("Tahoma", 12, FontStyle.Bold), Brushes.Black, R.Left, SNG_Y)
        SNG_Y += 30
        ' The list is rebuilt on each page. A Nothing entry separates the report rows from the
        ' line rows and prints as one blank line.
        Dim FILAS As New List(Of DataGridViewRow)
        For Each FILA As DataGridViewRow In GRID_REPORT.Rows
            FILAS.Add(FILA)
        Next
        If GRID_LINEAS.Visible Then
            FILAS.Add(Nothing)
            For Each FILA As DataGridViewRow In GRID_LINEAS.Rows
                FILAS.Add(FILA)
            Next
        End If
        If INT_FILA < 0 Then INT_FILA = 0
        Dim SNG_ALTO As Single = FUENTE.GetHeight(e.Graphics) + 2
        Dim GRID As DataGridView = Nothing
        ' The loop stops when rows run out or less than two row heights remain, which is room for
        ' a column header and one row. With rows 14 high and a bottom of 1000, a row at Y 975
        ' waits for the next page, because 975 + 28 > 1000.
        While INT_FILA < FILAS.Count And SNG_Y + 2 * SNG_ALTO <= R.Bottom
            Dim FILA As DataGridViewRow = FILAS(INT_FILA)
            INT_FILA += 1
            If IsNothing(FILA) Then SNG_Y += SNG_ALTO : Continue While
            ' GRID starts as Nothing on every page, so the first row of each page, and the first
            ' row after switching grids, gets a bold column header.
            If Not FILA.DataGridView Is GRID Then
                'CABECERA DE COLUMNAS AL EMPEZAR CADA TABLA O PAGINA
                GRID = FILA.DataGridView
                IMPRIMIR_FILA(e, GRID, Nothing, New Font(FUENTE, FontStyle.Bold), SNG_Y)
                SNG_Y += SNG_ALTO
            End If
            IMPRIMIR_FILA(e, GRID, FILA, FUENTE, SNG_Y)
            SNG_Y += SNG_ALTO
        End While
        e.HasMorePages = INT_FILA < FILAS.Count
    End Sub

    Private Sub IMPRIMIR_FILA(ByVal e As PrintPageEventArgs, ByVal GRID As DataGridView, ByVal FILA As DataGridViewRow, ByVal FUENTE As Font, ByVal SNG_Y As Single)
        Dim COLUMNAS As New List(Of DataGridViewColumn)
        For Each COLUMNA As DataGridViewColumn In GRID.Columns
            If COLUMNA.Visible Then COLUMNAS.Add(COLUMNA)
        Next
        If COLUMNAS.Count = 0 Then Exit Sub
        ' Visible columns share the width equally. A width of 650 over 5 columns gives 130 each,
        ' and each text is trimmed until it measures at most 126.
        Dim SNG_ANCHO As Single = e.MarginBounds.Width / COLUMNAS.Count
        Dim SNG_X As Single = e.MarginBounds.Left
        For Each COLUMNA As DataGridViewColumn In COLUMNAS
            Dim STR_TEXTO As String = COLUMNA.HeaderText
            If Not IsNothing(FILA) Then STR_TEXTO = CStr(FILA.Cells(COLUMNA.Index).FormattedValue)
            'CADA TEXTO SE CORTA AL ANCHO DE SU COLUMNA
            Do While STR_TEXTO.Length > 0 AndAlso e.Graphics.MeasureString(STR_TEXTO, FUENTE).Width > SNG_ANCHO - 4
                STR_TEXTO = STR_TEXTO.Substring(0, STR_TEXTO.Length - 1)
            Loop
            e.Graphics.DrawString(STR_TEXTO, FUENTE, Brushes.Black, SNG_X, SNG_Y)
            SNG_X += SNG_ANCHO
        Next
    End Sub
End Class
