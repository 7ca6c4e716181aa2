Imports System.Drawing.Printing

''' <summary>
''' The Anadir methods only store lines. The layout is worked out in LINEAS_TICKET when
''' ImprimeTicket runs, so MaximoCaracter and BoolImprimirDetalle can be changed at any point before
''' printing.
''' </summary>
Public Class ticket
    'TICKET DE CAJA: SE VAN AÑADIENDO LAS LINEAS Y SE IMPRIMEN A MaximoCaracter COLUMNAS
    'CON LA FUENTE NombreDeLaFuente / TamanoDeLaFuente EN LA IMPRESORA INDICADA
    Public MaximoCaracter As Integer = 41
    ''' <summary>
    ''' When False, the column header, the item rows and the dashed line closing them are left out,
    ''' and the totals follow the first dashed line directly.
    ''' </summary>
    Public BoolImprimirDetalle As Boolean = True

    Private LST_CABECERA As New List(Of String)
    Private LST_SUBCABECERA As New List(Of String)
    Private LST_ELEMENTOS As New List(Of String())
    Private LST_TOTALES As New List(Of String())
    Private LST_PIE As New List(Of String)
    ''' <summary>
    ''' LST_IMPRIMIR and INT_LINEA carry the laid-out lines, and the index of the next line to draw,
    ''' from one PrintPage call to the next.
    ''' </summary>
    Private LST_IMPRIMIR As List(Of String)
    Private INT_LINEA As Integer

    Public Sub AnadirLineaCabeza(ByVal texto As String)
        LST_CABECERA.Add(texto)
    End Sub

    Public Sub AnadirLineaSubcabeza(ByVal texto As String)
        LST_SUBCABECERA.Add(texto)
    End Sub

    Public Sub AnadirElemento(ByVal cantidad As String, ByVal descripcion As String, ByVal importe As String)
        LST_ELEMENTOS.Add({cantidad, descripcion, importe})
    End Sub

    Public Sub AnadirTotal(ByVal etiqueta As String, ByVal valor As String)
        LST_TOTALES.Add({etiqueta, valor})
    End Sub

    Public Sub AnadeLineaAlPie(ByVal texto As String)
        LST_PIE.Add(texto)
    End Sub

    Public Sub AnadeDottedLine()
        ' The dashes go into the header list, so they print among the header lines in call order,
        ' whatever items or totals were added around the call.
        LST_CABECERA.Add(New String("-"c, MaximoCaracter))
    End Sub

    Private Sub CENTRADAS(ByVal LINEAS As List(Of String), ByVal TEXTO As String)
        If TEXTO = "" Then LINEAS.Add("")
        For Each LINEA As String In CortarCadenaPorPalabras(TEXTO, MaximoCaracter)
            ' Centring example: with MaximoCaracter 41 and an 11-character line, PadLeft((41 + 11)
            ' \ 2) = PadLeft(26) gives 15 leading spaces. The right side is not padded.
            LINEAS.Add(LINEA.PadLeft((MaximoCaracter + LINEA.Length) \ 2))
        Next
    End Sub

    Private Function LINEAS_TICKET() As List(Of String)
        Dim LINEAS As New List(Of String)
        For Each TEXTO As String In LST_CABECERA
            CENTRADAS(LINEAS, TEXTO)
        Next
        For Each TEXTO As String In LST_SUBCABECERA
            If TEXTO = "" Then LINEAS.Add("")
            LINEAS.AddRange(CortarCadenaPorPalabras(TEXTO, MaximoCaracter))
        Next
        LINEAS.Add(New String("-"c, MaximoCaracter))
        If BoolImprimirDetalle Then
            'CANTIDAD (4) + DESCRIPCION + IMPORTE (10), SEPARADOS POR UN ESPACIO
            Dim INT_DESCRIPCION As Integer = Math.Max(MaximoCaracter - 16, 1)
            LINEAS.Add("CANT " & "DESCRIPCION".PadRight(INT_DESCRIPCION).Substring(0, INT_DESCRIPCION) & "    IMPORTE")
            For Each ELEMENTO As String() In LST_ELEMENTOS
                Dim STR_DESCRIPCION As String = ELEMENTO(1).Trim.PadRight(INT_DESCRIPCION).Substring(0, INT_DESCRIPCION)
                ' The quantity keeps its last 4 characters, right-aligned. The description is
                ' padded or cut to its width. The amount is padded to 10 but never cut, so a
                ' longer amount makes the line wider.
                LINEAS.Add(Right(ELEMENTO(0).Trim, 4).PadLeft(4) & " " & STR_DESCRIPCION & " " & ELEMENTO(2).Trim.PadLeft(10))
            Next
            LINEAS.Add(New String("-"c, MaximoCaracter))
        End If
        For Each TOTAL As String() In LST_TOTALES
            ' Label, one space and value must fit in one line; otherwise the label is wrapped on
            ' its own lines and the value goes right-aligned on the next. Example at 41: "TOTAL"
            ' and "12,50" fit, giving TOTAL followed by the value padded to 36.
            If TOTAL(0).Length + TOTAL(1).Length + 1 > MaximoCaracter Then
                LINEAS.AddRange(CortarCadenaPorPalabras(TOTAL(0), MaximoCaracter))
                LINEAS.Add(TOTAL(1).PadLeft(MaximoCaracter))
            Else
                LINEAS.Add(TOTAL(0) & TOTAL(1).PadLeft(MaximoCaracter - TOTAL(0).Length))
            End If
        Next
        For Each TEXTO As String In LST_PIE
            CENTRADAS(LINEAS, TEXTO)
        Next
        Return LINEAS
    End Function

    Public Sub ImprimeTicket(ByVal impresora As String)
        ' The layout is rebuilt and INT_LINEA reset on every call, so a reprint starts again from
        ' the first line.
        LST_IMPRIMIR = LINEAS_TICKET()
        INT_LINEA = 0
        Dim DOC As New PrintDocument
        DOC.DocumentName = "TICKET"
        If impresora <> "" Then DOC.PrinterSettings.PrinterName = impresora
        DOC.DefaultPageSettings.Margins = New Margins(10, 10, 10, 10)
        AddHandler DOC.PrintPage, AddressOf IMPRIMIR_PAGINA
        DOC.Print()
        DOC.Dispose()
    End Sub

    Private Sub IMPRIMIR_PAGINA(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim FUENTE As New Font(NombreDeLaFuente, TamanoDeLaFuente)
        'LAS COLUMNAS DEL TICKET NECESITAN UNA FUENTE DE ANCHO FIJO SI LA PEDIDA NO ESTA INSTALADA
        If FUENTE.Name <> NombreDeLaFuente Then FUENTE = New Font(FontFamily.GenericMonospace, TamanoDeLaFuente)
        Dim SNG_ALTO As Single = FUENTE.GetHeight(e.Graphics)
        Dim SNG_Y As Single = e.MarginBounds.Top
        ' Lines are drawn while some remain and the next one fits fully above the bottom margin.
        ' HasMorePages then makes PrintDocument call again for a new page, continuing at
        ' INT_LINEA.
        While INT_LINEA < LST_IMPRIMIR.Count And SNG_Y + SNG_ALTO <= e.MarginBounds.Bottom
            e.Graphics.DrawString(LST_IMPRIMIR(INT_LINEA), FUENTE, Brushes.Black, e.MarginBounds.Left, SNG_Y)
            SNG_Y += SNG_ALTO
            INT_LINEA += 1
        End While
        e.HasMorePages = INT_LINEA < LST_IMPRIMIR.Count
        FUENTE.Dispose()
    End Sub
End Class
