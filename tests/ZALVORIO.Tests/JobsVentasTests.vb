' Sales and invoices: the sales screen (FRM_PRINCIPAL and its parked tickets) charged through
' FRM_COBROS, with its ticket printed to the stand-in queue "PDF" and read back with pdftotext, the
' loyalty points, and the ticket, invoice, detail and refund screens, each driven as the program
' opens it.
Imports System.IO
Imports System.Reflection

''' <summary>
''' Every test logs in through TestSession and seeds the account on the UI thread with Ui.Run. It
''' then registers Ui.OnShown handlers before the click that opens a modal screen, and checks the
''' database once that screen has closed.
''' </summary>
Public Class JobsVentasTests
    ''' <summary>
    ''' The program's default form instances, so a test reads the same FRM_PRINCIPAL, FRM_FACTURAS_T
    ''' or FRM_COBROS that CARGAR_PANTALLA and the menu clicks open.
    ''' </summary>
    Private Shared ReadOnly Property Forms As Global.ZALVORIO.My.MyProject.MyForms
        Get
            Return Global.ZALVORIO.My.MyProject.Forms
        End Get
    End Property

    ' The shop as a login leaves it: its data and ticket header, the VAT rate, the passing client
    ' (code 00001), a product with 10 units in stock, and the ticket printer settings.
    Private Shared Function Tienda() As Long
        SQL_QUERY("INSERT INTO TBL_DATOS_CONTROL (NOMBRE, NIF, DIRECCION, TELEFONO, GERENTE, EMPLEADOS, ELIMINADO) VALUES ('TIENDA VENTAS', 'B30111222', 'CALLE MAYOR 1', '968000000', 'ANA', 2, 0)")
        SQL_QUERY("INSERT INTO TBL_AUX_TIPO_IVA (ID_USUARIO, VALOR, DESCRIPCION, DEFECTO, ELIMINADO) VALUES (" & LID_LOGIN & ", 21, '21 %', 1, 0)")
        LID_IVA_DEFECTO = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE DEFECTO = 1 AND ID_USUARIO = " & LID_LOGIN)
        SQL_QUERY("INSERT INTO TBL_CLIENTES (ID_USUARIO, CODIGO, NOMBRE, APELLIDOS, PUNTOS, ELIMINADO) VALUES (" & LID_LOGIN & ", '00001', 'CLIENTE DE PASO', '', 0, 0)")
        ' Only CH01 is inserted with PRINCIPAL = 1 and with a stock count; the sale test expects
        ' the brand's first quick button to add this product at 7,50.
        SQL_QUERY("INSERT INTO TBL_REFERENCIAS (ID_USUARIO, ID_GRUPO, CODIGO, DESCRIPCION, MARCA, PVP, PVC, IVA, PRODUCTO, PRINCIPAL, ELIMINADO) VALUES (" &
                  LID_LOGIN & ", 0, 'CH01', 'CHAMPU KERATINA', 'KERA', 7.5, 3, " & LID_IVA_DEFECTO & ", 1, 1, 0)")
        ' Each string supplies CODIGO, DESCRIPCION, MARCA and PVP, and the statement appends PVC 1
        ' to it. Their prices of 1,5 and 3 are what take the sale total from 15 to 19,5.
        For Each otra In {"'AC02', 'ACONDICIONADOR', 'KERA', 1.5", "'MS03', 'MASCARILLA', 'KERA', 3"}
            SQL_QUERY("INSERT INTO TBL_REFERENCIAS (ID_USUARIO, ID_GRUPO, CODIGO, DESCRIPCION, MARCA, PVP, PVC, IVA, PRODUCTO, PRINCIPAL, ELIMINADO) VALUES (" &
                      LID_LOGIN & ", 0, " & otra & ", 1, " & LID_IVA_DEFECTO & ", 1, 0, 0)")
        Next
        Dim idRef = LNG_SCALAR("SELECT ID FROM TBL_REFERENCIAS WHERE CODIGO = 'CH01' AND ID_USUARIO = " & LID_LOGIN)
        ' The 10-unit count is dated the day before, so it falls before any sale made today. The
        ' sale test expects 10 − 2 = 8 after selling two units.
        SQL_QUERY("INSERT INTO TBL_REFERENCIAS_INVENTARIO (ID_USUARIO, FECHA, ID_REFERENCIA, CANTIDAD, DESCRIPCION, ELIMINADO) VALUES (" &
                  LID_LOGIN & ", " & SQL_FORMATO(Today.AddDays(-1).ToShortDateString, 1) & ", " & idRef & ", 10, 'RECUENTO', 0)")
        ' Tickets go to the PDF queue at 41 columns, one copy, no cut and no logo, and open no
        ' drawer. Printing and showing the detail after a charge start off; the sale test switches
        ' both to "1" inside its printing action.
        STR_IMPRESORA = "PDF" : STR_LINEAS = "41" : STR_COPIAS = "1" : STR_CORTAR = "0" : STR_IMPRIMIR_LOGO = "0"
        STR_CAJON = "0" : STR_TICKET_A4 = "1" : STR_IMPRIMIR_TICKET = "0" : STR_MOSTRAR = "0"
        BLN_PUNTOS = False : BLN_IMPRIMIR_PUNTOS = False : LNG_VALIDEZ = 0
        ' The id of CH01, which the sale test uses for its line and stock checks.
        Return idRef
    End Function

    ''' <summary>
    ''' Every client made here gets code 00002. The id comes back as the highest id of the account,
    ''' which is the row just inserted as long as nothing else inserts a client in between.
    ''' </summary>
    Private Shared Function Cliente(nombre As String, puntos As Integer) As Long
        SQL_QUERY("INSERT INTO TBL_CLIENTES (ID_USUARIO, CODIGO, NOMBRE, APELLIDOS, PUNTOS, ELIMINADO) VALUES (" & LID_LOGIN & ", '00002', '" & nombre & "', '', " & puntos & ", 0)")
        Return LNG_SCALAR("SELECT MAX(ID) FROM TBL_CLIENTES WHERE ID_USUARIO = " & LID_LOGIN)
    End Function

    ''' <summary>
    ''' The quantity the stock view gives for the product within the logged-in account.
    ''' </summary>
    Private Shared Function Stock(idRef As Long) As Long
        Return LNG_SCALAR("SELECT CANTIDAD FROM CS_REFERENCIAS_STOCK WHERE ID_REFERENCIA = " & idRef & " AND ID_USUARIO = " & LID_LOGIN, "", "")
    End Function

    ' Waits, painting, for what a screen loads on another thread.
    Private Shared Sub Esperar(hecho As Func(Of Boolean))
        ' the screen fills its lists from other threads: a list caught half filled reads as not yet
        Dim listo As Func(Of Boolean) = Function()
                                            Try
                                                Return hecho()
                                            Catch ex As Exception
                                                Return False
                                            End Try
                                        End Function
        ' Polls for at most 20 s, every 20 ms.
        Dim limite = Now.AddSeconds(20)
        While Not listo() AndAlso Now < limite
            ' DoEvents runs queued messages on this thread, so the form's handlers and anything
            ' its loading threads marshal back can complete while the test waits.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        ' The check runs once more after the loop, so a condition that becomes true exactly at the
        ' deadline still passes.
        Assert.True(listo(), "the screen did not finish loading")
    End Sub

    ' The sales screen as the login opens it, once its clients, VAT rates and products are loaded.
    Private Shared Function Tpv() As FRM_PRINCIPAL
        Dim main = Principal()
        CARGAR_PANTALLA(Forms.FRM_PRINCIPAL, False, False)
        Dim f = Forms.FRM_PRINCIPAL
        ' the client list's thread ends choosing the passing client and setting BLN_CARGAR_COMBOS
        Dim clientes = GetType(FRM_PRINCIPAL).GetField("BLN_CARGAR_COMBOS", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' The screen counts as ready only once all of these hold: the flag is set, the first
        ' client is known and selected in CMB_CLIENTE, and both the VAT list and the brand list
        ' have items.
        Esperar(Function() CBool(clientes.GetValue(f)) AndAlso LID_PRIMER_CLIENTE > 0 AndAlso COMBO_FORMATO(f.CMB_CLIENTE) = LID_PRIMER_CLIENTE AndAlso f.Iva.Items.Count > 0 AndAlso f.LW_FAMILIAS.Items.Count > 0)
        Return f
    End Function

    ' Types in a cell of a sales grid, as the cashier does.
    Friend Shared Sub Teclear(grid As DataGridView, columna As Integer, texto As String, Optional fila As Integer = -1)
        ' With fila below zero the text goes into the grid's new row, so each call without a row
        ' appends a line.
        grid.Focus()
        grid.CurrentCell = grid.Rows(If(fila < 0, grid.NewRowIndex, fila)).Cells(columna)
        grid.BeginEdit(True)
        grid.EditingControl.Text = texto
        ' Marking the cell dirty before EndEdit makes the commit raise the grid's value-changed
        ' events, which is where the form looks up the code or recomputes the line.
        grid.NotifyCurrentCellDirty(True)
        grid.EndEdit()
    End Sub

    ' A click on a control that has no PerformClick.
    Private Shared Sub Clic(control As Control)
        ' OnClick is protected, so it is invoked by reflection; it raises the control's Click
        ' handlers just as a mouse click would.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ' Types an amount in a payment box (the key up recomputes the change).
    Private Shared Sub Importe(caja As TextBox, texto As String)
        caja.Focus()
        caja.Text = texto
        ' The payment screen recomputes on key up, so setting Text alone would leave the change
        ' unchanged. A digit key is sent to raise it.
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(caja, {New KeyEventArgs(Keys.D0)})
    End Sub

    ' Runs the printing and returns the lines of the PDF the stand-in queue writes for it (the one holding marca).
    Private Shared Function Impreso(marca As String, imprimir As Action) As String()
        ' The PDF queue writes its files into the PDF folder under the user's home directory.
        Dim carpeta = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Files that exist before printing are remembered and ignored, so only this run's output
        ' is read.
        Dim antes As New HashSet(Of String)(If(Directory.Exists(carpeta), Directory.GetFiles(carpeta), {}))
        Ui.Run(imprimir)
        ' 60 rounds of 500 ms give the print job up to 30 s.
        For intento = 1 To 60
            Threading.Thread.Sleep(500)
            If Not Directory.Exists(carpeta) Then Continue For
            For Each fichero In Directory.GetFiles(carpeta, "*.pdf").Where(Function(f) Not antes.Contains(f))
                ' -fixed 6 keeps the ticket's columns as spaces, and "-" sends the text to
                ' standard output.
                Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-fixed 6 """ & fichero & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
                Dim texto = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                ' A new PDF without marca is skipped and read again in later rounds. Lines are
                ' trimmed and blank ones dropped, so assertions match on the starts and ends of
                ' lines.
                If texto.Contains(marca) Then Return texto.Split(ControlChars.Lf).Select(Function(l) l.Trim()).Where(Function(l) l <> "").ToArray()
            Next
        Next
        ' Reached after 30 s with no new PDF containing marca.
        Throw New Exception("No PDF was printed with " & marca)
    End Function

    <Fact>
    Public Sub SaleChargedInCashIsSavedListedCountedInTheCashLowersStockAndPrintsItsTicket()
        TestSession.Login()
        Dim idRef As Long
        Dim detalle As New List(Of String), ticket As Long, cambio = ""
        ' The shop is seeded on the UI thread, as the program's own queries run.
        Ui.Run(Sub() idRef = Tienda())
        Dim lineas = Impreso("TIENDA VENTAS",
            Sub()
                ' Switched on here, the charge both prints the ticket and opens
                ' FRM_FACTURAS_DETALLE.
                STR_IMPRIMIR_TICKET = "1" : STR_MOSTRAR = "1"
                Dim f = Tpv()
                ' the brand, then its quick button
                f.LW_FAMILIAS.FocusedItem = f.LW_FAMILIAS.Items(0)
                Clic(f.LW_FAMILIAS)
                f.BTN_ACCESO_1.PerformClick()
                ' Quantity 2 in column 4 of row 0 turns the line into 2 × 7,50 = 15.
                Teclear(f.GRID_LINEAS, 4, "2", 0)
                Assert.Equal("CHAMPU KERATINA", f.GRID_LINEAS.Item(3, 0).Value)
                Assert.Equal(STR_FORMATO("15", 3, 2), f.TXT_TOTAL.Text)
                ' two codes typed into the new row, each a line of one unit at its price
                Teclear(f.GRID_LINEAS, 2, "AC02")
                Teclear(f.GRID_LINEAS, 2, "MS03")
                ' Skip(1) passes over the shampoo line; the trailing "|" is the grid's empty new
                ' row.
                Assert.Equal({"ACONDICIONADOR|1", "MASCARILLA|1", "|"}, f.GRID_LINEAS.Rows.Cast(Of DataGridViewRow).Skip(1).Select(Function(r) r.Cells(3).Value & "|" & r.Cells(4).Value).ToArray())
                ' 15 + 1,5 + 3 = 19,5.
                Assert.Equal(STR_FORMATO("19,5", 3, 2), f.TXT_TOTAL.Text)
                ' a discount of more than 100 % on every line is refused
                f.TXT_AD.Text = "150%"
                f.CMD_AD.PerformClick()
                ' The total is still 19,5 after the refused discount.
                Assert.Equal(STR_FORMATO("19,5", 3, 2), f.TXT_TOTAL.Text)
                ' Registered before CMD_FACTURAR, because the payment screen is modal and the
                ' click does not return until the screen closes. Paying 20 in cash leaves 0,50 in
                ' change.
                Ui.OnShown(Of FRM_COBROS)(Sub(c)
                                              Importe(c.TXT_METALICO, "20")
                                              cambio = c.TXT_CAMBIO.Text
                                              c.CMD_CONTINUAR.PerformClick()
                                          End Sub)
                Ui.OnShown(Of FRM_FACTURAS_DETALLE)(Sub(d)
                                                        ' The detail screen fills its number while loading,
                                                        ' so the test waits for it before reading.
                                                        Esperar(Function() d.TXT_NUMERO.Text <> "")
                                                        detalle.Add(d.TXT_NUMERO.Text & "|" & d.GRID_LINEAS.Item(3, 0).Value & "|" & d.GRID_LINEAS.Item(4, 0).Value & "|" & d.RD_METALICO.Checked)
                                                        d.CMD_SALIR.PerformClick()
                                                    End Sub)
                ' Opens the payment screen, then the detail screen, each answered by the handlers
                ' above in turn.
                f.CMD_FACTURAR.PerformClick()
                ' the screen is left clean for the next sale
                Assert.Equal(1, f.GRID_LINEAS.Rows.Count)
                Assert.Equal("", f.TXT_TOTAL.Text)
                ' The highest header id of the account is the ticket this sale just saved.
                ticket = LNG_SCALAR("SELECT MAX(ID) FROM TBL_FACTURAS_CABECERAS WHERE ID_USUARIO = " & LID_LOGIN)
            End Sub)

        Assert.Equal(STR_FORMATO("0,5", 3, 2), cambio)
        ' Only the detail's first line is recorded: ticket 00000001, two shampoos, paid in cash.
        Assert.Equal({"00000001|CHAMPU KERATINA|2|True"}, detalle.ToArray())
        Assert.Contains(lineas, Function(l) l.StartsWith("FACTURA SIMPLIFICADA: 00000001"))
        Assert.Contains(lineas, Function(l) l.StartsWith("2 CHAMPU KERATINA") And l.EndsWith("7,50"))
        Assert.Contains(lineas, Function(l) l.StartsWith("1 MASCARILLA") And l.EndsWith("3,00"))
        Assert.Contains(lineas, Function(l) l.StartsWith("TOTAL") And l.EndsWith("19,50"))
        Assert.Contains(lineas, Function(l) l.StartsWith("CAMBIO") And l.EndsWith("0,50"))

        Ui.Run(Sub()
                   ' Exactly one line of the ticket holds the two shampoos.
                   Assert.Equal(1L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_FACTURAS_LINEAS WHERE CANTIDAD = 2 AND ID_REFERENCIA = " & idRef & " AND ID_FACTURA = " & ticket))
                   ' FPAGO 1 is the cash row, as RD_METALICO showed: 20 received and 0,50
                   ' returned.
                   Assert.Equal(20.0, DBL_SCALAR("SELECT COBRADO FROM TBL_COBROS WHERE FPAGO = 1 AND ID_FACTURA = " & ticket))
                   Assert.Equal(0.5, DBL_SCALAR("SELECT CAMBIO FROM TBL_COBROS WHERE FPAGO = 1 AND ID_FACTURA = " & ticket))
                   ' 10 counted − 2 sold = 8.
                   Assert.Equal(8L, Stock(idRef))

                   Dim main = Principal()
                   main.TicketsToolStripMenuItem.PerformClick()
                   Dim t = Forms.FRM_FACTURAS_T
                   ' The list shows the single ticket, its number prefixed with T.
                   Assert.Equal({"T00000001"}, t.GRID_FACTURAS.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("CODIGO").Value.ToString).ToArray())
                   Assert.Equal(STR_FORMATO("19,5", 3, 2), t.TXT_IMPORTE.Text)
                   t.CMD_SALIR.PerformClick()

                   Dim caja As String = ""
                   Ui.OnShown(Of FRM_TOTAL_CAJA)(Sub(c)
                                                     ' Today's totals: one cash ticket of 19,5, which is
                                                     ' also the whole day's total.
                                                     c.CMD_HOY.PerformClick()
                                                     caja = c.TXT_CI_METALICO.Text & "|" & c.TXT_TI_METALICO.Text & "|" & c.TXT_TOTAL.Text
                                                     c.CMD_SALIR.PerformClick()
                                                 End Sub)
                   main.CMD_TOTAL_CAJA.PerformClick()
                   Assert.Equal("1|" & STR_FORMATO("19,5", 3, 2) & "|" & STR_FORMATO("19,5", 3, 2), caja)
                   ' Disposing makes the next test get fresh instances from Forms instead of this
                   ' sale's screens.
                   Forms.FRM_PRINCIPAL.Dispose()
                   main.Dispose()
               End Sub)
    End Sub

    ' A saved ticket reopened from the ticket list shows its client and is turned into an invoice for it.
    <Fact>
    Public Sub SavedTicketReopenedKeepsItsClientAndBecomesAnInvoice()
        TestSession.Login()
        Dim idCliente As Long, ticket As Long, mostrado = "", antes = 0
        Ui.Run(Sub()
                   Tienda()
                   idCliente = Cliente("MARIA LOPEZ", 0)
                   Dim f = Tpv()
                   ' The client is chosen before the line is added, so the ticket is saved with
                   ' her.
                   f.CMB_CLIENTE.SelectedValue = idCliente
                   f.LW_FAMILIAS.FocusedItem = f.LW_FAMILIAS.Items(0)
                   Clic(f.LW_FAMILIAS)
                   f.BTN_ACCESO_1.PerformClick()
                   ' the 7,50 paid in cash, card and voucher: nothing is left unpaid
                   Ui.OnShown(Of FRM_COBROS)(Sub(c)
                                                 Importe(c.TXT_METALICO, "0,1")
                                                 Importe(c.TXT_TARJETA, "4,1")
                                                 Importe(c.TXT_VALE, "3,3")
                                                 c.CMD_CONTINUAR.PerformClick()
                                             End Sub)
                   ' The three amounts add up to exactly 7,5, so the sale is saved with no debt.
                   f.CMD_FACTURAR.PerformClick()
                   ticket = LNG_SCALAR("SELECT MAX(ID) FROM TBL_FACTURAS_CABECERAS WHERE ID_USUARIO = " & LID_LOGIN)
                   Assert.DoesNotContain(Ui.Messages, Function(m) m.Contains("IMPAGADOS"))
                   ' One payment row per form of payment.
                   Assert.Equal(3L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_COBROS WHERE ID_FACTURA = " & ticket))
                   ' Disposed so that the ticket list and detail below open fresh.
                   Forms.FRM_PRINCIPAL.Dispose()
                   Forms.FRM_COBROS.Dispose()
               End Sub)
        Ui.Run(Sub()
                   Dim main = Principal()
                   main.TicketsToolStripMenuItem.PerformClick()
                   Dim t = Forms.FRM_FACTURAS_T
                   ' Messages from the sale are left out; only those from reopening and invoicing
                   ' are checked.
                   antes = Ui.Messages.Count
                   Ui.OnShown(Of FRM_FACTURAS_DETALLE)(Sub(d)
                                                           ' Loading ends by enabling CMD_GUARDAR, so the
                                                           ' client combo is settled once it is enabled.
                                                           Esperar(Function() d.CMD_GUARDAR.Enabled)
                                                           mostrado = d.CMB_CLIENTE.Text
                                                           d.CMD_CREAR_FACTURA.PerformClick()
                                                           d.CMD_SALIR.PerformClick()
                                                       End Sub)
                   ' A double click on the list opens the detail of its current ticket, the only
                   ' one saved.
                   GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(t.GRID_FACTURAS, {EventArgs.Empty})
                   ' the ticket, already invoiced, passed to invoice again from the list
                   Ui.OnMessage(Function(m) DialogResult.Yes)
                   t.GRID_FACTURAS.Rows(0).Selected = True
                   t.CMD_FACTURAS.PerformClick()
                   t.CMD_SALIR.PerformClick()
                   main.Dispose()
               End Sub)

        Assert.Equal("MARIA LOPEZ", mostrado)
        ' The three messages in order: invoice created from the detail, confirmation of the batch
        ' pass, and end of process.
        Assert.Equal({"FACTURA CREADA CORRECTAMENTE A PARTIR DEL TICKET", "SE HAN ENCONTRADO 1 TICKETS PARA PASAR A FACTURA, ¿ESTA COMPLETAMENTE SEGURO DE CONTINUAR?", "PROCESO FINALIZADO CORRECTAMENTE"}, Ui.Messages.Skip(antes).ToArray())
        Ui.Run(Sub()
                   ' A single live invoice refers to the ticket, so passing it to invoice a second
                   ' time created no second one.
                   Assert.Equal(1L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_FACTURAS_CABECERAS WHERE TIPO = 1 AND ELIMINADO = 0 AND ID_TICKET = " & ticket))
                   Assert.Equal(idCliente, LNG_SCALAR("SELECT CLIENTE FROM TBL_FACTURAS_CABECERAS WHERE TIPO = 1 AND ID_TICKET = " & ticket & " AND ID_USUARIO = " & LID_LOGIN))
               End Sub)
    End Sub
End Class
