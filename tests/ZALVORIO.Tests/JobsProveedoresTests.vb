' Suppliers, their orders (received orders add stock), the supplier invoices made from them or by
' hand, their instalments, and the listings whose own code prepares the data (stock at a date,
' sold and bought by brand, invoices by postcode and by VAT), each opened as the program opens it.
Imports System.Reflection

Public Class JobsProveedoresTests
    ''' <summary>
    ''' Returns the program's default form instances, so a test reaches the same FRM_* object that
    ''' code using the form's name opens, and can check it as the MDI child of the main window.
    ''' </summary>
    Private Shared ReadOnly Property Forms As Global.ZALVORIO.My.MyProject.MyForms
        Get
            Return Global.ZALVORIO.My.MyProject.Forms
        End Get
    End Property

    ' Drives the form once shown, from its own message loop, so that its message boxes get answered.
    ' A failed check closes the form and fails the test once the UI action ends.
    Private Shared Fallo As Exception
    Private Shared Sub Cuando(Of T As Form)(accion As Action(Of T))
        ' BeginInvoke queues the action on the form's message loop, so it runs after the shown
        ' notification returns and while that loop is pumping. A modal form's ShowDialog is then
        ' already running when the action clicks its buttons and answers its message boxes.
        Ui.OnShown(Of T)(Sub(f) f.BeginInvoke(New Action(Sub()
                                                             Try
                                                                 accion(f)
                                                             Catch ex As Exception
                                                                 ' Only the first failure of this handler is kept;
                                                                 ' the form is disposed right after so its modal loop
                                                                 ' ends and the code that opened it returns, instead
                                                                 ' of waiting on a form that nobody closes.
                                                                 Fallo = ex
                                                                 f.Dispose()
                                                             End Try
                                                         End Sub)))
    End Sub

    Private Shared Sub Revisar()
        ' The stored failure becomes the inner exception, so the test reports the handler's own
        ' message and keeps its stack trace.
        If Fallo IsNot Nothing Then Throw New Exception(Fallo.Message, Fallo)
    End Sub

    Private Shared Sub Ejecutar(accion As Action)
        ' Cleared first so a failure left by an earlier run is not blamed on this one.
        Fallo = Nothing
        Ui.Run(accion)
        ' Checked after the run, so a handler failure fails the test even when the action itself
        ' ended without an exception.
        Revisar()
    End Sub

    ' Answers the InputBox that asks for a date.
    Private Shared Sub Fecha(texto As String)
        ' Matches a form of any type, so it must be registered just before the action that asks
        ' for the date. A listing that asks for a range gets one Fecha call per date, the start
        ' first and then the end.
        Ui.OnShown(Of Form)(Sub(f)
                                ' First throws when the form has no TextBox, which fails the run
                                ' instead of leaving the box waiting.
                                f.Controls.OfType(Of TextBox)().First().Text = texto
                                ' The accept button takes the typed text the way pressing Enter
                                ' would.
                                CType(f.AcceptButton, Button).PerformClick()
                            End Sub)
    End Sub

    Private Shared Sub Guardar(sql As String)
        ' The SQL text is the assertion message, so a failed insert names the statement that
        ' failed.
        Assert.True(SQL_QUERY(sql), sql)
    End Sub

    Private Shared Function Ultimo(tabla As String) As Long
        ' The newest row of the account in that table, used as the ID of the insert just made. The
        ' table name is concatenated into the SQL, so only a plain table name may be passed.
        Return LNG_SCALAR("SELECT MAX(ID) FROM " & tabla & " WHERE ID_USUARIO = " & LID_LOGIN)
    End Function

    ' The account's company row (the lists' "TODOS" comes from it), its VAT type and its surcharge
    ' types, these copied from the templates as FRM_EMPRESA's first save copies them.
    Private Shared Sub Impuestos()
        ' The row is inserted without an ID, and the next line requires the identity it receives
        ' to equal LID_LOGIN, because the company row must carry the account's own ID; if the
        ' database hands out another ID the test stops here.
        Guardar("INSERT INTO TBL_DATOS_CONTROL (NOMBRE, ELIMINADO) VALUES ('CENTRO', 0)")
        Assert.Equal(LID_LOGIN, LNG_SCALAR("SELECT MAX(ID) FROM TBL_DATOS_CONTROL"))
        ' A single 21 % VAT type, marked DEFECTO. Pedido and Venta give their lines the account's
        ' MAX(ID) VAT type, which is this row, so Impuestos must run before them.
        Guardar("INSERT INTO TBL_AUX_TIPO_IVA (ID_USUARIO, VALOR, DESCRIPCION, DEFECTO, ELIMINADO) VALUES (" & LID_LOGIN & ", 21, '21 %', 1, 0)")
        ' The surcharge types are copied from the rows with ID_USUARIO 0, keeping their VALOR,
        ' DESCRIPCION and DEFECTO, so the account's list matches the template list.
        Guardar("INSERT INTO TBL_AUX_RECARGO (ID_USUARIO, VALOR, DESCRIPCION, DEFECTO, ELIMINADO) SELECT " & LID_LOGIN & ", VALOR, DESCRIPCION, DEFECTO, 0 FROM TBL_AUX_RECARGO WHERE ID_USUARIO = 0")
    End Sub

    Private Shared Function Proveedor(nombre As String) As Long
        ' CODIGO is always '00001', so a test creates one supplier only. The name is concatenated
        ' into the SQL and must hold no quote.
        Guardar("INSERT INTO TBL_PROVEEDORES (ID_USUARIO, CODIGO, RAZON_SOCIAL, ELIMINADO) VALUES (" & LID_LOGIN & ", '00001', '" & nombre & "', 0)")
        Return Ultimo("TBL_PROVEEDORES")
    End Function

    Private Shared Function Referencia(codigo As String, marca As String) As Long
        ' Every reference gets PVP 20, PVC 10, IVA 0 and PRODUCTO 1 in group 0. The brand is
        ' stored as plain text in MARCA, the value the brand listing selects by.
        Guardar("INSERT INTO TBL_REFERENCIAS (ID_USUARIO, ID_GRUPO, CODIGO, DESCRIPCION, MARCA, GRUPO, PVP, PVC, IVA, PRODUCTO, ELIMINADO) VALUES (" &
                LID_LOGIN & ", 0, '" & codigo & "', 'ARTICULO " & codigo & "', '" & marca & "', 'CABELLO', 20, 10, 0, 1, 0)")
        Return Ultimo("TBL_REFERENCIAS")
    End Function

    ' An order with one line, as FRM_PEDIDOS_DETALLE saves it.
    Private Shared Function Pedido(idProveedor As Long, codigo As String, idRef As Long, cantidad As Integer, entregado As Integer, fecha As String) As Long
        ' Header totals are derived from the quantity at a price of 10 and 21 % VAT, for example 2
        ' units give SUMA 20, IVA 4,2 and TOTAL 24,2. Str always writes a decimal point whatever
        ' the culture, and Trim drops the leading space it gives positive numbers. ENTREGADO is 1
        ' only when every unit was delivered, and FECHA_ULTIMA repeats the order date.
        Guardar("INSERT INTO TBL_PEDIDOS_CABECERAS (ID_USUARIO, FECHA_PEDIDO, CODIGO, ALBARAN, ID_PROVEEDOR, FECHA_ULTIMA, ENTREGADO, DEVUELTO, SUMA, DTO, IVA, RECARGO, TOTAL, ELIMINADO) VALUES (" &
                LID_LOGIN & ", " & SQL_FORMATO(fecha, 1, 2) & ", '" & codigo & "', '', " & idProveedor & ", " & SQL_FORMATO(fecha, 1, 2) & ", " &
                If(cantidad = entregado, 1, 0) & ", 0, " & cantidad * 10 & ", 0, " & Str(cantidad * 2.1).Trim & ", 0, " & Str(cantidad * 12.1).Trim & ", 0)")
        Dim id = Ultimo("TBL_PEDIDOS_CABECERAS")
        ' The line belongs to the header just inserted. CANTIDAD is the ordered units and
        ' ENTREGADO the received ones, so an order of 6 with 4 received counts as 4 bought in the
        ' brand listing. PRECIO is 10, and the VAT is the account's newest VAT type.
        Guardar("INSERT INTO TBL_PEDIDOS_LINEAS (ID_USUARIO, ID_PEDIDO, ID_REFERENCIA, CODIGO, DESCRIPCION, CANTIDAD, ENTREGADO, PRECIO, IVA, RECARGO, DESCUENTO, ELIMINADO) VALUES (" &
                LID_LOGIN & ", " & id & ", " & idRef & ", '', 'LINEA " & codigo & "', " & cantidad & ", " & entregado & ", 10, " &
                LNG_SCALAR("SELECT MAX(ID) FROM TBL_AUX_TIPO_IVA WHERE ID_USUARIO = " & LID_LOGIN) & ", 0, 0, 0)")
        Return id
    End Function

    ' What the user types in a cell of a grid of lines: the cell is edited and left.
    Private Shared Sub Escribir(grid As DataGridView, fila As Integer, columna As Integer, valor As String)
        ' The cell must be current before BeginEdit can open its editor. With NewRowIndex the text
        ' goes into the grid's new row, which then becomes a real row, and a fresh new row follows
        ' it.
        grid.CurrentCell = grid.Rows(fila).Cells(columna)
        ' True selects the existing text, so the value replaces it instead of being appended to
        ' it.
        grid.BeginEdit(True)
        grid.EditingControl.Text = valor
        ' EndEdit commits the value and raises the grid's end-edit events, where the form's own
        ' code reacts to what was typed, for example by looking up a code.
        grid.EndEdit()
    End Sub

    ' A sale (a ticket, TIPO 2) of one line, as the sale saves it.
    Private Shared Sub Venta(idRef As Long, cantidad As Integer, fecha As String, Optional cliente As Long = 0)
        ' The header is a ticket at a fixed hour, FPAGO 1, no debt and number '1'. CLIENTE is 0
        ' unless a customer is given, and the postcode listing reaches the customer's town through
        ' it.
        Guardar("INSERT INTO TBL_FACTURAS_CABECERAS (ID_USUARIO, CLIENTE, DEUDA, ELIMINADO, FECHA, FPAGO, HORA, ID_PRESUPUESTO, ID_TICKET, NUMERO, OBSERVACIONES, TIPO) VALUES (" &
                LID_LOGIN & ", " & cliente & ", 0, 0, " & SQL_FORMATO(fecha, 1, 2) & ", 1, " & SQL_FORMATO("10:30", 5, 2) & ", 0, 0, '1', '', 2)")
        ' One line of the given units at PRECIO 20 each, tied to the header just inserted; 2 units
        ' make 40, the figure the brand listing shows as P_VENTA.
        Guardar("INSERT INTO TBL_FACTURAS_LINEAS (ID_USUARIO, ID_FACTURA, CANTIDAD, COD_REFERENCIA, DESCRIPCION, DESCUENTO, ELIMINADO, EMPLEADO, ID_REFERENCIA, IVA, PRECIO) VALUES (" &
                LID_LOGIN & ", " & Ultimo("TBL_FACTURAS_CABECERAS") & ", " & cantidad & ", '', 'VENTA', 0, 0, 1, " & idRef & ", " &
                LNG_SCALAR("SELECT MAX(ID) FROM TBL_AUX_TIPO_IVA WHERE ID_USUARIO = " & LID_LOGIN) & ", 20)")
    End Sub

    ' The rows FRM_REPORTS shows, one text a row from the given columns.
    Private Shared Sub Listado(filas As List(Of String), ParamArray columnas As String())
        Cuando(Of FRM_REPORTS)(Sub(r)
                                   ' FormattedValue is the text the grid shows, with its format,
                                   ' so amounts arrive as "2,00" rather than 2. Cells(c) throws if
                                   ' a named column is missing, and that fails the test.
                                   For Each f As DataGridViewRow In r.GRID_REPORT.Rows
                                       filas.Add(String.Join("|", columnas.Select(Function(c) f.Cells(c).FormattedValue.ToString)))
                                   Next
                                   ' Closing the report lets the code that showed it carry on.
                                   r.CMD_SALIR.PerformClick()
                               End Sub)
    End Sub

    Private Shared Function Fila(grid As DataGridView, columna As String, valor As String) As DataGridViewRow
        ' First throws when no row holds the value, so a missing row fails the test at once. A
        ' cell holding Nothing makes ToString throw.
        Return grid.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(columna).Value.ToString = valor)
    End Function

    ' A double click on the current row, as the user makes it.
    Private Shared Sub DobleClick(grid As DataGridView, fila As DataGridViewRow)
        ' The first visible cell is used because a cell in a hidden column cannot be made current.
        grid.CurrentCell = fila.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        fila.Selected = True
        ' OnDoubleClick is protected on Control, so reflection calls it to raise the grid's
        ' DoubleClick event; the form's handler then acts on the row made current and selected
        ' above.
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {EventArgs.Empty})
    End Sub

    Private Shared Function Stock(idRef As Long) As Long
        ' The reference's stock as the CS_REFERENCIAS view gives it for the account.
        Return LNG_SCALAR("SELECT STOCK FROM CS_REFERENCIAS WHERE ID = " & idRef & " AND ID_USUARIO = " & LID_LOGIN, "", "")
    End Function

    <Fact>
    Public Sub UnProveedorNuevoSeGuardaConSuPoblacionYSaleEnLaLista()
        TestSession.Login()
        Ejecutar(Sub()
                   Dim main = Principal()
                   ' The menu item opens the supplier list, which must be an MDI child of the main
                   ' window, as the next assertion checks.
                   main.ProveedoresToolStripMenuItem.PerformClick()
                   Dim f = Forms.FRM_PROVEEDORES
                   Assert.Same(main, f.MdiParent)
                   ' Registered before CMD_NUEVO, which shows the detail. The account has no
                   ' supplier yet, so the code the detail proposes is 00001.
                   Cuando(Of FRM_PROVEEDORES_DETALLE)(Sub(d)
                                                          Assert.Equal("00001", d.TXT_CODIGO.Text)
                                                          d.TXT_RAZON_SOCIAL.Text = "DISTRIBUCIONES SUR"
                                                          d.TXT_EMAIL.Text = "pedidos@sur.example"
                                                          ' Postcode, province and town are not stored as text
                                                          ' on the supplier; the query after the run finds
                                                          ' them through ID_POBLACION and the province of that
                                                          ' town.
                                                          d.TXT_CODIGO_POSTAL.Text = "30500"
                                                          d.TXT_PROVINCIA.Text = "MURCIA"
                                                          d.TXT_POBLACION.Text = "MOLINA"
                                                          d.CMD_GUARDAR.PerformClick()
                                                      End Sub)
                   ' The detail is shown from this click. Once it closes, the list holds the saved
                   ' supplier, so Single finds exactly one row.
                   f.CMD_NUEVO.PerformClick()
                   Dim fila = f.GRID_PROVEEDORES.Rows.Cast(Of DataGridViewRow).Single()
                   Assert.Equal("DISTRIBUCIONES SUR", fila.Cells("RAZON").Value.ToString)
                   Assert.Equal("00001", fila.Cells("CODIGO").Value.ToString)
                   f.CMD_SALIR.PerformClick()
                   main.Dispose()
               End Sub)
        ' The town, its postcode and the province are joined back through ID_POBLACION and
        ' ID_PROVINCIA and concatenated with spaces, so the typed values come back in that order.
        Assert.Equal("MOLINA 30500 MURCIA", STR_SCALAR("SELECT B.POBLACION + ' ' + B.CODIGO_POSTAL + ' ' + C.PROVINCIA FROM TBL_PROVEEDORES A " &
                                                       "INNER JOIN TBL_AUX_POBLACIONES B ON A.ID_POBLACION = B.ID INNER JOIN TBL_AUX_PROVINCIAS C ON B.ID_PROVINCIA = C.ID " &
                                                       "WHERE A.ID_USUARIO = " & LID_LOGIN))
    End Sub

    <Fact>
    Public Sub UnProveedorSinRazonSocialOConUnEmailMaloNoSeGuarda()
        TestSession.Login()
        ' Message count taken before the test, so only the messages added by this test are
        ' compared at the end.
        Dim antes = Ui.Messages.Count
        Dim abierto As Boolean
        Cuando(Of FRM_PROVEEDORES_DETALLE)(Sub(d)
                                               ' First save with an empty name, refused; then a
                                               ' name with an address that has no @, refused as
                                               ' well.
                                               d.CMD_GUARDAR.PerformClick()
                                               d.TXT_RAZON_SOCIAL.Text = "PERFUMES NORTE"
                                               d.TXT_EMAIL.Text = "pedidos.norte"
                                               d.CMD_GUARDAR.PerformClick()
                                               ' Still open after both refusals, so neither save
                                               ' closed the form.
                                               abierto = Not d.IsDisposed
                                               d.CMD_SALIR.PerformClick()
                                           End Sub)
        ' The detail is opened directly through its Ficha method, not from the list.
        Ejecutar(Sub() Forms.FRM_PROVEEDORES_DETALLE.Ficha(2, 0))

        Assert.True(abierto)
        Assert.Equal({"EL CAMPO RAZON SOCIAL DEL PROVEEDOR NO PUEDE ESTAR VACÍO ... ", "EL CAMPO EMAIL ES INCORRECTO"}, Ui.Messages.Skip(antes).ToArray())
        ' Neither attempt wrote a supplier row for the account.
        Assert.Equal(0, LNG_SCALAR("SELECT COUNT(*) FROM TBL_PROVEEDORES WHERE ID_USUARIO = " & LID_LOGIN))
    End Sub

    <Fact>
    Public Sub UnPedidoSeGuardaConSusTotalesYAlRecibirloSumaStock()
        TestSession.Login()
        Dim idRef, idRef2, idProv As Long
        ' Setup in its own run, so a failing insert is reported before any screen opens.
        Ejecutar(Sub()
                   Impuestos()
                   idProv = Proveedor("COSMETICA LEVANTE")
                   idRef = Referencia("TINTE5", "COLORIS")
                   idRef2 = Referencia("LACA", "COLORIS")
               End Sub)
        Ejecutar(Sub()
                   Dim main = Principal()
                   main.PedidosProveedorToolStripMenuItem.PerformClick()
                   Dim f = Forms.FRM_PEDIDOS
                   Assert.Same(main, f.MdiParent)
                   Cuando(Of FRM_PEDIDOS_DETALLE)(Sub(d)
                                                      ' The value is given as Integer. A boxed Long never
                                                      ' equals a boxed Integer, so the combo would not
                                                      ' find the supplier.
                                                      d.CMB_PROVEEDOR.SelectedValue = CInt(idProv)
                                                      ' two codes typed into the new row, the first line then for 3 units, the
                                                      ' second with the 5,2 % surcharge of the account's list
                                                      Escribir(d.GRID_LINEAS, d.GRID_LINEAS.NewRowIndex, 2, "TINTE5")
                                                      ' Typed into the new row again, which after the
                                                      ' first code is row 1.
                                                      Escribir(d.GRID_LINEAS, d.GRID_LINEAS.NewRowIndex, 2, "LACA")
                                                      ' Column 8 of row 1 is set in code to the second
                                                      ' surcharge type of the account's list.
                                                      d.GRID_LINEAS.Item(8, 1).Value = d.Recargo.Items(1)
                                                      ' Column 4 of row 0 holds the quantity and is set to
                                                      ' 3.
                                                      Escribir(d.GRID_LINEAS, 0, 4, "3")
                                                      ' 40,52 € is 3 and 1 units at 10 each (the
                                                      ' references' PVC, with their IVA 0), that is 40,
                                                      ' plus 5,2 % of the second line's 10, which is 0,52.
                                                      Assert.Equal("40,52 €", d.TXT_TOTAL.Text)
                                                      ' Nothing has been delivered yet, so the order is
                                                      ' not marked as delivered.
                                                      Assert.False(d.CHK_ENTREGADO.Checked)
                                                      d.CMD_GUARDAR.PerformClick()
                                                  End Sub)
                   f.CMD_NUEVO.PerformClick()
                   ' Brings up any failure of the detail handler before the list is checked.
                   Revisar()
                   Assert.Equal(1, f.GRID_PEDIDOS.RowCount)
                   ' TXT_IMPORTE adds up the listed orders, and DBL_FILTRO turns the shown amount
                   ' back into a number.
                   Assert.Equal(40.52, DBL_FILTRO(f.TXT_IMPORTE.Text))
                   ' Saving an order that has not been delivered adds no stock.
                   Assert.Equal(0, Stock(idRef))

                   ' The goods arrive: the order is opened again, with its total, and its lines marked as delivered.
                   Cuando(Of FRM_PEDIDOS_DETALLE)(Sub(d)
                                                      Assert.Equal("40,52 €", d.TXT_TOTAL.Text)
                                                      ' Column 5 holds delivered units. Giving both lines
                                                      ' their full quantity is what marks CHK_ENTREGADO,
                                                      ' checked next.
                                                      Escribir(d.GRID_LINEAS, 1, 5, "1")
                                                      Escribir(d.GRID_LINEAS, 0, 5, "3")
                                                      Assert.True(d.CHK_ENTREGADO.Checked)
                                                      d.CMD_GUARDAR.PerformClick()
                                                  End Sub)
                   ' The double click opens the order again, and the handler registered just above
                   ' answers it.
                   DobleClick(f.GRID_PEDIDOS, f.GRID_PEDIDOS.Rows(0))
                   Revisar()
                   ' The 3 received units of the first reference now show as its stock.
                   Assert.Equal(3, Stock(idRef))
                   ' A received order leaves the pending filter and appears under the completed
                   ' one.
                   f.PendienteToolStripMenuItem.PerformClick()
                   Assert.Equal(0, f.GRID_PEDIDOS.RowCount)
                   f.CompletadoToolStripMenuItem.PerformClick()
                   Assert.Equal(1, f.GRID_PEDIDOS.RowCount)
                   f.CMD_SALIR.PerformClick()
                   main.Dispose()
               End Sub)
        ' Both lines of the order are saved with CANTIDAD equal to ENTREGADO.
        Assert.Equal(2, LNG_SCALAR("SELECT COUNT(*) FROM TBL_PEDIDOS_LINEAS WHERE ELIMINADO = 0 AND CANTIDAD = ENTREGADO AND ID_USUARIO = " & LID_LOGIN))
        Assert.Equal(40.52, DBL_SCALAR("SELECT TOTAL FROM TBL_PEDIDOS_CABECERAS WHERE ID_USUARIO = " & LID_LOGIN))
    End Sub
    <Fact>
    Public Sub DosPedidosPasanAUnaFacturaDeProveedorYNoPasanDosVeces()
        TestSession.Login()
        Ejecutar(Sub()
                     Impuestos()
                     Dim idProv = Proveedor("COSMETICA LEVANTE")
                     Dim idRef = Referencia("CHAMPU", "COLORIS")
                     ' Two orders not yet delivered: 2 units give TOTAL 24,2 and 1 unit gives
                     ' 12,1.
                     Pedido(idProv, "00000001", idRef, 2, 0, Today.ToShortDateString)
                     Pedido(idProv, "00000002", idRef, 1, 0, Today.ToShortDateString)
                 End Sub)
        Dim antes = Ui.Messages.Count
        Dim numero = "", lineas = -1
        ' Every question is answered Yes, so each conversion is confirmed.
        Ui.OnMessage(Function(t) DialogResult.Yes)
        Ejecutar(Sub()
                     Dim main = Principal()
                     main.PedidosProveedorToolStripMenuItem.PerformClick()
                     Dim f = Forms.FRM_PEDIDOS
                     Assert.Equal(2, f.GRID_PEDIDOS.RowCount)
                     ' Handler for the invoice detail that the first conversion shows; it records
                     ' the number and the line count and closes.
                     Cuando(Of FRM_VENCIMIENTOS_DETALLE)(Sub(d)
                                                             numero = d.TXT_NUMERO.Text
                                                             ' RowCount includes the grid's new row, hence the
                                                             ' minus one.
                                                             lineas = d.GRID_LINEAS.RowCount - 1
                                                             d.CMD_SALIR.PerformClick()
                                                         End Sub)
                     ' The first pass turns both selected orders into one supplier invoice.
                     f.GRID_PEDIDOS.SelectAll()
                     f.CMD_VENCIMIENTO.PerformClick()
                     Revisar()
                     ' The same orders are selected again. No handler is registered for a second
                     ' detail, so this pass must end with the refusal checked at the end.
                     f.GRID_PEDIDOS.SelectAll()
                     f.CMD_VENCIMIENTO.PerformClick()
                     f.CMD_SALIR.PerformClick()
                     main.Dispose()
                 End Sub)

        ' The invoice number starts with PED: followed by an order code.
        Assert.StartsWith("PED:0000000", numero)
        Assert.Equal(2, lineas)
        ' 24,2 + 12,1 = 36,3 for the single invoice made from both orders.
        Assert.Equal(36.3, DBL_SCALAR("SELECT TOTAL FROM CS_REPORT_VENCIMIENTOS_RESUMEN WHERE ID_USUARIO = " & LID_LOGIN))
        ' No order of the account is left with VTO 0, so both are marked as invoiced.
        Assert.Equal(0, LNG_SCALAR("SELECT COUNT(*) FROM CS_PEDIDOS_RESUMEN WHERE VTO = 0 AND ID_USUARIO = " & LID_LOGIN))
        Assert.Equal("YA SE HA CREADO UN VENCIMENTO A PARTIR DEL PEDIDO A PROVEEDOR", Ui.Messages.Skip(antes).Last())
    End Sub

    <Fact>
    Public Sub UnaFacturaDeProveedorSeGuardaSaleEnLaListaYSeImprime()
        TestSession.Login()
        Dim idProv As Long
        Ejecutar(Sub()
                     Impuestos()
                     idProv = Proveedor("PAPELERIA CENTRO")
                 End Sub)
        Dim impresas As New List(Of String)
        Ejecutar(Sub()
                     Dim main = Principal()
                     main.FacturasProveedorToolStripMenuItem.PerformClick()
                     Dim f = Forms.FRM_VENCIMIENTOS_F
                     Assert.Same(main, f.MdiParent)
                     Cuando(Of FRM_VENCIMIENTOS_DETALLE)(Sub(d)
                                                             d.TXT_NUMERO.Text = "FP-77"
                                                             d.CMB_PROVEEDOR.SelectedValue = CInt(idProv)
                                                             ' Values in column order: an empty first cell, 2
                                                             ' units, the description, a price of 50,00 €, the 21
                                                             ' % VAT text, the second surcharge type and a 0 %
                                                             ' discount.
                                                             d.GRID_LINEAS.Rows.Add(Nothing, "2", "FOLIOS", "50,00 €", "21 %", d.Recargo.Items(1), "0 %")
                                                             d.CMD_GUARDAR.PerformClick()
                                                         End Sub)
                     f.CMD_NUEVO.PerformClick()
                     Revisar()
                     Dim factura = Fila(f.GRID_VENCIMIENTOS, "NUMERO", "FP-77")
                     ' 2 × 50 = 100, plus 21 of VAT and 5,2 of surcharge, makes 126,2. Nothing has
                     ' been paid, so the pending amount equals the total.
                     Assert.Equal(126.2, CDbl(factura.Cells("TOTAL").Value))
                     Assert.Equal(126.2, CDbl(factura.Cells("PENDIENTE").Value))
                     Assert.Equal(126.2, DBL_FILTRO(f.TXT_PENDIENTE.Text))

                     ' Opened again from the list and printed.
                     Listado(impresas, "NUMERO", "RAZON_SOCIAL")
                     Cuando(Of FRM_VENCIMIENTOS_DETALLE)(Sub(d)
                                                             d.CMD_IMPRIMIR.PerformClick()
                                                             d.CMD_SALIR.PerformClick()
                                                         End Sub)
                     ' The double click reopens the invoice for the print handler above.
                     DobleClick(f.GRID_VENCIMIENTOS, factura)
                     f.CMD_SALIR.PerformClick()
                     main.Dispose()
                 End Sub)
        ' One report row, with the invoice number and the supplier's name.
        Assert.Equal({"FP-77|PAPELERIA CENTRO"}, impresas.ToArray())
    End Sub

    <Fact>
    Public Sub LasCuotasDeUnaFacturaSeparanLoPagadoDeLoPendiente()
        TestSession.Login()
        Dim id As Long
        Ejecutar(Sub()
                     Impuestos()
                     Dim idProv = Proveedor("PAPELERIA CENTRO")
                     ' The invoice is built directly: a header, one line of 100 with the account's
                     ' VAT type and default surcharge, and a totals row of 100 + 21 = 121.
                     Guardar("INSERT INTO TBL_VENCIMIENTOS_CABECERAS (ID_USUARIO, NUMERO, FECHA, HORA, PROVEEDOR, PAGADO, ELIMINADO) VALUES (" &
                             LID_LOGIN & ", 'FP-9', " & SQL_FORMATO(Today.ToShortDateString, 1, 2) & ", " & SQL_FORMATO("10:00", 5, 2) & ", " & idProv & ", 0, 0)")
                     id = Ultimo("TBL_VENCIMIENTOS_CABECERAS")
                     Guardar("INSERT INTO TBL_VENCIMIENTOS_LINEAS (ID_USUARIO, ID_VENCIMIENTO, CANTIDAD, DESCRIPCION, PRECIO, IVA, RECARGO, DESCUENTO, ELIMINADO) VALUES (" &
                             LID_LOGIN & ", " & id & ", 1, 'ARCHIVADORES', 100, " & Ultimo("TBL_AUX_TIPO_IVA") & ", " & LNG_SCALAR("SELECT ID FROM TBL_AUX_RECARGO WHERE DEFECTO = 1 AND ID_USUARIO = " & LID_LOGIN) & ", 0, 0)")
                     Guardar("INSERT INTO TBL_VENCIMIENTOS_TOTALES (ID_USUARIO, ID_VENCIMIENTO, BASE_IMP, IVA, RECARGO, DESCUENTO, TOTAL) VALUES (" & LID_LOGIN & ", " & id & ", 100, 21, 0, 0, 121)")
                 End Sub)
        Dim cuotas = -1, totalCuotas = ""
        Cuando(Of FRM_VENCIMIENTOS_DETALLE)(Sub(d)
                                                ' Two instalments, each entered in the instalment
                                                ' form that CMD_AÑADIR shows; the handler is
                                                ' registered before each click.
                                                For Each dias In {"30", "60"}
                                                    Cuando(Of FRM_VENCIMIENTOS_CUOTAS)(Sub(c)
                                                                                           ' Controls.Find searches child controls recursively,
                                                                                           ' so CMD_30 or CMD_60 is found inside any container.
                                                                                           ' Single throws unless exactly one button matches.
                                                                                           c.Controls.Find("CMD_" & dias, True).Cast(Of Button).Single().PerformClick()
                                                                                           ' 60,50 each, with the 30-day instalment paid and
                                                                                           ' the 60-day one pending, together 121.
                                                                                           c.TXT_IMPORTE.Text = "60,50"
                                                                                           c.CHK_PAGADO.Checked = dias = "30"
                                                                                           c.CMD_GUARDAR.PerformClick()
                                                                                       End Sub)
                                                    d.CMD_AÑADIR.PerformClick()
                                                Next
                                                cuotas = d.GRID_VTO.RowCount
                                                totalCuotas = d.TXT_TOTAL_VTO.Text
                                                d.CMD_SALIR.PerformClick()
                                            End Sub)
        ' Opens the saved invoice by its ID, so the handler above runs on it.
        Ejecutar(Sub() Forms.FRM_VENCIMIENTOS_DETALLE.Ficha(1, id))
        Assert.Equal(2, cuotas)
        ' The two instalments add up to the invoice total.
        Assert.Equal("121,00 €", totalCuotas)

        Ejecutar(Sub()
                     Dim main = Principal()
                     main.VencimientosToolStripMenuItem.PerformClick()
                     Dim v = Forms.FRM_VENCIMIENTOS_V
                     v.Button1.PerformClick()
                     Assert.Equal(2, v.GRID_VENCIMIENTOS.RowCount)
                     ' 60,5 paid and 60,5 pending across the two instalments.
                     Assert.Equal({60.5, 60.5}, {DBL_FILTRO(v.TXT_PAGADO.Text), DBL_FILTRO(v.TXT_PENDIENTE.Text)})
                     ' The pending filter keeps only the 60-day instalment, due 60 days after the
                     ' invoice made today.
                     v.PendienteToolStripMenuItem.PerformClick()
                     Dim pendiente = v.GRID_VENCIMIENTOS.Rows.Cast(Of DataGridViewRow).Single()
                     Assert.Equal(Today.AddDays(60), CDate(pendiente.Cells("FECHA_VTO").Value))
                     ' the instalment opens its invoice
                     Dim abierta = ""
                     Cuando(Of FRM_VENCIMIENTOS_DETALLE)(Sub(d)
                                                             abierta = d.TXT_NUMERO.Text
                                                             d.CMD_SALIR.PerformClick()
                                                         End Sub)
                     ' A double click on the instalment opens its invoice, which the handler above
                     ' reads and closes.
                     DobleClick(v.GRID_VENCIMIENTOS, pendiente)
                     Assert.Equal("FP-9", abierta)
                     v.CMD_SALIR.PerformClick()
                     main.Dispose()
                 End Sub)
        ' The summary view keeps the unpaid 60,5 for this invoice.
        Assert.Equal(60.5, DBL_SCALAR("SELECT PENDIENTE FROM CS_REPORT_VENCIMIENTOS_RESUMEN WHERE ID = " & id))
    End Sub

    <Fact>
    Public Sub ElStockAUnaFechaCuentaLoRecibidoYLoVendidoHastaEseDia()
        TestSession.Login()
        Ejecutar(Sub()
                     Impuestos()
                     Dim idProv = Proveedor("COSMETICA LEVANTE")
                     Dim idRef = Referencia("LACA", "SOLEX")
                     ' The first order is fully received before the chosen day and the second
                     ' after it, with a sale of 2 in between. Stock at that day is 5 − 2 = 3, and
                     ' the later 4 are not counted.
                     Pedido(idProv, "00000001", idRef, 5, 5, "10/03/2026")
                     Pedido(idProv, "00000002", idRef, 4, 4, "20/03/2026")
                     Venta(idRef, 2, "12/03/2026")
                 End Sub)
        Dim filas As New List(Of String)
        ' The date answer and the report handler are registered before the menu item asks for the
        ' date and shows the listing.
        Fecha("15/03/2026")
        Listado(filas, "CODIGO", "CANTIDAD")
        Ejecutar(Sub() Forms.FRM_MAIN.StockAUnaFechaToolStripMenuItem.PerformClick())
        ' ",00" is removed so the comparison does not depend on whether the count is shown with
        ' decimals.
        Assert.Equal({"LACA|3"}, filas.Select(Function(f) f.Replace(",00", "")).ToArray())
    End Sub

    <Fact>
    Public Sub LoVendidoYLoCompradoDeUnaMarcaEntreDosFechas()
        TestSession.Login()
        Ejecutar(Sub()
                     Impuestos()
                     Dim idProv = Proveedor("COSMETICA LEVANTE")
                     Dim laca = Referencia("LACA", "SOLEX")
                     Dim gel = Referencia("GEL", "OTRA")
                     ' 6 ordered and 4 received inside the range. 2 units are sold inside it and 5
                     ' after its end, and 1 unit of another brand is sold inside it.
                     Pedido(idProv, "00000001", laca, 6, 4, "05/03/2026")
                     Venta(laca, 2, "12/03/2026")
                     Venta(laca, 5, "02/04/2026")
                     Venta(gel, 1, "12/03/2026")
                 End Sub)
        Dim filas As New List(Of String)
        ' Start and then end of the range, in the order the listing asks.
        Fecha("01/03/2026")
        Fecha("31/03/2026")
        ' The brand is picked by a double click on its row in the selection list.
        Cuando(Of FRM_SELECCION_FILTRO)(Sub(s) DobleClick(s.GRID, Fila(s.GRID, "DESCRIPCION", "SOLEX")))
        Listado(filas, "CODIGO", "C_VENTA", "P_VENTA", "C_COMPRA", "P_COMPRA")
        Ejecutar(Sub() Forms.FRM_MAIN.VentasYComprasPorMarcaToolStripMenuItem.PerformClick())
        ' 2 sold at 20 = 40 and 4 bought at 10 = 40. The later sale and the other brand are left
        ' out.
        Assert.Equal({"LACA|2,00|40,00|4,00|40,00"}, filas.ToArray())
    End Sub

    <Fact>
    Public Sub LosTicketsSeCuentanPorCodigoPostalYSeSumanPorIva()
        TestSession.Login()
        Ejecutar(Sub()
                     Impuestos()
                     Dim laca = Referencia("LACA", "SOLEX")
                     ' The town row carries the postcode, with province 0.
                     Guardar("INSERT INTO TBL_AUX_POBLACIONES (ID_USUARIO, CODIGO_POSTAL, POBLACION, ID_PROVINCIA, ELIMINADO) VALUES (" & LID_LOGIN & ", '30500', 'MOLINA', 0, 0)")
                     Guardar("INSERT INTO TBL_CLIENTES (ID_USUARIO, CODIGO, NOMBRE, APELLIDOS, ID_POBLACION, ENVIAR, ELIMINADO) VALUES (" & LID_LOGIN & ", '1', 'ANA', 'PEREZ', " & Ultimo("TBL_AUX_POBLACIONES") & ", 0, 0)")
                     Dim ana = Ultimo("TBL_CLIENTES")
                     ' Three tickets for the same customer, two of them inside the range.
                     Venta(laca, 1, "03/03/2026", ana)
                     Venta(laca, 2, "12/03/2026", ana)
                     Venta(laca, 1, "02/04/2026", ana)
                 End Sub)
        Dim porCp As New List(Of String)
        Fecha("01/03/2026")
        Fecha("31/03/2026")
        Listado(porCp, "CODIGO_POSTAL", "POBLACION", "CUENTA")
        ' The listing is started through IMPRIMIR_LISTADO_FECHAS with its key instead of a menu
        ' item.
        Ejecutar(Sub() IMPRIMIR_LISTADO_FECHAS("CLIENTES_CP"))
        ' One postcode row, counting the 2 tickets in the range.
        Assert.Equal({"30500|MOLINA|2"}, porCp.ToArray())

        Dim tickets As New List(Of String), porIva As New List(Of String)
        ' New answers for the second listing; the first listing's answers are used up.
        Fecha("01/03/2026")
        Fecha("31/03/2026")
        Cuando(Of FRM_REPORTS)(Sub(r)
                                   For Each f As DataGridViewRow In r.GRID_REPORT.Rows
                                       tickets.Add(f.Cells("FECHA").FormattedValue.ToString)
                                   Next
                                   For Each f As DataGridViewRow In r.GRID_LINEAS.Rows
                                       ' GRID_LINEAS holds the totals of the listed tickets
                                       ' grouped by VAT description.
                                       porIva.Add(f.Cells("DESCRIPCION").Value.ToString & "|" & CDbl(f.Cells("TOTAL").Value))
                                   Next
                                   r.CMD_SALIR.PerformClick()
                               End Sub)
        Ejecutar(Sub() Forms.FRM_MAIN.ListadoDeTicketsToolStripMenuItem.PerformClick())
        Assert.Equal(2, tickets.Count)
        ' 1 + 2 units at 20 = 60, all of it on the 21 % type.
        Assert.Equal({"21 %|60"}, porIva.ToArray())
    End Sub
End Class

