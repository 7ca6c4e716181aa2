' Tickets, listings and A4 documents as the program prints them. Tickets go to the stand-in
' printer queue "PDF" (cups-pdf, set up by stubs/setup-machine.sh) and are read back from the PDF
' it writes with pdftotext; FRM_REPORTS is read on screen.
Imports System.IO

''' <summary>
''' Each test seeds its shop and invoices, prints through the program's own routines, and checks the
''' text read back from the PDF or the rows of FRM_REPORTS.
''' </summary>
Public Class PrintingTests
    Private Shared ReadOnly Property Forms As Global.ZALVORIO.My.MyProject.MyForms
        Get
            Return Global.ZALVORIO.My.MyProject.Forms
        End Get
    End Property

    ' The shop of the account (the header of every ticket) and the ticket printer's settings.
    Private Shared Sub Tienda(nombre As String, lineas As Integer)
        ' A town row gives the shop header its ID_POBLACION.
        SQL_QUERY("INSERT INTO TBL_AUX_POBLACIONES (ID_USUARIO, CODIGO_POSTAL, POBLACION, ID_PROVINCIA, ELIMINADO) VALUES (" & LID_LOGIN & ", '30500', 'MOLINA', 0, 0)")
        Dim poblacion = LNG_SCALAR("SELECT MAX(ID) FROM TBL_AUX_POBLACIONES WHERE ID_USUARIO = " & LID_LOGIN)
        ' The shop name carries the marker that Impreso looks for in the PDF.
        SQL_QUERY("INSERT INTO TBL_DATOS_CONTROL (NOMBRE, NIF, DIRECCION, ID_POBLACION, TELEFONO, GERENTE, ELIMINADO) VALUES (" &
                  SQL_FORMATO(nombre, 6) & ", 'B30111222', 'CALLE MAYOR 1', " & poblacion & ", '968000000', 'ANA', 0)")
        STR_IMPRESORA = "PDF"
        ' The ticket width in columns; the tests use 41 and 27.
        STR_LINEAS = lineas.ToString
        STR_COPIAS = "1"
        STR_CORTAR = "0"
        STR_IMPRIMIR_LOGO = "0"
    End Sub

    ' An invoice of the account (a simplified one, TIPO 2) with its lines, totals and payment, as a sale saves it.
    Private Shared Function Factura(numero As String, lineas As String(,)) As Long
        ' Every invoice gets client 5, a fixed date and time, cash payment and TIPO 2, and has no
        ' debt.
        SQL_QUERY("INSERT INTO TBL_FACTURAS_CABECERAS (ID_USUARIO, CLIENTE, DEUDA, ELIMINADO, FECHA, FPAGO, HORA, ID_PRESUPUESTO, ID_TICKET, NUMERO, OBSERVACIONES, TIPO) VALUES (" &
                  LID_LOGIN & ", 5, 0, 0, " & SQL_FORMATO("10/03/2026", 1) & ", 1, " & SQL_FORMATO("10:30", 5) & ", 0, 0, '" & numero & "', '', 2)")
        Dim id = LNG_SCALAR("SELECT MAX(ID) FROM TBL_FACTURAS_CABECERAS WHERE ID_USUARIO = " & LID_LOGIN)
        Dim total As Double = 0
        ' Each row is quantity, description and price, with the price written with a dot.
        For i = 0 To lineas.GetUpperBound(0)
            SQL_QUERY("INSERT INTO TBL_FACTURAS_LINEAS (ID_USUARIO, ID_FACTURA, CANTIDAD, COD_REFERENCIA, DESCRIPCION, DESCUENTO, ELIMINADO, EMPLEADO, ID_REFERENCIA, IVA, PRECIO) VALUES (" &
                      LID_LOGIN & ", " & id & ", " & lineas(i, 0) & ", '', '" & lineas(i, 1) & "', 0, 0, 1, 0, 0, " & lineas(i, 2) & ")")
            ' Val reads the dot decimal whatever the culture: 2 × 12.5 + 1 × 5 = 30.
            total += CDbl(lineas(i, 0)) * Val(lineas(i, 2))
        Next
        ' Str writes a dot decimal with a leading space for positive values; trimming leaves a
        ' literal SQL can take, for example "30".
        Dim importe = Str(total).Trim
        SQL_QUERY("INSERT INTO TBL_FACTURAS_TOTALES (ID_USUARIO, ID_FACTURA, BASE_IMP, DTO, IVA, SUMA, TOTAL) VALUES (" & LID_LOGIN & ", " & id & ", " & importe & ", 0, 0, " & importe & ", " & importe & ")")
        ' One cash payment for the whole amount.
        SQL_QUERY("INSERT INTO TBL_COBROS (ID_USUARIO, ID_FACTURA, COBRADO, CAMBIO, FECHA, FPAGO) VALUES (" & LID_LOGIN & ", " & id & ", " & importe & ", 0, " & SQL_FORMATO("10/03/2026", 1) & ", 1)")
        Return id
    End Function

    ' Runs the printing and returns the lines of the PDF the stand-in queue writes for it (the one holding marca).
    Private Shared Function Impreso(marca As String, imprimir As Action) As String()
        Dim carpeta = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim antes As New HashSet(Of String)(If(Directory.Exists(carpeta), Directory.GetFiles(carpeta), {}))
        Ui.Run(imprimir)
        ' The size of each new file per round; a PDF is read only when its size is non-zero and
        ' the same as in the round before, that is, once it has stopped growing.
        Dim tamanos As New Dictionary(Of String, Long)
        For intento = 1 To 60
            Threading.Thread.Sleep(500)
            If Not Directory.Exists(carpeta) Then Continue For
            For Each fichero In Directory.GetFiles(carpeta, "*.pdf").Where(Function(f) Not antes.Contains(f))
                Dim tamano = New FileInfo(fichero).Length
                Dim anterior As Long = -1
                tamanos.TryGetValue(fichero, anterior)
                tamanos(fichero) = tamano
                ' A file seen for the first time has anterior = -1, so it is read no earlier than
                ' its second round.
                If tamano = 0 OrElse tamano <> anterior Then Continue For
                ' 6 pt is the width of a character of the ticket's 8 pt fixed-pitch font on the page
                Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-fixed 6 """ & fichero & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim texto = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                If Not texto.Contains(marca) Then Continue For
                ' Form feeds between pages are removed and blank lines dropped.
                Dim lineas = texto.Replace(ChrW(12), "").Split(ControlChars.Lf).Where(Function(l) l.Trim <> "").ToArray()
                ' The smallest left indent across all lines is cut from each, so the ticket's
                ' first column becomes column 0 and centring can be compared exactly.
                Dim margen = lineas.Min(Function(l) l.Length - l.TrimStart().Length)
                Return lineas.Select(Function(l) l.Substring(margen).TrimEnd()).ToArray()
            Next
        Next
        Throw New Exception("No PDF was printed with " & marca)
    End Function

    <Fact>
    Public Sub SaleTicketLaysOutItemsAndTotalAt41Columns()
        TestSession.Login()
        Dim id As Long
        Ui.Run(Sub()
                   Tienda("CENTRO TICKET41", 41)
                   id = Factura("00000007", {{"2", "CAMISETA ALGODON CON ESTAMPADO GRANDE", "12.5"}, {"1", "GORRA", "5"}})
               End Sub)
        Dim lineas = Impreso("TICKET41", Sub() IMPRIMIR_TICKET("FACTURA VENTA", id))

        Assert.All(lineas, Sub(l) Assert.True(l.Length <= 41, l))
        ' Centred: the 15-character name gets (41 − 15) / 2 = 13 spaces, which makes 28
        ' characters.
        Assert.Contains("CENTRO TICKET41".PadLeft(28), lineas)
        Assert.Contains("FACTURA SIMPLIFICADA: 00000007", lineas)
        ' The description is cut so that quantity, text and amount fit in 41 columns.
        Assert.Contains("   2 CAMISETA ALGODON CON ESTA      12,50", lineas)
        ' "   1 GORRA" is 10 characters; 31 more place the amount at column 41.
        Assert.Contains("   1 GORRA" & "5,00".PadLeft(31), lineas)
        ' 2 × 12,50 + 5,00 = 30,00, right-aligned in 5 + 36 = 41 columns.
        Assert.Contains("TOTAL" & "30,00".PadLeft(36), lineas)
        Assert.Contains("--------- GRACIAS POR SU VISITA ---------", lineas)
    End Sub

    <Fact>
    Public Sub PurchaseVoucherLeavesTheItemsOut()
        TestSession.Login()
        Dim id As Long
        Ui.Run(Sub()
                   Tienda("CENTRO VALE41", 41)
                   id = Factura("00000008", {{"1", "PANTALON VAQUERO", "30"}})
               End Sub)
        Dim lineas = Impreso("VALE41", Sub() IMPRIMIR_TICKET("VALE DE COMPRA", id))

        ' The voucher prints only its amount, 1 × 30.
        Assert.Contains(lineas, Function(l) l.Contains("VALE POR UN IMPORTE DE 30,00 EUROS"))
        Assert.DoesNotContain(lineas, Function(l) l.Contains("PANTALON") Or l.Contains("CANT DESCRIPCION"))
    End Sub

    <Fact>
    Public Sub NarrowTicketWrapsEveryLineAt27Columns()
        TestSession.Login()
        Dim id As Long
        Ui.Run(Sub()
                   ' The 32-character name does not fit in 27 columns, so it is printed over two
                   ' lines.
                   Tienda("PELUQUERIA Y ESTETICA ESTRECHA27", 27)
                   id = Factura("00000009", {{"1", "CORTE DE PELO", "15"}})
               End Sub)
        Dim lineas = Impreso("ESTRECHA27", Sub() IMPRIMIR_TICKET("FACTURA VENTA 27", id))

        Assert.All(lineas, Sub(l) Assert.True(l.Length <= 27, l))
        ' Each part is centred on its own: (27 − 21) / 2 = 3 spaces, then (27 − 10) / 2 = 8.
        Assert.Contains("   PELUQUERIA Y ESTETICA", lineas)
        Assert.Contains("        ESTRECHA27", lineas)
        ' 3 + 1 + 1 + 11 + 6 + 5 = 27: the description is cut to "CORTE DE PE".
        Assert.Contains("   1 CORTE DE PE      15,00", lineas)
    End Sub

    <Fact>
    Public Sub ExpenseListingShowsOnlyTheDateRangeOfTheAccount()
        TestSession.Login()
        Ui.Run(Sub()
                   ' Two expenses fall inside March, two fall a day outside it on either side, and
                   ' one falls in March but belongs to the next account id.
                   For Each gasto In {"ALQUILER|05/03/2026|" & LID_LOGIN, "GAS|31/03/2026|" & LID_LOGIN, "AGUA|28/02/2026|" & LID_LOGIN,
                                      "LUZ|01/04/2026|" & LID_LOGIN, "OTRA CUENTA|10/03/2026|" & LID_LOGIN + 1}
                       Dim g = gasto.Split("|"c)
                       SQL_QUERY("INSERT INTO TBL_GASTOS (ID_USUARIO, BONO, DESCRIPCION, ELIMINADO, FECHA, FPAGO, IMPAGO, IMPORTE, TIPO) VALUES (" &
                                 g(2) & ", 0, '" & g(0) & "', 0, " & SQL_FORMATO(g(1), 1) & ", 1, 0, 10, 2)")
                   Next
               End Sub)
        Dim vistas As New List(Of String)
        ' Listados > Gastos asks the two dates, then opens the listing.
        Ui.OnShown(Of FRM_REPORTS)(Sub(f)
                                       For Each fila As DataGridViewRow In f.GRID_REPORT.Rows
                                           vistas.Add(fila.Cells("DESCRIPCION").Value.ToString)
                                       Next
                                       f.CMD_SALIR.PerformClick()
                                   End Sub)
        ' One handler is queued per date dialog: the first answered with 01/03, the second with
        ' 31/03. Each fills the dialog's first text box and presses its accept button.
        For Each fecha In {"01/03/2026", "31/03/2026"}
            Ui.OnShown(Of Form)(Sub(f)
                                    f.Controls.OfType(Of TextBox)().First().Text = fecha
                                    CType(f.AcceptButton, Button).PerformClick()
                                End Sub)
        Next
        Ui.Run(Sub() IMPRIMIR_LISTADO_FECHAS("GASTOS"))

        ' Sorted, so the order the listing shows does not matter.
        Assert.Equal({"ALQUILER", "GAS"}, vistas.OrderBy(Function(v) v).ToArray())
    End Sub

    <Fact>
    Public Sub A4InvoiceShowsThatInvoiceWithItsLinesAndTheShopHeader()
        TestSession.Login()
        Dim otra, id As Long
        Ui.Run(Sub()
                   Tienda("CENTRO A4", 41)
                   ' A second invoice that the filter on ID must keep out of the report.
                   otra = Factura("00000010", {{"1", "BOLSO", "40"}})
                   id = Factura("00000011", {{"3", "CALCETINES", "2"}, {"1", "CINTURON", "18"}})
               End Sub)
        Dim numeros As New List(Of String), lineas As New List(Of String), cabecera = ""
        Ui.OnShown(Of FRM_REPORTS)(Sub(f)
                                       For Each fila As DataGridViewRow In f.GRID_REPORT.Rows
                                           numeros.Add(fila.Cells("NUMERO").Value.ToString)
                                       Next
                                       For Each fila As DataGridViewRow In f.GRID_LINEAS.Rows
                                           lineas.Add(fila.Cells("DESCRIPCION").Value.ToString)
                                       Next
                                       cabecera = f.LBL_EMPRESA.Text
                                       f.CMD_SALIR.PerformClick()
                                   End Sub)
        ' The selection formula restricts the report to the invoice with this id.
        Ui.Run(Sub() Forms.FRM_REPORTS.Ficha("FACTURA VENTA A4.RPT", "{CS_REPORT_FACTURAS_RESUMEN.ID} = " & id))

        Assert.Equal({"00000011"}, numeros.ToArray())
        Assert.Equal({"CALCETINES", "CINTURON"}, lineas.OrderBy(Function(l) l).ToArray())
        Assert.Contains("CENTRO A4", cabecera)
    End Sub
End Class
