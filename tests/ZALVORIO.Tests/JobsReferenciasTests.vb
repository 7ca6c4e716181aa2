' References (products) and stock: the catalogue and its detail screen, the stock changes, the
' CSV export and import, the bulk VAT and price changes, the labels, the transfers between
' centres and the bono types, each driven from the screen that opens it in the program.
Imports System.Reflection

Public Class JobsReferenciasTests
    Private Shared ReadOnly Property Forms As Global.ZALVORIO.My.MyProject.MyForms
        Get
            Return Global.ZALVORIO.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Collects every failure caught in a Cuando handler. Run clears it before the action and
    ''' reports the first one, with its full ToString, after it.
    ''' </summary>
    Private Shared ReadOnly Fallos As New List(Of Exception)

    ' Drives the form once shown, from its own message loop, so that its message boxes get answered;
    ' a failure closes the form and is thrown by Run.
    Private Shared Sub Cuando(Of T As Form)(accion As Action(Of T))
        ' Queued on the form's own message loop, so a modal form is already showing when the
        ' action clicks its buttons.
        Ui.OnShown(Of T)(Sub(f) f.BeginInvoke(New Action(Sub()
                                                             Try
                                                                 accion(f)
                                                             Catch ex As Exception
                                                                 ' Each failure is added rather than overwritten, and
                                                                 ' the form is disposed so its modal loop ends and
                                                                 ' the run can reach the check in Run.
                                                                 Fallos.Add(ex)
                                                                 f.Dispose()
                                                             End Try
                                                         End Sub)))
    End Sub

    Private Shared Sub Run(accion As Action)
        ' Both lists are cleared at the start, so message assertions in this class see only what
        ' this Run added; the Ui.Run calls used for setup clear nothing.
        Fallos.Clear()
        Ui.Messages.Clear()
        Try
            Ui.Run(accion)
        Finally
            ' Thrown in Finally, so a handler failure replaces any exception thrown by the action
            ' itself.
            If Fallos.Count > 0 Then Throw New Exception("Form handler failed: " & Fallos(0).ToString)
        End Try
    End Sub

    ' Makes the row whose column holds the value the current one.
    Private Shared Sub Elegir(grid As DataGridView, columna As String, valor As String)
        ' First throws when no row holds the value. Cells are compared through ToString, so
        ' numeric cells match their text.
        Dim fila = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(columna).Value.ToString = valor)
        ' Hidden columns cannot hold the current cell, so the first visible one is taken.
        grid.CurrentCell = fila.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        ' The row is both current and selected, so it is picked by whichever of the two the form's
        ' handler reads.
        fila.Selected = True
    End Sub

    ' A double click on the current row, as the user makes it.
    Private Shared Sub DobleClick(grid As DataGridView)
        ' OnDoubleClick is protected on Control; calling it raises the grid's DoubleClick event
        ' for the row Elegir made current.
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {EventArgs.Empty})
    End Sub

    Private Shared Function Referencia(codigo As String, descripcion As String, Optional pvp As String = "0", Optional marca As String = "") As Long
        ' pvp is concatenated as it stands, so it must use a decimal point, as in "3.5". PVC and
        ' IVA are 0 and the group is 0.
        SQL_QUERY("INSERT INTO TBL_REFERENCIAS (ID_USUARIO, ID_GRUPO, CODIGO, DESCRIPCION, MARCA, PVP, PVC, IVA, PRODUCTO, ELIMINADO) VALUES (" &
                  LID_LOGIN & ",0,'" & codigo & "','" & descripcion & "','" & marca & "'," & pvp & ",0,0,1,0)")
        ' The ID is found by code, so codes must be unique within the account.
        Return LNG_SCALAR("SELECT ID FROM TBL_REFERENCIAS WHERE CODIGO = '" & codigo & "' AND ID_USUARIO = " & LID_LOGIN)
    End Function

    Private Shared Function Stock(idRef As Long) As Long
        ' The reference's quantity in the CS_REFERENCIAS_STOCK view for the account.
        Return LNG_SCALAR("SELECT CANTIDAD FROM CS_REFERENCIAS_STOCK WHERE ID_REFERENCIA = " & idRef & " AND ID_USUARIO = " & LID_LOGIN, "", "")
    End Function

    ' Runs a form's own event handler, as the control's event would.
    Private Shared Sub Evento(obj As Object, metodo As String, Optional e As EventArgs = Nothing)
        ' The handler receives the form itself as sender, not the control, and EventArgs.Empty
        ' when no e is given. An unknown handler name gives Nothing from GetMethod, and the Invoke
        ' call then throws.
        obj.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(obj, {obj, If(e, EventArgs.Empty)})
    End Sub

    Private Shared Sub Inventario(idRef As Long, cantidad As Long)
        ' A count entry of the given units on a fixed early date, so it is older than every other
        ' movement of a test.
        SQL_QUERY("INSERT INTO TBL_REFERENCIAS_INVENTARIO (ID_USUARIO, FECHA, ID_REFERENCIA, CANTIDAD, DESCRIPCION, ELIMINADO) VALUES (" & LID_LOGIN & ",'2024-01-01'," & idRef & "," & cantidad & ",'ENTRADA',0)")
    End Sub

    ' Answers the next file dialog (Mono's own form) with the path, as if typed and accepted.
    Private Shared Sub ElegirArchivo(ruta As String)
        ' Private members of the runtime's own FileDialog are reached by reflection: the dialog
        ' form's "owner" field leads to the FileDialog, whose fileNameComboBox receives the path
        ' before OnClickOpenSaveButton accepts it.
        Dim privado = BindingFlags.NonPublic Or BindingFlags.Instance
        ' The dialog is modal and blocks the caller, so a 50 ms timer, which still ticks inside
        ' the modal loop, finds it. It must be started before the click that opens the dialog.
        Dim reloj As New Timer With {.Interval = 50}
        AddHandler reloj.Tick, Sub()
                                   ' ToList takes a snapshot, because answering closes the dialog
                                   ' while the loop is running.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If Not f.Visible OrElse Not f.GetType().Name.EndsWith("DialogForm") Then Continue For
                                       ' Disposed on the first match, so the timer answers one
                                       ' dialog only.
                                       reloj.Dispose()
                                       Dim dialogo = f.GetType().GetField("owner", privado).GetValue(f)
                                       DirectCast(GetType(FileDialog).GetField("fileNameComboBox", privado).GetValue(dialogo), ComboBox).Text = ruta
                                       GetType(FileDialog).GetMethod("OnClickOpenSaveButton", privado).Invoke(dialogo, {Nothing, EventArgs.Empty})
                                       Exit For
                                   Next
                               End Sub
        reloj.Start()
    End Sub

    ' Answers the next input box with the text, as if typed and accepted.
    Private Shared Sub Responder(texto As String)
        Dim reloj As New Timer With {.Interval = 50}
        AddHandler reloj.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       ' Only forms with an accept button that come from outside
                                       ' the program's assembly are considered, which excludes the
                                       ' program's own screens.
                                       If Not f.Visible OrElse TypeOf f.AcceptButton IsNot Button OrElse f.GetType().Assembly Is GetType(FRM_MAIN).Assembly Then Continue For
                                       ' Controles searches nested containers, so a text box
                                       ' inside a panel is found too.
                                       Dim caja = Controles(f).OfType(Of TextBox).FirstOrDefault()
                                       If caja Is Nothing Then Continue For
                                       ' Disposed before answering, so one call answers one box
                                       ' only.
                                       reloj.Dispose()
                                       caja.Text = texto
                                       DirectCast(f.AcceptButton, Button).PerformClick()
                                       Exit For
                                   Next
                               End Sub
        reloj.Start()
    End Sub

    Private Shared Function Controles(c As Control) As IEnumerable(Of Control)
        ' Depth first: each child comes before its own descendants, and those before the next
        ' child.
        Return c.Controls.Cast(Of Control).SelectMany(Function(h) {h}.Concat(Controles(h)))
    End Function

    ' Waits, painting, for what a screen loads on another thread.
    Private Shared Sub Esperar(hecho As Func(Of Boolean))
        ' Gives up after 20 seconds without throwing; the assertion that follows then fails on
        ' what was loaded.
        Dim limite = Now.AddSeconds(20)
        While Now < limite
            Try
                If hecho() Then Exit While
            Catch ex As Exception
                ' a list filled from another thread, caught half filled
            End Try
            ' DoEvents lets the form handle the updates posted by the loading thread before the
            ' condition is checked again.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    <Fact>
    Public Sub ReferenceCreatedFromTheCatalogueIsListedEditedAndDeleted()
        TestSession.Login()
        Run(Sub()
                Dim main = Principal()
                main.PreciosReferenciasToolStripMenuItem.PerformClick()
                Dim f = Forms.FRM_REFERENCIAS
                Assert.Same(main, f.MdiParent)

                Cuando(Of FRM_REFERENCIAS_DETALLE)(Sub(d)
                                                       ' With no reference in the account, the detail
                                                       ' proposes 0000001 as the code.
                                                       Assert.Equal("0000001", d.TXT_CODIGO.Text)
                                                       d.TXT_DESCRIPCION.Text = "CREMA SOLAR"
                                                       ' Comma decimal, as the screen reads it.
                                                       d.TXT_PRECIO_VENTA.Text = "12,50"
                                                       d.CMB_MARCA.Text = "SOLEX"
                                                       d.CMD_GUARDAR.PerformClick()
                                                   End Sub)
                f.CMD_NUEVO.PerformClick()
                Dim fila = f.GRID_REFERENCIAS.Rows.Cast(Of DataGridViewRow).Single()
                Assert.Equal("0000001", fila.Cells("CODIGO").Value.ToString)
                Assert.Equal("SOLEX", fila.Cells("MARCA").Value.ToString)
                ' The typed 12,50 is stored as 12.5.
                Assert.Equal(12.5, CDbl(fila.Cells("PVP").Value))

                Cuando(Of FRM_REFERENCIAS_DETALLE)(Sub(d)
                                                       Assert.Equal("CREMA SOLAR", d.TXT_DESCRIPCION.Text)
                                                       ' The new price is saved when the detail, opened by
                                                       ' the double click below, handles it.
                                                       d.TXT_PRECIO_VENTA.Text = "14"
                                                       d.CMD_GUARDAR.PerformClick()
                                                   End Sub)
                Elegir(f.GRID_REFERENCIAS, "CODIGO", "0000001")
                DobleClick(f.GRID_REFERENCIAS)
                ' The list is refreshed after the detail closes and shows 14.
                Assert.Equal(14.0, CDbl(f.GRID_REFERENCIAS.Rows(0).Cells("PVP").Value))

                ' Answers Yes to the delete confirmation.
                Ui.OnMessage(Function(t) DialogResult.Yes)
                Elegir(f.GRID_REFERENCIAS, "CODIGO", "0000001")
                f.CMD_ELIMINAR.PerformClick()
                ' The row leaves the list but stays in the table with ELIMINADO 1, as the next
                ' assertion shows.
                Assert.Equal(0, f.GRID_REFERENCIAS.Rows.Count)
                Assert.Equal(1L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_REFERENCIAS WHERE ELIMINADO = 1 AND CODIGO = '0000001'"))
                f.CMD_SALIR.PerformClick()
                main.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub ProductScreenListsTheMovementsAndOpensEachSourceDocument()
        TestSession.Login()
        Dim idRef As Long = 0
        Ui.Run(Sub()
                   ' PVP 8; the code and description are what the movement rows refer to.
                   idRef = Referencia("0000001", "CHAMPU", "8")
                   ' One document of each kind for the reference: a ticket of 2 units, a received
                   ' order of 5, a count of 10, a debt of 1 and a bono session of 1.
                   SQL_QUERY("INSERT INTO TBL_FACTURAS_CABECERAS (ID_USUARIO, NUMERO, FECHA, CLIENTE, TIPO, FPAGO, DEUDA, ELIMINADO) VALUES (" & LID_LOGIN & ",'00000007','2024-03-02',0,2,1,0,0)")
                   Dim idTicket = LNG_SCALAR("SELECT MAX(ID) FROM TBL_FACTURAS_CABECERAS")
                   SQL_QUERY("INSERT INTO TBL_FACTURAS_LINEAS (ID_USUARIO, ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, DESCUENTO, ELIMINADO) VALUES (" & LID_LOGIN & "," & idTicket & "," & idRef & ",'0000001','CHAMPU VENDIDO',2,8,0,0)")
                   SQL_QUERY("INSERT INTO TBL_PEDIDOS_CABECERAS (ID_USUARIO, CODIGO, FECHA_PEDIDO, FECHA_ULTIMA, ID_PROVEEDOR, ENTREGADO, ELIMINADO) VALUES (" & LID_LOGIN & ",'00000003','2024-03-01','2024-03-01',0,1,0)")
                   Dim idPedido = LNG_SCALAR("SELECT MAX(ID) FROM TBL_PEDIDOS_CABECERAS")
                   SQL_QUERY("INSERT INTO TBL_PEDIDOS_LINEAS (ID_USUARIO, ID_PEDIDO, ID_REFERENCIA, CODIGO, DESCRIPCION, CANTIDAD, PRECIO, ENTREGADO, ELIMINADO) VALUES (" & LID_LOGIN & "," & idPedido & "," & idRef & ",'0000001','CHAMPU',5,4,5,0)")
                   SQL_QUERY("INSERT INTO TBL_REFERENCIAS_INVENTARIO (ID_USUARIO, FECHA, ID_REFERENCIA, CANTIDAD, DESCRIPCION, ELIMINADO) VALUES (" & LID_LOGIN & ",'2024-02-01'," & idRef & ",10,'RECUENTO',0)")
                   SQL_QUERY("INSERT INTO TBL_DEUDAS (ID_USUARIO, CONCEPTO, FECHA_IMPAGO, ID_CLIENTE, IMPORTE, ELIMINADO) VALUES (" & LID_LOGIN & ",'ENCARGO','2024-03-04',0,8,0)")
                   SQL_QUERY("INSERT INTO TBL_DEUDAS_LINEAS (ID_USUARIO, ID_DEUDA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, DESCUENTO, ELIMINADO) VALUES (" & LID_LOGIN & "," & LNG_SCALAR("SELECT MAX(ID) FROM TBL_DEUDAS") & "," & idRef & ",'0000001','CHAMPU ENCARGADO',1,8,0,0)")
                   SQL_QUERY("INSERT INTO TBL_CLIENTES_BONOS_VISITAS (ID_USUARIO, ID_BONO, FECHA, ELIMINADO) VALUES (" & LID_LOGIN & ",0,'2024-03-03',0)")
                   SQL_QUERY("INSERT INTO TBL_REFERENCIAS_SESIONES (ID_USUARIO, ID_VISITA, ID_REFERENCIA, CODIGO, DESCRIPCION, CANTIDAD, ELIMINADO) VALUES (" & LID_LOGIN & "," & LNG_SCALAR("SELECT MAX(ID) FROM TBL_CLIENTES_BONOS_VISITAS") & "," & idRef & ",'0000001','CHAMPU EN SESION',1,0)")
                   ' as the login loads it: the ticket screen shows the codes it knows
                   LISTA_REFERENCIAS = RECARGAR_REFERENCIAS()
               End Sub)

        Dim tipos As New List(Of Long)
        Dim stockMostrado As String = Nothing
        Dim lineaTicket As String = Nothing, pedido As String = Nothing, cantidad As String = Nothing
        Dim lineaDeuda As String = Nothing, lineaSesion As String = Nothing
        Cuando(Of FRM_REFERENCIAS_DETALLE)(
            Sub(d)
                ' Waits until all 5 movements and the stock are loaded.
                Esperar(Function() d.GRID_VENDIDAS.Rows.Count = 5 AndAlso d.TXT_STOCK.Text <> "")
                stockMostrado = d.TXT_STOCK.Text
                ' ID_T tells the kind of each movement. The forms opened below pair 1 with the
                ' ticket, 3 with the order, 2 with the count, 5 with the debt and 4 with the
                ' session.
                tipos.AddRange(d.GRID_VENDIDAS.Rows.Cast(Of DataGridViewRow).Select(Function(r) CLng(r.Cells("ID_T").Value)))
                ' each row opens the document it comes from
                Cuando(Of FRM_FACTURAS_DETALLE)(Sub(x)
                                                    lineaTicket = x.GRID_LINEAS.Rows(0).Cells(3).Value.ToString
                                                    x.CMD_SALIR.PerformClick()
                                                End Sub)
                Elegir(d.GRID_VENDIDAS, "ID_T", "1")
                DobleClick(d.GRID_VENDIDAS)
                Cuando(Of FRM_PEDIDOS_DETALLE)(Sub(x)
                                                   pedido = x.TXT_NUMERO.Text
                                                   x.CMD_SALIR.PerformClick()
                                               End Sub)
                Elegir(d.GRID_VENDIDAS, "ID_T", "3")
                DobleClick(d.GRID_VENDIDAS)
                Cuando(Of FRM_REFERENCIAS_INVENTARIO)(Sub(x)
                                                          cantidad = x.TXT_CANTIDAD.Text
                                                          x.CMD_SALIR.PerformClick()
                                                      End Sub)
                Elegir(d.GRID_VENDIDAS, "ID_T", "2")
                DobleClick(d.GRID_VENDIDAS)
                Cuando(Of FRM_IMPAGADOS_DETALLE)(Sub(x)
                                                     lineaDeuda = x.GRID_LINEAS.Rows(0).Cells(3).Value.ToString
                                                     x.CMD_SALIR.PerformClick()
                                                 End Sub)
                Elegir(d.GRID_VENDIDAS, "ID_T", "5")
                DobleClick(d.GRID_VENDIDAS)
                Cuando(Of FRM_CLIENTES_SESIONES)(Sub(x)
                                                     lineaSesion = x.GRID_LINEAS.Rows(0).Cells(3).Value.ToString
                                                     x.CMD_SALIR.PerformClick()
                                                 End Sub)
                Elegir(d.GRID_VENDIDAS, "ID_T", "4")
                DobleClick(d.GRID_VENDIDAS)
                ' Closing the detail ends the handler that the catalogue's double click started.
                d.CMD_SALIR.PerformClick()
            End Sub)
        Run(Sub()
                   Dim main = Principal()
                   main.PreciosReferenciasToolStripMenuItem.PerformClick()
                   Dim f = Forms.FRM_REFERENCIAS
                   Elegir(f.GRID_REFERENCIAS, "CODIGO", "0000001")
                   ' Opens the reference's detail, which the handler registered above reads.
                   DobleClick(f.GRID_REFERENCIAS)
                   f.CMD_SALIR.PerformClick()
                   main.Dispose()
               End Sub)
        ' 10 counted + 5 received − 2 sold − 1 owed − 1 used in a session = 11.
        Assert.Equal("11", stockMostrado)
        ' newest first: the debt, the session, the sale, the order, the count
        Assert.Equal({5L, 4L, 1L, 3L, 2L}, tipos.ToArray())
        Assert.Equal("CHAMPU ENCARGADO", lineaDeuda)
        Assert.Equal("CHAMPU EN SESION", lineaSesion)
        Assert.Equal("CHAMPU VENDIDO", lineaTicket)
        Assert.Equal("00000003", pedido)
        Assert.Equal("10", cantidad)
    End Sub
    <Fact>
    Public Sub OwnUseCountSetsTheCountedStockAndTheListShowsIt()
        TestSession.Login()
        Dim a As Long = 0, b As Long = 0
        Ui.Run(Sub()
                   a = Referencia("0000001", "CREMA FACIAL")
                   b = Referencia("0000002", "CREMA MANOS")
                   Inventario(a, 5)
                   LISTA_REFERENCIAS = RECARGAR_REFERENCIAS()
               End Sub)
        Cuando(Of FRM_REFERENCIAS_CONSUMO)(Sub(c)
                                               ' Each pair is a code and the quantity counted for
                                               ' it.
                                               For Each linea In {("0000001", "12"), ("0000002", "3")}
                                                   c.TXT_REFERENCIA.Text = linea.Item1
                                                   ' The Leave handler looks up the typed code; the
                                                   ' description checked below comes from that lookup.
                                                   Evento(c, "TXT_REFERENCIA_Leave")
                                                   c.TXT_CANTIDAD.Text = linea.Item2
                                                   c.CMD_AÑADIR.PerformClick()
                                               Next
                                               Assert.Equal("CREMA MANOS", c.GRID_REFERENCIAS.Rows(1).Cells(3).Value)
                                               ' Stores the counted quantities as the new stock.
                                               c.CMD_ACTUALIZAR.PerformClick()
                                           End Sub)
        Run(Sub()
                Dim main = Principal()
                main.PreciosReferenciasToolStripMenuItem.PerformClick()
                Dim f = Forms.FRM_REFERENCIAS
                ' This menu item opens the own-use count screen handled above.
                f.CambiarStockToolStripMenuItem.PerformClick()
                Assert.Contains("STOCK ACTUALIZADO CORRECTAMENTE", Ui.Messages.Last())
                ' The first reference had 5 and now has 12, the second had none and now has 3.
                Assert.Equal(12L, Stock(a))
                Assert.Equal(3L, Stock(b))
                ' only the difference is stored
                Assert.Equal(7L, LNG_SCALAR("SELECT CANTIDAD FROM TBL_REFERENCIAS_INVENTARIO WHERE DESCRIPCION = 'REGULARIZACION DEL STOCK' AND ID_REFERENCIA = " & a))
                ' a search lists the stock
                f.TXT_BUSCAR.Text = "CREMA"
                ' The STOCK column appears only when the search results arrive from the loading
                ' thread.
                Esperar(Function() f.GRID_REFERENCIAS.Columns.Contains("STOCK"))
                Assert.Equal({"12", "3"}, {"0000001", "0000002"}.Select(Function(c) f.GRID_REFERENCIAS.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("CODIGO").Value = c).Cells("STOCK").Value.ToString).ToArray())
                f.CMD_SALIR.PerformClick()
                main.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub StockCountScansCodesClosesWithTheRestAtZeroAndRegularises()
        TestSession.Login()
        Dim a As Long = 0, b As Long = 0
        Ui.Run(Sub()
                   a = Referencia("0000001", "LACA")
                   b = Referencia("0000002", "TINTE")
                   ' PVC 2 and 3 value the totals: stock 5×2 + 4×3 = 22, counted 2×2 + 0 = 4,
                   ' difference 4 − 22 = −18.
                   SQL_QUERY("UPDATE TBL_REFERENCIAS SET PVC = 2 WHERE ID = " & a & "; UPDATE TBL_REFERENCIAS SET PVC = 3 WHERE ID = " & b)
                   Inventario(a, 5)
                   Inventario(b, 4)
               End Sub)
        Dim totales As String() = Nothing, informe As Integer = -1
        Cuando(Of FRM_REFERENCIAS_STOCK)(Sub(s)
                                             ' The same code scanned twice counts 2.
                                             For i = 1 To 2
                                                 s.TXT_CBARRAS.Text = "0000001"
                                                 Evento(s, "TXT_CBARRAS_KeyDown", New KeyEventArgs(Keys.Enter))
                                             Next
                                             ' Closing the count sets every reference not scanned
                                             ' to 0.
                                             s.CMD_CERRAR.PerformClick()
                                             ' counted 2 of LACA; TINTE, not scanned, counted at 0
                                             Assert.Equal({"2", "0"}, s.GRID_REFERENCIAS.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(4).Value.ToString).ToArray())
                                             totales = {s.TXT_SUMA_STOCK.Text, s.TXT_SUMA_RECUENTO.Text, s.TXT_DIFERENCIA.Text}
                                             ' Registered before printing; the report lists the 2
                                             ' counted rows.
                                             Cuando(Of FRM_REPORTS)(Sub(r)
                                                                        informe = r.GRID_REPORT.Rows.Count
                                                                        r.CMD_SALIR.PerformClick()
                                                                    End Sub)
                                             s.CMD_IMPRIMIR.PerformClick()
                                             ' Applies the count: the first reference goes to 2
                                             ' and the second to 0.
                                             s.CMD_ACTUALIZAR.PerformClick()
                                             ' one more LACA scanned and regularised again: only that unit moves
                                             s.TXT_CBARRAS.Text = "0000001"
                                             Evento(s, "TXT_CBARRAS_KeyDown", New KeyEventArgs(Keys.Enter))
                                             ' One more unit scanned and applied again, so the
                                             ' first reference ends at 3.
                                             s.CMD_ACTUALIZAR.PerformClick()
                                             s.CMD_LIMPIAR.PerformClick()
                                             s.CMD_SALIR.PerformClick()
                                         End Sub)
        ' Answers Yes to any confirmation the count screen asks for.
        Ui.OnMessage(Function(t) DialogResult.Yes)
        Run(Sub()
                Dim main = Principal()
                main.PreciosReferenciasToolStripMenuItem.PerformClick()
                Forms.FRM_REFERENCIAS.RealizarInventarioToolStripMenuItem.PerformClick()
                Forms.FRM_REFERENCIAS.Dispose()
                main.Dispose()
            End Sub)
        Assert.Equal({STR_FORMATO(22, 2, 2), STR_FORMATO(4, 2, 2), STR_FORMATO(-18, 2, 2)}, totales)
        Assert.Equal(2, informe)
        Ui.Run(Sub()
                   Assert.Equal(3L, Stock(a))
                   Assert.Equal(0L, Stock(b))
                   ' No TBL_REFERENCIAS_STOCK rows remain for the account.
                   Assert.Equal(0L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_REFERENCIAS_STOCK WHERE ID_USUARIO = " & LID_LOGIN))
               End Sub)
    End Sub
    <Fact>
    Public Sub StockExportedToCsvAndImportedBackRegularisesTheDifferences()
        TestSession.Login()
        Dim a As Long = 0, b As Long = 0
        Ui.Run(Sub()
                   a = Referencia("0000001", "GEL", "3.5")
                   b = Referencia("0000002", "JABON")
                   Inventario(a, 5)
               End Sub)
        ' STR_BD in the file name keeps runs against different databases from sharing one file.
        Dim ruta = IO.Path.Combine(IO.Path.GetTempPath(), "stock_" & STR_BD & ".csv")
        Dim lineas As String() = Nothing
        Run(Sub()
                Dim main = Principal()
                main.PreciosReferenciasToolStripMenuItem.PerformClick()
                Dim f = Forms.FRM_REFERENCIAS
                ' Started before the menu item shows its save dialog.
                ElegirArchivo(ruta)
                f.ExportarStockToolStripMenuItem.PerformClick()
                Assert.Equal("EXPORTACION FINALIZADA CORRECTAMENTE", Ui.Messages.Last())
                lineas = IO.File.ReadAllLines(ruta)
                ' counted again: 8 of GEL and 2 of JABON
                IO.File.WriteAllLines(ruta, lineas.Select(Function(l)
                                                              Dim campos = l.Split(";"c)
                                                              campos(9) = If(campos(0) = a.ToString, "8", "2")
                                                              Return String.Join(";", campos)
                                                          End Function))
                ElegirArchivo(ruta)
                ' A second ElegirArchivo was started above, so the import's open dialog gets the
                ' same path.
                f.ImportarStockToolStripMenuItem.PerformClick()
                Assert.Equal("PROCESO DE IMPORTACION FINALIZADO CORRECTAMENTE", Ui.Messages.Last())
                f.CMD_SALIR.PerformClick()
                main.Dispose()
            End Sub)
        IO.File.Delete(ruta)
        ' ID;ID_PRODUCTO;ID_FRECUENTE;CODIGO;CODIGO2;DESCRIPCION;GRUPO;MARCA;PVP;STOCK;
        Assert.Equal(2, lineas.Length)
        Dim gel = lineas.Single(Function(l) l.StartsWith(a & ";")).Split(";"c)
        ' gel(10) is the empty field after the trailing separator; the exported stock is the 5
        ' counted.
        Assert.Equal({"0000001", "GEL", "5", ""}, {gel(3), gel(5), gel(9), gel(10)})
        ' The stored 3.5 is exported and reads back as 3,5.
        Assert.Equal(3.5, CDbl(gel(8)))
        Ui.Run(Sub()
                   Assert.Equal(8L, Stock(a))
                   Assert.Equal(2L, Stock(b))
                   ' One regularisation per reference: +3 and +2.
                   Assert.Equal(2L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_REFERENCIAS_INVENTARIO WHERE DESCRIPCION = 'REGULARIZACION DE STOCK'"))
               End Sub)
    End Sub
    <Fact>
    Public Sub VatChangeMovesEveryReferenceOfOneRateToAnother()
        TestSession.Login()
        Dim general As Long = 0, reducido As Long = 0
        Ui.Run(Sub()
                   SQL_QUERY("INSERT INTO TBL_AUX_TIPO_IVA (ID_USUARIO, VALOR, DESCRIPCION, DEFECTO, ELIMINADO) VALUES (" & LID_LOGIN & ",21,'IVA 21',1,0)")
                   SQL_QUERY("INSERT INTO TBL_AUX_TIPO_IVA (ID_USUARIO, VALOR, DESCRIPCION, DEFECTO, ELIMINADO) VALUES (" & LID_LOGIN & ",10,'IVA 10',0,0)")
                   general = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE DESCRIPCION = 'IVA 21' AND ID_USUARIO = " & LID_LOGIN)
                   reducido = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE DESCRIPCION = 'IVA 10' AND ID_USUARIO = " & LID_LOGIN)
                   ' Two references on the general rate and one on the reduced rate.
                   For Each r In {("0000001", general), ("0000002", general), ("0000003", reducido)}
                       SQL_QUERY("UPDATE TBL_REFERENCIAS SET IVA = " & r.Item2 & " WHERE ID = " & Referencia(r.Item1, "PRODUCTO " & r.Item1))
                   Next
               End Sub)
        Cuando(Of FRM_REFERENCIAS_IVA)(Sub(v)
                                           ' the origin lists only the rates in use
                                           v.CMB_IVA_ORIGINAL.SelectedValue = CInt(general)
                                           v.CMB_IVA_DESTINO.SelectedValue = CInt(reducido)
                                           v.CMD_APLICAR_CAMBIOS.PerformClick()
                                       End Sub)
        Ui.OnMessage(Function(t) DialogResult.Yes)
        Run(Sub()
                Dim main = Principal()
                main.PreciosReferenciasToolStripMenuItem.PerformClick()
                Forms.FRM_REFERENCIAS.CambiarIVAToolStripMenuItem.PerformClick()
                ' The confirmation counts the 2 references on the original rate.
                Assert.Contains("SE HAN ENCONTRADO 2 REFERENCIAS CON EL IVA IVA 21", Ui.Messages.Last())
                Forms.FRM_REFERENCIAS.Dispose()
                main.Dispose()
            End Sub)
        ' All 3 references now use the reduced rate.
        Ui.Run(Sub() Assert.Equal(3L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_REFERENCIAS WHERE IVA = " & reducido)))
    End Sub

    <Fact>
    Public Sub PriceIncreaseOfOneBrandIsPreviewedThenApplied()
        TestSession.Login()
        Ui.Run(Sub()
                   Referencia("0000001", "TINTE ROJO", "10", "COLORIA")
                   Referencia("0000002", "TINTE AZUL", "20", "COLORIA")
                   Referencia("0000003", "CERA", "5", "OTRA")
                   ' Every reference gets PVC 4, so a cost price left untouched can be checked.
                   SQL_QUERY("UPDATE TBL_REFERENCIAS SET PVC = 4")
               End Sub)
        Dim previstos As String() = Nothing
        Cuando(Of FRM_REFERENCIAS_INCREMENTO)(Sub(x)
                                                  ' A 10 % increase on the sale price of one brand.
                                                  x.CMB_MARCA.Text = "COLORIA"
                                                  x.TXT_PORCENTAJE.Text = "10"
                                                  x.OPT_PVP.Checked = True
                                                  x.Button1.PerformClick()
                                                  ' The preview grid is read between the two button
                                                  ' clicks. The new row is skipped, column 2 is the
                                                  ' code and column 7 the new price, and the pairs are
                                                  ' sorted by code.
                                                  previstos = x.GRID_INCREMENTO.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells(2).Value.ToString & "=" & r.Cells(7).Value.ToString).OrderBy(Function(t) t).ToArray()
                                                  x.Button2.PerformClick()
                                                  x.CMD_SALIR.PerformClick()
                                              End Sub)
        Run(Sub()
                Dim main = Principal()
                main.PreciosReferenciasToolStripMenuItem.PerformClick()
                Forms.FRM_REFERENCIAS.IncrementoDePreciosToolStripMenuItem.PerformClick()
                Assert.Equal("CAMBIOS APLICADOS CORRECTAMENTE", Ui.Messages.Last())
                Forms.FRM_REFERENCIAS.Dispose()
                main.Dispose()
            End Sub)
        ' 10 → 11 and 20 → 22.
        Assert.Equal({"0000001=" & STR_FORMATO("11", 3, 2), "0000002=" & STR_FORMATO("22", 3, 2)}, previstos)
        Dim dt As DataTable = Nothing
        Ui.Run(Sub() dt = DB("SELECT CODIGO, PVP, PVC FROM TBL_REFERENCIAS WHERE ID_USUARIO = " & LID_LOGIN & " ORDER BY CODIGO"))
        ' The reference of the other brand keeps its 5.
        Assert.Equal({11.0, 22.0, 5.0}, dt.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r("PVP"))).ToArray())
        ' only the sale price was chosen
        Assert.All(dt.Rows.Cast(Of DataRow), Sub(r) Assert.Equal(4.0, CDbl(r("PVC"))))
    End Sub

    Private Shared Function DB(sql As String) As DataTable
        ' A new service client per call, pointed at STR_SERVIDOR; the token and database name go
        ' with the SQL. It returns the whole table, for reads of several columns.
        Dim ws As New ZALVORIO.SoldaVioWs.Services With {.Url = STR_SERVIDOR & "/Services.asmx"}
        Return ws.DB_DATATABLE(sql, STR_TOKEN, STR_BD)
    End Function
    <Fact>
    Public Sub LabelsAddedByCodeBrandAndBlanksArePrintedAndStockSetFromTheList()
        TestSession.Login()
        Dim a As Long = 0, b As Long = 0
        Ui.Run(Sub()
                   a = Referencia("0000001", "CREMA", "9", "SOLEX")
                   b = Referencia("0000002", "LOCION", "6", "SOLEX")
                   Inventario(a, 2)
                   ' the label sheet chosen in the printing settings
                   SQL_QUERY("INSERT INTO TBL_DATOS_CONTROL (ID, NOMBRE, ETIQUETAS, ELIMINADO) VALUES (" & LID_LOGIN & ",'CENTRO',2,0)")
               End Sub)
        Dim cuenta As String = Nothing, informe As String() = Nothing, titulo As String = Nothing
        Cuando(Of FRM_REFERENCIAS_IMPRIMIR)(
            Sub(x)
                ' Entering the code fills the description; 3 labels of it are added.
                x.CBO_REFERENCIA.Text = "0000001"
                Assert.Equal("CREMA", x.TXT_DESCRIPCION.Text)
                x.TXT_CANTIDAD.Text = "3"
                x.CMD_AÑADIR.PerformClick()
                ' by brand, as many as in stock: LOCION has none and is listed to be counted
                x.CHK_STOCK.Checked = True
                x.CMB_MARCA.Text = "SOLEX"
                x.CMD_AÑADIR_MARCA.PerformClick()
                Assert.Equal("LOCION", x.GRID_STOCK.Rows(0).Cells(3).Value)
                ' 4 units typed for the second reference and saved, which sets Stock(b) to 4.
                x.GRID_STOCK.Rows(0).Cells(4).Value = 4
                x.CMD_ACTUALIZAR.PerformClick()
                ' Started before the menu item whose input box asks how many blank labels to
                ' insert at the end.
                Responder("2")
                x.InsertarAlFinalToolStripMenuItem.PerformClick()
                ' 3 + 2 + 2 blanks = 7.
                cuenta = x.LBL_CUENTA.Text
                Cuando(Of FRM_REPORTS)(Sub(r)
                                           titulo = r.LBL_TITULO.Text
                                           informe = r.GRID_REPORT.Rows.Cast(Of DataGridViewRow).Select(Function(f) f.Cells("CODIGO").Value.ToString).ToArray()
                                           r.CMD_SALIR.PerformClick()
                                       End Sub)
                x.CMD_IMPRIMIR.PerformClick()
                x.CMD_SALIR.PerformClick()
            End Sub)
        Run(Sub()
                Dim main = Principal()
                main.PreciosReferenciasToolStripMenuItem.PerformClick()
                Forms.FRM_REFERENCIAS.ImprimirEtiquetasToolStripMenuItem.PerformClick()
                Assert.Contains("STOCK ACTUALIZADO CORRECTAMENTE", Ui.Messages)
                Assert.Equal(4L, Stock(b))
                Forms.FRM_REFERENCIAS.Dispose()
                main.Dispose()
            End Sub)
        Assert.Equal("Cuenta de etiquetas: 7", cuenta)
        Assert.Equal("ETIQUETAS REFERENCIAS (APLI 1282)", titulo)
        ' Five codes and two blanks, sorted. Setting the second reference's stock afterwards added
        ' no labels for it.
        Assert.Equal({"", "", "0000001", "0000001", "0000001", "0000001", "0000001"}, informe.OrderBy(Function(c) c).ToArray())
    End Sub
    <Fact>
    Public Sub TransferBetweenCentresOfTheGroupMovesStockFromOneToTheOther()
        TestSession.Login()
        Dim idRef As Long = 0
        Ui.Run(Sub()
                   ' Two centres of group 7, the second with the next account ID.
                   SQL_QUERY("INSERT INTO TBL_GRUPOS_USUARIOS (ID_USUARIO, DESCRIPCION, ID_GRUPO, REFERENCIAS, CLIENTES, DIETARIO, ELIMINADO) VALUES (" & LID_LOGIN & ",'CENTRO NORTE',7,1,0,0,0)")
                   SQL_QUERY("INSERT INTO TBL_GRUPOS_USUARIOS (ID_USUARIO, DESCRIPCION, ID_GRUPO, REFERENCIAS, CLIENTES, DIETARIO, ELIMINADO) VALUES (" & LID_LOGIN + 1 & ",'CENTRO SUR',7,1,0,0,0)")
                   ' the group's references belong to no account
                   SQL_QUERY("INSERT INTO TBL_REFERENCIAS (ID_USUARIO, ID_GRUPO, CODIGO, DESCRIPCION, PVP, PRODUCTO, ELIMINADO) VALUES (0,7,'0000001','MASCARILLA',5,1,0)")
                   idRef = LNG_SCALAR("SELECT ID FROM TBL_REFERENCIAS WHERE ID_GRUPO = 7")
                   ' 10 units counted for this account's centre.
                   Inventario(idRef, 10)
               End Sub)
        Dim stocks As String() = Nothing, centros As String() = Nothing, historial As Integer = 0
        Cuando(Of FRM_REFERENCIAS_DETALLE)(
            Sub(d)
                Cuando(Of FRM_REFERENCIAS_TRASPASAR)(
                    Sub(t)
                        ' The source defaults to this account's centre, with its 10 units.
                        Assert.Equal("CENTRO NORTE", t.CMB_CENTRO1.Text)
                        Assert.Equal("10", t.TXT_STOCK1.Text)
                        ' The destination equals the source and is refused.
                        t.CMB_CENTRO2.SelectedValue = CInt(LID_LOGIN)
                        t.TXT_STOCK.Text = "3"
                        t.CMD_GUARDAR.PerformClick()
                        ' The other centre with 0 units is refused.
                        t.CMB_CENTRO2.SelectedValue = CInt(LID_LOGIN + 1)
                        t.TXT_STOCK.Text = "0"
                        t.CMD_GUARDAR.PerformClick()
                        ' 3 units move, leaving 7 and 3.
                        t.TXT_STOCK.Text = "3"
                        t.CMD_GUARDAR.PerformClick()
                        stocks = {t.TXT_STOCK1.Text, t.TXT_STOCK2.Text}
                        historial = t.GRID_VENDIDAS.Rows.Count
                        ' a transfer taken back from the history returns the units to the source
                        Ui.OnMessage(Function(m) DialogResult.Yes)
                        ' A double click on the history row, confirmed with Yes, undoes the
                        ' transfer: the source is back at 10 and the destination at 0.
                        DobleClick(t.GRID_VENDIDAS)
                        t.CMD_SALIR.PerformClick()
                    End Sub)
                ' Opens the transfer form handled above.
                d.CMD_TRASPASAR.PerformClick()
                ' Each centre with its quantity, sorted, after the undo.
                centros = d.GRID_SOLICITANTES.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("DESCRIPCION").Value.ToString & "=" & r.Cells("CANTIDAD").Value.ToString).OrderBy(Function(c) c).ToArray()
                d.CMD_SALIR.PerformClick()
            End Sub)
        ' Setting the group and the references flag makes the catalogue list the group's
        ' reference. The Finally resets both, so later tests start without a group.
        LID_GRUPO = 7 : BLN_REFERENCIAS = True
        Try
            Run(Sub()
                    Dim main = Principal()
                    main.PreciosReferenciasToolStripMenuItem.PerformClick()
                    Elegir(Forms.FRM_REFERENCIAS.GRID_REFERENCIAS, "CODIGO", "0000001")
                    DobleClick(Forms.FRM_REFERENCIAS.GRID_REFERENCIAS)
                    Forms.FRM_REFERENCIAS.Dispose()
                    main.Dispose()
                End Sub)
        Finally
            LID_GRUPO = 0 : BLN_REFERENCIAS = False
        End Try
        ' refused: the same centre on both sides, then no quantity
        Assert.Equal({"NO PUEDE SELECCIONAR EL MISMO CENTRO PARA REALIZAR LOS TRASPASOS", "DEBE INTRODUCIR LA CANTIDAD A TRASPASAR", "¿ESTA SEGURO QUE DESEA ELIMINAR LA LINEA DE TRASPASO?"}, Ui.Messages.ToArray())
        Assert.Equal({"7", "3"}, stocks)
        Assert.Equal(1, historial)
        Assert.Equal({"CENTRO NORTE=10", "CENTRO SUR=0"}, centros)
    End Sub
    <Fact>
    Public Sub BonoTypeWithItsProductsIsSavedListedAndDeleted()
        TestSession.Login()
        Dim idRef As Long = 0
        Ui.Run(Sub()
                   idRef = Referencia("0000001", "AMPOLLA", "15")
                   LISTA_REFERENCIAS = RECARGAR_REFERENCIAS()
               End Sub)
        Dim valorado As String = Nothing, lineas As String() = Nothing
        ' Sets the cell's value in code and then calls the CellEndEdit handler by hand, because
        ' setting Value does not raise that event.
        Dim celda = Sub(x As FRM_AUX_BONOS, columna As Integer, valor As String)
                        x.GRID_LINEAS.CurrentCell = x.GRID_LINEAS.Rows(0).Cells(columna)
                        x.GRID_LINEAS.CurrentCell.Value = valor
                        Evento(x, "GRID_LINEAS_CellEndEdit", New DataGridViewCellEventArgs(columna, 0))
                    End Sub
        Cuando(Of FRM_AUX_BONOS)(Sub(x)
                                     x.TXT_NOMBRE.Text = "BONO 5 SESIONES"
                                     x.TXT_IMPORTE.Text = "60"
                                     x.TXT_VISITAS.Text = "5"
                                     x.GRID_LINEAS.Rows.Add()
                                     ' Column 2 takes the code and column 4 the quantity.
                                     celda(x, 2, "0000001")
                                     celda(x, 4, "2")
                                     ' 2 units at PVP 15 give a valued price of 30.
                                     valorado = x.TXT_PRECIO_VALORADO.Text
                                     x.CMD_GUARDAR.PerformClick()
                                 End Sub)
        Run(Sub()
                Dim main = Principal()
                main.BonosToolStripMenuItem.PerformClick()
                Dim f = Forms.FRM_REFERENCIAS_BONOS
                Assert.Same(main, f.MdiParent)
                f.CMD_NUEVO.PerformClick()
                Assert.Equal("BONO 5 SESIONES", f.GRID_REFERENCIAS.Rows(0).Cells("NOMBRE").Value)
                Assert.Equal(5, CInt(f.GRID_REFERENCIAS.Rows(0).Cells("VISITAS").Value))

                ' opened again with its line, then deleted
                Cuando(Of FRM_AUX_BONOS)(Sub(x)
                                             lineas = x.GRID_LINEAS.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells(2).Value.ToString & " x" & r.Cells(4).Value.ToString).ToArray()
                                             ' Registered before the double click below opens the
                                             ' bono; the Yes answer confirms the deletion.
                                             x.CMD_ELIMINAR.PerformClick()
                                         End Sub)
                Ui.OnMessage(Function(t) DialogResult.Yes)
                Elegir(f.GRID_REFERENCIAS, "NOMBRE", "BONO 5 SESIONES")
                DobleClick(f.GRID_REFERENCIAS)
                ' The deleted bono leaves the list.
                Assert.Equal(0, f.GRID_REFERENCIAS.Rows.Count)
                f.CMD_SALIR.PerformClick()
                main.Dispose()
            End Sub)
        Assert.Equal(STR_FORMATO("30", 3, 2), valorado)
        Assert.Equal({"0000001 x2"}, lineas)
        Dim linea As DataTable = Nothing
        Ui.Run(Sub() linea = DB("SELECT B.IMPORTE, B.VALOR_REAL, B.ELIMINADO, R.ID_REFERENCIA, R.DESCRIPCION, R.CANTIDAD FROM TBL_AUX_BONOS B INNER JOIN TBL_AUX_BONOS_REF R ON R.ID_BONO = B.ID WHERE B.ID_USUARIO = " & LID_LOGIN))
        Dim fila = linea.Rows.Cast(Of DataRow).Single()
        ' IMPORTE 60, VALOR_REAL 30, ELIMINADO set, and the line's reference with quantity 2; the
        ' row stays in the table after the delete.
        Assert.Equal({60.0, 30.0, 1.0, idRef, 2.0}, {CDbl(fila("IMPORTE")), CDbl(fila("VALOR_REAL")), If(CBool(fila("ELIMINADO")), 1.0, 0.0), CDbl(fila("ID_REFERENCIA")), CDbl(fila("CANTIDAD"))})
        Assert.Equal("AMPOLLA", fila("DESCRIPCION"))
    End Sub
    <Fact>
    Public Sub DetailRefusesARepeatedCodeOrNoDescriptionKeepsItsImageAndDuplicates()
        TestSession.Login()
        Ui.Run(Sub() Referencia("0000001", "CREMA", "12"))
        ' A real 8×8 PNG in the temp folder, named with STR_BD.
        Dim imagen = IO.Path.Combine(IO.Path.GetTempPath(), "ref_" & STR_BD & ".png")
        Using bmp As New Drawing.Bitmap(8, 8)
            bmp.Save(imagen, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim copia As String() = Nothing, conImagen As Boolean = False
        Run(Sub()
                Dim main = Principal()
                main.PreciosReferenciasToolStripMenuItem.PerformClick()
                Dim f = Forms.FRM_REFERENCIAS
                Cuando(Of FRM_REFERENCIAS_DETALLE)(Sub(d)
                                                       ' 0000001 is taken, so the detail proposes 0000002.
                                                       Assert.Equal("0000002", d.TXT_CODIGO.Text)
                                                       ' The repeated code is refused.
                                                       d.TXT_CODIGO.Text = "0000001"
                                                       d.TXT_DESCRIPCION.Text = "OTRA"
                                                       d.CMD_GUARDAR.PerformClick()
                                                       d.TXT_CODIGO.Text = "0000002"
                                                       ' The empty description is refused.
                                                       d.TXT_DESCRIPCION.Text = ""
                                                       d.CMD_GUARDAR.PerformClick()
                                                       d.CMD_SALIR.PerformClick()
                                                   End Sub)
                f.CMD_NUEVO.PerformClick()
                Assert.Equal({"YA EXISTE UNA REFERENCIA CON ESTE CÓDIGO", "EL CAMPO DESCRIPCION DE REFERENCIA NO PUEDE ESTAR VACÍO ... "}, Ui.Messages.ToArray())
                ' The account still has one reference.
                Assert.Equal(1L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_REFERENCIAS WHERE ID_USUARIO = " & LID_LOGIN))

                Cuando(Of FRM_REFERENCIAS_DETALLE)(Sub(d)
                                                       ' Started before Button1 opens the file dialog.
                                                       ElegirArchivo(imagen)
                                                       d.Button1.PerformClick()
                                                       conImagen = d.PIC_LOGO.Image IsNot Nothing
                                                       ' Registered before Button4, whose detail for the
                                                       ' copy shows the next code and the copied fields.
                                                       Cuando(Of FRM_REFERENCIAS_DETALLE)(Sub(n)
                                                                                              copia = {n.TXT_CODIGO.Text, n.TXT_DESCRIPCION.Text, n.TXT_PRECIO_VENTA.Text}
                                                                                              n.CMD_SALIR.PerformClick()
                                                                                          End Sub)
                                                       d.Button4.PerformClick()
                                                       d.CMD_SALIR.PerformClick()
                                                   End Sub)
                Ui.OnMessage(Function(t) DialogResult.Yes)
                Elegir(f.GRID_REFERENCIAS, "CODIGO", "0000001")
                DobleClick(f.GRID_REFERENCIAS)
                Assert.Contains("REFERENCIA DUPLICADA CORRECTAMENTE", Ui.Messages)
                ' IMAGEN stores the chosen file's path.
                Assert.Equal(imagen, STR_SCALAR("SELECT IMAGEN FROM TBL_REFERENCIAS WHERE CODIGO = '0000001' AND ID_USUARIO = " & LID_LOGIN))
                f.CMD_SALIR.PerformClick()
                main.Dispose()
            End Sub)
        IO.File.Delete(imagen)
        Assert.True(conImagen)
        ' The copy gets 0000002 and keeps the description and price.
        Assert.Equal({"0000002", "CREMA", STR_FORMATO("12", 3, 2)}, copia)
    End Sub
    <Fact>
    Public Sub ListShowsCostAndSafetyStockOnF9F10AndPaintsProductsAtOrBelowItRed()
        TestSession.Login()
        Ui.Run(Sub()
                   Inventario(Referencia("0000001", "CREMA POCA"), 2)
                   Inventario(Referencia("0000002", "CREMA MUCHA"), 9)
                   ' SSEG 2 for both: the first reference's stock of 2 is at that level and the
                   ' second's 9 is above it.
                   SQL_QUERY("UPDATE TBL_REFERENCIAS SET SSEG = 2, PVC = 1")
               End Sub)
        Run(Sub()
                Dim main = Principal()
                main.PreciosReferenciasToolStripMenuItem.PerformClick()
                Dim f = Forms.FRM_REFERENCIAS
                ' Cost and safety stock are hidden by default.
                Assert.False(f.GRID_REFERENCIAS.Columns.Contains("PVC") OrElse f.GRID_REFERENCIAS.Columns.Contains("SSEG"))
                ' F9 and F10 add the PVC and SSEG columns.
                Evento(f, "GRID_REFERENCIAS_KeyDown", New KeyEventArgs(Keys.F9))
                Evento(f, "GRID_REFERENCIAS_KeyDown", New KeyEventArgs(Keys.F10))
                Assert.True(f.GRID_REFERENCIAS.Columns.Contains("PVC") AndAlso f.GRID_REFERENCIAS.Columns.Contains("SSEG"))
                f.TXT_BUSCAR.Text = "CREMA"
                ' Waits for the STOCK column, which the search loads from another thread.
                Esperar(Function() f.GRID_REFERENCIAS.Columns.Contains("STOCK"))
                Dim color = Function(codigo As String)
                                Dim fila = f.GRID_REFERENCIAS.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("CODIGO").Value = codigo)
                                ' The formatting arguments are built by hand for column 3 with a
                                ' fresh style, so the colour read back is only what the handler
                                ' set.
                                Dim e As New DataGridViewCellFormattingEventArgs(3, fila.Index, codigo, GetType(String), New DataGridViewCellStyle())
                                f.GetType().GetMethod("GRID_REFERENCIAS_CellFormatting", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.GRID_REFERENCIAS, e})
                                Return e.CellStyle.ForeColor
                            End Function
                ' A stock of 2 with SSEG 2 is painted red; 9 is not.
                Assert.Equal(Drawing.Color.Red, color("0000001"))
                Assert.NotEqual(Drawing.Color.Red, color("0000002"))
                f.CMD_SALIR.PerformClick()
                main.Dispose()
            End Sub)
    End Sub
End Class
