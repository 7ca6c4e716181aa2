' Budgets, debts and customer orders, expenses and the till total, through the
' program's own screens: the menus of the main window, their buttons and the forms they open.
Imports System.IO

Public Class JobsCajaTests
    ''' <summary>
    ''' Gives the tests the application's default form instances, so they read the controls of the
    ''' same FRM_ objects that the menus and buttons open.
    ''' </summary>
    Private Shared ReadOnly Property Forms As Global.ZALVORIO.My.MyProject.MyForms
        Get
            Return Global.ZALVORIO.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Every setup insert goes through here. A statement that fails stops the test at once, with
    ''' the SQL text as the assertion message, instead of showing up later as a missing row.
    ''' </summary>
    Private Shared Sub Guardar(sql As String)
        Assert.True(SQL_QUERY(sql), sql)
    End Sub

    ''' <summary>
    ''' Returns the newest ID the logged-in user owns in the table. Tests call it straight after an
    ''' insert to get that row's ID, which holds only while IDs grow with each insert. The table
    ''' name is concatenated into the SQL, so only literal table names are passed.
    ''' </summary>
    Private Shared Function Ultimo(tabla As String) As Long
        Return LNG_SCALAR("SELECT MAX(ID) FROM " & tabla & " WHERE ID_USUARIO = " & LID_LOGIN)
    End Function

    ''' <summary>
    ''' Formats today's date with the program's own SQL helper, so rows written here match what the
    ''' screens write and what their "Hoy" searches look for.
    ''' </summary>
    Private Shared Function Hoy() As String
        Return SQL_FORMATO(Today.ToShortDateString, 1, 2)
    End Function

    ' A new account as the company sign-up leaves it (its shop, its VAT types copied from the
    ' program's own, the walk-in client 00001) and what the login then reads into memory.
    Private Shared Function Cuenta(Optional actividad As Integer = 1) As Long
        ' The login must come first, because every insert and global below uses LID_LOGIN.
        TestSession.Login()
        Guardar("INSERT INTO TBL_DATOS_CONTROL (NOMBRE, NIF, DIRECCION, TELEFONO, EMPLEADOS, ACTIVIDAD, ELIMINADO) VALUES ('CENTRO CAJA', 'B30111222', 'CALLE MAYOR 1', '968000000', 3, " & actividad & ", 0)")
        ' Copies the VAT types of user 0 into this user. The detail forms are later awaited until
        ' their Iva combo holds 4 items, and that count depends on this copy.
        Guardar("INSERT INTO TBL_AUX_TIPO_IVA (ID_USUARIO, VALOR, DESCRIPCION, DEFECTO, ELIMINADO) SELECT " & LID_LOGIN & " ,VALOR, DESCRIPCION, DEFECTO, 0 FROM TBL_AUX_TIPO_IVA WHERE ID_USUARIO = 0 AND ELIMINADO = 0")
        Guardar("INSERT INTO TBL_CLIENTES (ID_USUARIO, CODIGO, NOMBRE, APELLIDOS, MOVIL, EMAIL, ENVIAR, ELIMINADO) VALUES (" & LID_LOGIN & ",'00001','CLIENTE','DE PASO','','',0,0)")
        Guardar("INSERT INTO TBL_CLIENTES (ID_USUARIO, CODIGO, NOMBRE, APELLIDOS, MOVIL, EMAIL, ENVIAR, ELIMINADO) VALUES (" & LID_LOGIN & ",'00002','ANA','PEREZ','600111222','',0,0)")
        ' The two clients were inserted one after the other, so the walk-in client 00001 has the
        ' ID just before the newest. This relies on consecutive IDs.
        LID_PRIMER_CLIENTE = Ultimo("TBL_CLIENTES") - 1
        ' The VAT type flagged DEFECTO among the copied rows. The helper inserts below store this
        ' ID in the IVA column of their lines.
        LID_IVA_DEFECTO = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE DEFECTO = 1 AND ID_USUARIO = " & LID_LOGIN)
        ' The SMS test passes 3 here and then works with the optics debt form.
        LID_ACTIVIDAD = actividad
        ' Matches the EMPLEADOS 3 stored above. The forms' Empleado combo is awaited at 3 items.
        LID_NUMERO_EMPLEADOS = 3
        LID_EMPLEADO = 1
        ' Fills the client combo and the reference list on the UI thread, as the login would, so
        ' the forms opened later find them already in memory.
        Ui.Run(Sub()
                   LLENAR_COMBO_CLIENTES(New ComboBox, INT_ACCIONES.AÑADIR, True)
                   LISTA_REFERENCIAS = RECARGAR_REFERENCIAS()
               End Sub)
        ' Returns the ID of client 00002. This is the customer the tests attach documents to, and
        ' whose name the lists and tickets then show.
        Return Ultimo("TBL_CLIENTES")
    End Function

    ''' <summary>
    ''' Holds the exception thrown by a handler run through Al until Comprobar rethrows it on the
    ''' test side. It is shared, so it must be cleared after every read.
    ''' </summary>
    Private Shared Fallo As Exception

    ' Drives the form once shown, as Ui.OnShown; what the handler throws closes the form and fails the test.
    Private Shared Sub Al(Of T As Form)(accion As Action(Of T))
        ' Al only registers the handler. The form is shown later, inside Correr or Impreso. On
        ' failure, disposing the form closes it, so a modal form cannot leave the run waiting
        ' forever.
        Ui.OnShown(Of T)(Sub(f)
                             Try
                                 accion(f)
                             Catch ex As Exception
                                 Fallo = ex
                                 f.Dispose()
                             End Try
                         End Sub)
    End Sub

    ''' <summary>
    ''' Clears Fallo before throwing, so a handler failure is reported once and does not carry over
    ''' into the next test.
    ''' </summary>
    Private Shared Sub Comprobar()
        Dim ex = Fallo
        Fallo = Nothing
        If ex IsNot Nothing Then Throw New Exception("Form handler failed: " & ex.ToString, ex)
    End Sub

    ''' <summary>
    ''' Every screen interaction runs on the UI thread through here. Finally runs Comprobar even
    ''' when the action throws, and a handler failure then replaces the action's own exception.
    ''' </summary>
    Private Shared Sub Correr(accion As Action)
        Try
            Ui.Run(accion)
        Finally
            Comprobar()
        End Try
    End Sub

    ' Waits, letting the form's loading threads and messages run, until the condition holds.
    Private Shared Sub Esperar(condicion As Func(Of Boolean))
        ' Waits at most 20 seconds. DoEvents pumps the UI thread's messages so that loaders
        ' posting back to it can finish, and the 50 ms sleep keeps the loop from spinning.
        Dim limite = Now.AddSeconds(20)
        While Not condicion() AndAlso Now < limite
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        ' Checks the condition once more after the loop, so a timeout fails here instead of
        ' letting the test go on with a half-loaded form.
        Assert.True(condicion(), "timed out waiting for the form to load")
    End Sub

    ' A line typed in a detail grid (id, reference id, code, description, quantity, price, VAT, discount, employee).
    Private Shared Sub Linea(grid As DataGridView, descripcion As String, cantidad As String, precio As String)
        ' Fills the cells in the grid's column order. The ID and reference are left empty, and
        ' quantity and price are text in comma-decimal form, e.g. "12,10".
        grid.Rows.Add(Nothing, "", "", descripcion, cantidad, precio, "21 %", "0", "1")
    End Sub

    ' A budget of one line (2 x 12,10 at 21 % VAT), as its detail form saves it.
    Private Shared Function Presupuesto(cliente As Long) As Long
        ' Written straight into the tables, so the print and conversion tests start from a budget
        ' that is already saved. Number 00000001 is what those tests look for on the ticket.
        Guardar("INSERT INTO TBL_PRESUPUESTOS_CABECERAS (ID_USUARIO, NUMERO, FECHA, HORA, FECHA_VTO, CLIENTE, ELIMINADO) VALUES (" & LID_LOGIN & ",'00000001'," & Hoy() & "," & SQL_FORMATO("10:30", 5, 2) & "," & Hoy() & "," & cliente & ",0)")
        Dim id = Ultimo("TBL_PRESUPUESTOS_CABECERAS")
        Guardar("INSERT INTO TBL_PRESUPUESTOS_LINEAS (ID_USUARIO, ID_PRESUPUESTO, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO) VALUES (" & LID_LOGIN & "," & id & ",0,'','GAFAS GRADUADAS',2,12.10," & LID_IVA_DEFECTO & ",0,1,0)")
        ' Totals as the form would store them. 2 x 12,10 = 24,20 in total; at 21 % VAT the base is
        ' 24,20 / 1,21 = 20 and the VAT is 4,20.
        Guardar("INSERT INTO TBL_PRESUPUESTOS_TOTALES (ID_USUARIO, ID_PRESUPUESTO, SUMA, DTO, BASE_IMP, IVA, TOTAL) VALUES (" & LID_LOGIN & "," & id & ",24.20,0,20,4.20,24.20)")
        Return id
    End Function

    ' A debt (DEUDA 1) or customer order (DEUDA 2) of one line, as the debt screen saves it.
    Private Shared Function Deuda(cliente As Long, concepto As String, importe As Double, pagado As Double, Optional tipo As Integer = 1) As Long
        ' A debt is complete only when it is paid in full. For example, 60 paid on 60 gives 1,
        ' while 40 paid on 100 gives 0, with 60 pending.
        Dim completado = If(pagado = importe, 1, 0)
        ' Str always writes a dot as the decimal separator, whatever the culture, which is the
        ' form the SQL literal needs. PENDIENTE is derived here as amount minus paid.
        Guardar("INSERT INTO TBL_DEUDAS (ID_USUARIO, FECHA_IMPAGO, ID_CLIENTE, CONCEPTO, IMPORTE, PAGADO, PENDIENTE, RECIBIDO, ENTREGADO, COMPLETADO, DEUDA, ELIMINADO) VALUES (" &
                LID_LOGIN & "," & Hoy() & "," & cliente & ",'" & concepto & "'," & Str(importe) & "," & Str(pagado) & "," & Str(importe - pagado) & ",0,0," & completado & "," & tipo & ",0)")
        Dim id = Ultimo("TBL_DEUDAS")
        ' A single line with quantity 1 at the full amount, using the concept as its description.
        Guardar("INSERT INTO TBL_DEUDAS_LINEAS (ID_USUARIO, ID_DEUDA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO) VALUES (" &
                LID_LOGIN & "," & id & ",0,'','" & concepto & "',1," & Str(importe) & "," & LID_IVA_DEFECTO & ",0,1,0)")
        ' A payment on account is also recorded as an income movement (type 1, method 1) that
        ' points at the debt through IMPAGO. The debt-to-ticket test reads its payment method from
        ' this movement.
        If pagado > 0 Then Movimiento(1, 1, pagado, "IMPORTE A CUENTA", id)
        Return id
    End Function

    Private Shared Sub Movimiento(tipo As Integer, fpago As Integer, importe As Double, descripcion As String, Optional impago As Long = 0)
        ' In these tests type 1 is an income and type 2 an expense, and fpago 1 is cash and 2 is
        ' card, as the filter and till-total assertions show. An impago of 0 links to no debt.
        Guardar("INSERT INTO TBL_GASTOS (ID_USUARIO, FECHA, TIPO, FPAGO, IMPORTE, DESCRIPCION, IMPAGO, BONO, ELIMINADO) VALUES (" &
                LID_LOGIN & "," & Hoy() & "," & tipo & "," & fpago & "," & Str(importe) & ",'" & descripcion & "'," & impago & ",0,0)")
    End Sub

    ' Runs the printing and returns the lines of the ticket the stand-in printer queue writes (the one holding marca).
    Private Shared Function Impreso(marca As String, imprimir As Action) As String()
        ' Points the printing globals at the "PDF" printer: 41 lines, one copy, no cut, no logo.
        ' The output is then looked for in the PDF folder under the user profile.
        STR_IMPRESORA = "PDF" : STR_LINEAS = "41" : STR_COPIAS = "1" : STR_CORTAR = "0" : STR_IMPRIMIR_LOGO = "0"
        Dim carpeta = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Remembers the files that exist before printing, so only files created by this print are
        ' read.
        Dim antes As New HashSet(Of String)(If(Directory.Exists(carpeta), Directory.GetFiles(carpeta), {}))
        ' The file can appear after Correr returns, which is why the folder is polled below.
        Correr(imprimir)
        ' Polls 60 times at half-second intervals, about 30 seconds in all. Only new, non-empty
        ' PDFs are considered, with a further half-second pause before each read so the writer can
        ' finish.
        For intento = 1 To 60
            Threading.Thread.Sleep(500)
            If Not Directory.Exists(carpeta) Then Continue For
            For Each fichero In Directory.GetFiles(carpeta, "*.pdf").Where(Function(f) Not antes.Contains(f) AndAlso New FileInfo(f).Length > 0)
                Threading.Thread.Sleep(500)
                ' pdftotext with -fixed keeps the printed columns as text and writes it to
                ' standard output ("-"), which is read back here.
                Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-fixed 6 """ & fichero & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim texto = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                ' More than one new file can appear, so only the one holding marca is taken. Lines
                ' are trimmed and blank ones dropped, so assertions can use StartsWith and
                ' EndsWith on the printed columns.
                If texto.Contains(marca) Then Return texto.Split(ControlChars.Lf).Select(Function(l) l.Trim).Where(Function(l) l <> "").ToArray()
            Next
        Next
        Throw New Exception("No ticket was printed with " & marca)
    End Function

    ' F1: Ventas > Presupuestos, "Nuevo": a budget line typed in the grid is saved with its totals and listed.
    <Fact>
    Public Sub UnPresupuestoNuevoSeGuardaConSusTotalesYSaleEnLaLista()
        Dim cliente = Cuenta()
        Al(Of FRM_PRESUPUESTOS_DETALLE)(Sub(f)
                                                    ' Four VAT types and three employees mean the form
                                                    ' has finished filling its combos. The typed line's
                                                    ' VAT and employee cells need those combos.
                                                    Esperar(Function() f.Iva.Items.Count = 4 AndAlso f.Empleado.Items.Count = 3)
                                                    f.CMB_CLIENTE.SelectedValue = CLng(cliente)
                                                    Linea(f.GRID_LINEAS, "GAFAS GRADUADAS", "2", "12,10")
                                                    f.CMD_GUARDAR.PerformClick()
                                                End Sub)
        Dim fila As Object() = Nothing, importe = ""
        Correr(Sub()
                   Dim main = TestSession.Principal()
                   main.PresupuestosToolStripMenuItem.PerformClick()
                   Dim lista = Forms.FRM_PRESUPUESTOS
                   ' "Nuevo" opens the detail form, driven by the handler registered above. Once
                   ' the click returns, the budget has been saved and the list grid reloaded.
                   lista.CMD_NUEVO.PerformClick()
                   ' Single also fails the test unless exactly one budget is listed.
                   Dim r = lista.GRID_PRESUPUESTOS.Rows.Cast(Of DataGridViewRow)().Single()
                   fila = {r.Cells("NUMERO").Value, r.Cells("NOMBRE").Value, CDbl(r.Cells("TOTAL").Value)}
                   importe = lista.TXT_IMPORTE.Text
                   lista.CMD_SALIR.PerformClick()
                   main.Dispose()
               End Sub)

        ' The listed total is 2 x 12,10 = 24,20, and the name is the client's NOMBRE and APELLIDOS
        ' joined by a space.
        Assert.Equal({"00000001", "ANA PEREZ", 24.2}, fila)
        Assert.Equal(24.2, DBL_FILTRO(importe))
        Dim id = Ultimo("TBL_PRESUPUESTOS_CABECERAS")
        ' Base 20, VAT 4,2 (21 % of 20), total 24,2, read back from the totals row the form wrote.
        Assert.Equal({20.0, 4.2, 24.2}, {DBL_SCALAR("SELECT BASE_IMP FROM TBL_PRESUPUESTOS_TOTALES WHERE ID_PRESUPUESTO = " & id), DBL_SCALAR("SELECT IVA FROM TBL_PRESUPUESTOS_TOTALES WHERE ID_PRESUPUESTO = " & id), DBL_SCALAR("SELECT TOTAL FROM TBL_PRESUPUESTOS_TOTALES WHERE ID_PRESUPUESTO = " & id)})
        Assert.Equal("GAFAS GRADUADAS", STR_SCALAR("SELECT DESCRIPCION FROM TBL_PRESUPUESTOS_LINEAS WHERE CANTIDAD = 2 AND ID_PRESUPUESTO = " & id))
    End Sub

    ' F1: a budget without lines is not saved.
    <Fact>
    Public Sub UnPresupuestoSinLineasNoSeGuarda()
        Cuenta()
        ' Counts the messages shown so far, so only those raised by this test are compared.
        Dim antes = Ui.Messages.Count
        ' The clicks are posted with BeginInvoke, so they run from the form's own message loop
        ' after the handler has returned.
        Al(Of FRM_PRESUPUESTOS_DETALLE)(Sub(f) f.BeginInvoke(New Action(Sub()
                                                                                    Esperar(Function() f.Iva.Items.Count = 4 AndAlso f.Empleado.Items.Count = 3)
                                                                                    f.CMD_GUARDAR.PerformClick()
                                                                                    f.CMD_SALIR.PerformClick()
                                                                                End Sub)))
        ' Opens the detail form with mode 2 and no ID for an empty budget. The other tests open
        ' saved records with mode 1 and their ID.
        Correr(Sub() Forms.FRM_PRESUPUESTOS_DETALLE.Ficha(2, 0))

        ' Exactly one message, the warning. The empty table below confirms that nothing was
        ' written.
        Assert.Equal({"DEBE INTRODUCIR LINEAS EN LA PRESUPUESTO PARA PODER GUARDARLO... "}, Ui.Messages.Skip(antes).ToArray())
        Assert.Equal(0, LNG_SCALAR("SELECT COUNT(*) FROM TBL_PRESUPUESTOS_CABECERAS"))
    End Sub

    ' F1: "Imprimir Ticket" of a budget prints its lines and totals.
    <Fact>
    Public Sub ElTicketDelPresupuestoLlevaSusLineasYTotales()
        Dim cliente = Cuenta()
        Dim id = Presupuesto(cliente)
        Dim lineas = Impreso("PRESUPUESTO: 00000001", Sub()
                                                          Al(Of FRM_PRESUPUESTOS_DETALLE)(Sub(f)
                                                                                                      ' Two rows and the print button enabled mean the
                                                                                                      ' saved line has finished loading into the grid.
                                                                                                      Esperar(Function() f.GRID_LINEAS.RowCount = 2 AndAlso f.CMD_IMPRIMIR.Enabled)
                                                                                                      f.ImprimirTicketToolStripMenuItem.PerformClick()
                                                                                                      f.CMD_SALIR.PerformClick()
                                                                                                  End Sub)
                                                          Forms.FRM_PRESUPUESTOS_DETALLE.Ficha(1, id)
                                                      End Sub)

        Assert.Contains("CLIENTE: ANA PEREZ", lineas)
        ' Quantity and description start the printed line, and the unit price ends it in comma
        ' format.
        Assert.Contains(lineas, Function(l) l.StartsWith("2 GAFAS GRADUADAS") AndAlso l.EndsWith("12,10"))
        Assert.Contains(lineas, Function(l) l.StartsWith("TOTAL") AndAlso l.EndsWith("24,20"))
    End Sub

    ' F2: "Crear Ticket" turns the budget into a ticket with its lines and totals and opens it.
    <Fact>
    Public Sub UnPresupuestoPasaATicket()
        Dim cliente = Cuenta()
        Dim id = Presupuesto(cliente)
        Dim abierto As Long
        Dim descuento = ""
        ' Two handlers are registered in turn: one for the budget form, and one for the ticket
        ' form that "Crear Ticket" opens from it.
        Al(Of FRM_PRESUPUESTOS_DETALLE)(Sub(f)
                                                    Esperar(Function() f.GRID_LINEAS.RowCount = 2 AndAlso f.CMD_CREAR_TICKET.Enabled)
                                                    f.CMD_CREAR_TICKET.PerformClick()
                                                End Sub)
        Al(Of FRM_FACTURAS_DETALLE)(Sub(f)
                                                ' Reads the newest ticket ID while its form is open,
                                                ' to check later that it is the ticket created from
                                                ' this budget.
                                                abierto = Ultimo("TBL_FACTURAS_CABECERAS")
                                                ' 2,42 off the 24,20 of the whole ticket is a discount of 10 %
                                                Ui.OnMessage(Function(m) DialogResult.Yes)
                                                f.TXT_AD.Text = "2,42"
                                                f.CMD_AD.PerformClick()
                                                ' Column 7 of the first line holds its discount
                                                ' percentage: 2,42 on 24,20 is 10.
                                                descuento = CStr(f.GRID_LINEAS.Item(7, 0).Value)
                                                f.CMD_SALIR.PerformClick()
                                            End Sub)
        ' Opening the saved budget sets off both registered handlers, one after the other.
        Correr(Sub() Forms.FRM_PRESUPUESTOS_DETALLE.Ficha(1, id))

        ' The ticket (TIPO 2) keeps the budget ID, which is how it is found here.
        Dim ticket = LNG_SCALAR("SELECT ID FROM TBL_FACTURAS_CABECERAS WHERE TIPO = 2 AND ID_PRESUPUESTO = " & id)
        Assert.True(ticket > 0)
        Assert.Equal(ticket, abierto)
        ' It is the first ticket of this account, so it takes number 00000001.
        Assert.Equal("00000001", STR_SCALAR("SELECT NUMERO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & ticket))
        Assert.Equal(cliente, LNG_SCALAR("SELECT CLIENTE FROM TBL_FACTURAS_CABECERAS WHERE ID = " & ticket))
        Assert.Equal(24.2, DBL_SCALAR("SELECT TOTAL FROM TBL_FACTURAS_TOTALES WHERE ID_FACTURA = " & ticket))
        Assert.Equal(2, LNG_SCALAR("SELECT CANTIDAD FROM TBL_FACTURAS_LINEAS WHERE DESCRIPCION = 'GAFAS GRADUADAS' AND ID_FACTURA = " & ticket))
        ' Formats the expected value with the program's own formatter, so the text matches what
        ' the grid cell shows.
        Assert.Equal(STR_FORMATO("10", 4, 3), descuento)
    End Sub

    ' F2: "Crear Encargo" turns the budget into a customer order owed in full and opens it.
    <Fact>
    Public Sub UnPresupuestoPasaAEncargo()
        Dim cliente = Cuenta()
        Dim id = Presupuesto(cliente)
        Dim pendiente = ""
        Al(Of FRM_PRESUPUESTOS_DETALLE)(Sub(f)
                                                    Esperar(Function() f.GRID_LINEAS.RowCount = 2 AndAlso f.CMD_CREAR_ENCARGO.Enabled)
                                                    f.CMD_CREAR_ENCARGO.PerformClick()
                                                End Sub)
        ' "Crear Encargo" opens the order in the debt detail form. An enabled save button means
        ' the form has finished loading.
        Al(Of FRM_IMPAGADOS_DETALLE)(Sub(f)
                                                 Esperar(Function() f.CMD_GUARDAR.Enabled)
                                                 pendiente = f.TXT_PENDIENTE.Text
                                                 f.CMD_SALIR.PerformClick()
                                             End Sub)
        Correr(Sub() Forms.FRM_PRESUPUESTOS_DETALLE.Ficha(1, id))

        Dim deuda = LNG_SCALAR("SELECT ID FROM TBL_DEUDAS WHERE ID_PRESUPUESTO = " & id)
        Assert.True(deuda > 0)
        Assert.Equal(cliente, LNG_SCALAR("SELECT ID_CLIENTE FROM TBL_DEUDAS WHERE ID = " & deuda))
        ' The concept is the prefix "IMPORTE A CUENTA: " followed by the budget line's
        ' description.
        Assert.Equal("IMPORTE A CUENTA: GAFAS GRADUADAS", STR_SCALAR("SELECT CONCEPTO FROM TBL_DEUDAS WHERE ID = " & deuda))
        ' Nothing is paid yet, so pending equals the full 24,2, and the line keeps the budget
        ' quantity of 2.
        Assert.Equal({24.2, 0, 24.2}, {DBL_SCALAR("SELECT IMPORTE FROM TBL_DEUDAS WHERE ID = " & deuda), DBL_SCALAR("SELECT PAGADO FROM TBL_DEUDAS WHERE ID = " & deuda), DBL_SCALAR("SELECT PENDIENTE FROM TBL_DEUDAS WHERE ID = " & deuda)})
        Assert.Equal(2, LNG_SCALAR("SELECT CANTIDAD FROM TBL_DEUDAS_LINEAS WHERE ID_DEUDA = " & deuda))
        Assert.Equal(24.2, DBL_FILTRO(pendiente))
    End Sub

    ' G1: Ventas > Deudas/Encargos lists the debts with their totals; Completado and Pendiente filter them.
    <Fact>
    Public Sub LaListaDeDeudasFiltraCompletadasYPendientes()
        Dim cliente = Cuenta()
        ' One debt is partly paid (40 of 100) and one is fully paid (60 of 60), so each filter
        ' keeps exactly one of them.
        Deuda(cliente, "LENTILLAS", 100, 40)
        Deuda(cliente, "MONTURA", 60, 60)
        Dim todas, completas, pendientes As String()
        Dim pagado = "", pendiente = ""
        Correr(Sub()
                   Dim main = TestSession.Principal()
                   main.DeudasToolStripMenuItem.PerformClick()
                   Dim lista = Forms.FRM_IMPAGADOS
                   ' Column 4 of the debt grid holds the concept. The function is re-run after
                   ' each filter.
                   Dim conceptos = Function() lista.GRID_GASTOS.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(4).Value)).ToArray()
                   todas = conceptos()
                   pagado = lista.TXT_PAGADO.Text : pendiente = lista.TXT_PENDIENTE.Text
                   lista.CompletadoToolStripMenuItem.PerformClick()
                   completas = conceptos()
                   lista.PendienteToolStripMenuItem.PerformClick()
                   pendientes = conceptos()
                   lista.CMD_SALIR.PerformClick()
                   main.Dispose()
               End Sub)

        ' The list shows MONTURA, inserted last, before LENTILLAS.
        Assert.Equal({"MONTURA", "LENTILLAS"}, todas)
        ' The paid box sums 40 + 60 = 100, and the pending box sums 60 + 0 = 60.
        Assert.Equal(100.0, DBL_FILTRO(pagado))
        Assert.Equal(60.0, DBL_FILTRO(pendiente))
        ' Completado keeps only the fully paid debt, and Pendiente keeps only the one still owing.
        Assert.Equal({"MONTURA"}, completas)
        Assert.Equal({"LENTILLAS"}, pendientes)
    End Sub

    ' G1: "Pasar a Ticket" turns the selected debts into tickets, paid the way they were collected.
    <Fact>
    Public Sub LasDeudasSeleccionadasPasanATicket()
        Dim cliente = Cuenta()
        Dim id = Deuda(cliente, "MONTURA", 60, 60)
        ' Answers Yes to the conversion question raised by the list.
        Ui.OnMessage(Function(t) DialogResult.Yes)
        Dim marcada As Boolean
        Correr(Sub()
                   Dim main = TestSession.Principal()
                   main.DeudasToolStripMenuItem.PerformClick()
                   Dim lista = Forms.FRM_IMPAGADOS
                   lista.GRID_GASTOS.Rows(0).Selected = True
                   lista.CMD_FACTURAS.PerformClick()
                   ' After the conversion, cell 12 of the converted row must be true.
                   marcada = CBool(lista.GRID_GASTOS.Rows(0).Cells(12).Value)
                   lista.CMD_SALIR.PerformClick()
                   main.Dispose()
               End Sub)

        Dim ticket = LNG_SCALAR("SELECT ID FROM TBL_FACTURAS_CABECERAS WHERE TIPO = 2 AND DEUDA = " & id)
        Assert.True(ticket > 0)
        Assert.True(marcada)
        ' The ticket takes payment method 1 from the cash movement that Deuda recorded for the 60
        ' paid.
        Assert.Equal(1, LNG_SCALAR("SELECT FPAGO FROM TBL_FACTURAS_CABECERAS WHERE ID = " & ticket))
        Assert.Equal(60.0, DBL_SCALAR("SELECT TOTAL FROM TBL_FACTURAS_TOTALES WHERE ID_FACTURA = " & ticket))
        ' The base comes from the 60 total at 21 % VAT: 60 / 1,21 = 49,586..., rounded to 49,59.
        Assert.Equal(49.59, Math.Round(DBL_SCALAR("SELECT BASE_IMP FROM TBL_FACTURAS_TOTALES WHERE ID_FACTURA = " & ticket), 2))
        Assert.Equal("MONTURA", STR_SCALAR("SELECT DESCRIPCION FROM TBL_FACTURAS_LINEAS WHERE ID_FACTURA = " & ticket))
    End Sub

    ' G2: "Realizar cobro" on a debt records the payment and updates what is paid and pending.
    <Fact>
    Public Sub UnCobroDesdeLaDeudaActualizaPagadoYPendiente()
        Dim cliente = Cuenta()
        Dim id = Deuda(cliente, "LENTILLAS", 100, 0)
        Dim pendiente = "", descuento = ""
        ' "Realizar cobro" opens the movement form, which the second handler fills in with 40 by
        ' card (method 2). When it returns, the pending box shows 100 - 40 = 60.
        Al(Of FRM_IMPAGADOS_DETALLE)(Sub(f)
                                                 Esperar(Function() f.CMD_GUARDAR.Enabled)
                                                 f.CMD_RECIBO.PerformClick()
                                                 pendiente = f.TXT_PENDIENTE.Text
                                                 ' 10 off the 100 of the whole debt is a discount of 10 %
                                                 Ui.OnMessage(Function(m) DialogResult.Yes)
                                                 ' 10 on a 100 debt is a discount of 10 %, stored in
                                                 ' the line's column 7.
                                                 f.TXT_AD.Text = "10"
                                                 f.CMD_AD.PerformClick()
                                                 descuento = CStr(f.GRID_LINEAS.Item(7, 0).Value)
                                                 f.CMD_SALIR.PerformClick()
                                             End Sub)
        Al(Of FRM_GASTOS_DETALLE)(Sub(f)
                                              f.CMB_FPAGO.SelectedValue = 2
                                              f.TXT_IMPORTE.Text = "40"
                                              f.CMD_GUARDAR.PerformClick()
                                          End Sub)
        STR_CAJON = "0"
        Correr(Sub() Forms.FRM_IMPAGADOS_DETALLE.Ficha(1, id))

        Assert.Equal(60.0, DBL_FILTRO(pendiente))
        ' After the payment: paid 40, pending 60, and not complete, because 40 does not reach 100.
        Assert.Equal({40.0, 60.0, 0}, {DBL_SCALAR("SELECT PAGADO FROM TBL_DEUDAS WHERE ID = " & id), DBL_SCALAR("SELECT PENDIENTE FROM TBL_DEUDAS WHERE ID = " & id), DBL_SCALAR("SELECT COMPLETADO FROM TBL_DEUDAS WHERE ID = " & id)})
        ' The payment is an income movement linked to the debt, with the card method chosen in the
        ' form.
        Assert.Equal(2, LNG_SCALAR("SELECT FPAGO FROM TBL_GASTOS WHERE TIPO = 1 AND IMPAGO = " & id))
        Assert.Equal(STR_FORMATO("10", 4, 3), descuento)
    End Sub

    ' G2: the debt's ticket (delivery note) shows its lines, what is paid and what is pending.
    <Fact>
    Public Sub ElTicketDeLaDeudaMuestraPagadoYPendiente()
        Dim cliente = Cuenta()
        Dim id = Deuda(cliente, "LENTILLAS", 100, 40)
        ' The ticket shows the debt's ID padded to eight digits; for example, ID 7 prints as
        ' DEUDA: 00000007.
        Dim lineas = Impreso("DEUDA: " & id.ToString.PadLeft(8, "0"c), Sub()
                                                                          Al(Of FRM_IMPAGADOS_DETALLE)(Sub(f)
                                                                                                                   Esperar(Function() f.CMD_IMPRIMIR.Enabled)
                                                                                                                   f.ImprimirTicketToolStripMenuItem.PerformClick()
                                                                                                                   f.CMD_SALIR.PerformClick()
                                                                                                               End Sub)
                                                                          Forms.FRM_IMPAGADOS_DETALLE.Ficha(1, id)
                                                                      End Sub)

        ' The line shows the full 100. Paid is the 40 from Deuda, and pending is 100 - 40 = 60.
        Assert.Contains(lineas, Function(l) l.StartsWith("1 LENTILLAS") AndAlso l.EndsWith("100,00"))
        Assert.Contains(lineas, Function(l) l.StartsWith("PAGADO:") AndAlso l.EndsWith("40,00"))
        Assert.Contains(lineas, Function(l) l.StartsWith("PENDIENTE:") AndAlso l.EndsWith("60,00"))
    End Sub

    ' G3 (optics): saving an order ticked "Recibido" texts the customer that it has arrived.
    <Fact>
    Public Sub UnEncargoRecibidoAvisaAlClientePorSms()
        Dim cliente = Cuenta(3)
        ' The template's @CLIENTE and @DESCRIPCION are replaced by the client's first name and the
        ' debt concept, as the message stored below shows.
        Guardar("INSERT INTO TBL_AUX_SMS (ID_USUARIO, USUARIO, CONTRASEÑA, REMITENTE, TIPO_ENVIO, MENSAJE_ENCARGO) VALUES (" &
                LID_LOGIN & ",'zalvorio','zalvorio','OPTICA',1,'@CLIENTE: SUS @DESCRIPCION YA ESTAN AQUI')")
        ' Sets in memory the same SMS settings as the row above, since no login reads them here.
        INT_TIPO_SMS = 1 : STR_USUARIO_SMS = "zalvorio" : STR_PASSWORD_SMS = "zalvorio" : STR_REMITENTE_SMS = "OPTICA"
        ' Type 2 makes this a customer order, 40 paid of 100.
        Dim id = Deuda(cliente, "LENTILLAS", 100, 40, 2)
        Dim antes = Ui.Messages.Count
        Al(Of FRM_IMPAGADOS_DETALLE_OPTICA)(Sub(f)
                                                        Esperar(Function() f.CMD_GUARDAR.Enabled)
                                                        f.CHK_RECIBIDO.Checked = True
                                                        f.CMD_GUARDAR.PerformClick()
                                                    End Sub)
        ' Answers Yes to every question raised while saving the order.
        Ui.OnMessage(Function(t) DialogResult.Yes)
        ' As the debt list opens an order when the activity is optics.
        Correr(Sub()
                   ' Loads the credit before opening the order, as the debt list does for this
                   ' activity.
                   LNG_CREDITO = CONSULTAR_CREDITO()
                   Forms.FRM_IMPAGADOS_DETALLE_OPTICA.Ficha(1, id)
               End Sub)

        Assert.Contains("EL MENSAJE SE HA ENVIADO CON EXITO", Ui.Messages.Skip(antes))
        ' The stored message is the template with the client's first name and the concept put in.
        Assert.Equal("ANA: SUS LENTILLAS YA ESTAN AQUI", STR_SCALAR("SELECT MENSAJE FROM TBL_SMS_HISTORIAL WHERE ID_USUARIO = " & LID_LOGIN))
        ' RECIBIDO is cast so the saved tick can be compared as a number.
        Assert.Equal(1, LNG_SCALAR("SELECT CAST(RECIBIDO AS BIGINT) FROM TBL_DEUDAS WHERE ID = " & id))
    End Sub

    ' H1: Ventas > Gastos/Movimientos: "Saldo Inicial" saves the opening balance as an income; the type filter splits incomes and expenses.
    <Fact>
    Public Sub ElSaldoInicialEsUnIngresoYElFiltroSeparaIngresosDeGastos()
        Cuenta()
        Movimiento(2, 1, 30, "RECIBO DE LA LUZ")
        Dim descripcion = ""
        ' The movement form opened by the list starts with the description "SALDO INICIAL". The
        ' handler records that text and saves 150 against it.
        Al(Of FRM_GASTOS_DETALLE)(Sub(f)
                                              descripcion = f.TXT_DESCRIPCION.Text
                                              f.TXT_IMPORTE.Text = "150"
                                              f.CMD_GUARDAR.PerformClick()
                                          End Sub)
        Dim todo, ingresos, gastos As String()
        Dim total = ""
        Correr(Sub()
                   Dim main = TestSession.Principal()
                   main.GastosMovimientosToolStripMenuItem.PerformClick()
                   Dim g = Forms.FRM_GASTOS
                   ' In this test, ToolStripButton1 opens the opening-balance form driven by the
                   ' handler above.
                   g.ToolStripButton1.PerformClick()
                   ' Rows are sorted by description, so the comparisons do not depend on the
                   ' grid's order.
                   Dim filas = Function() g.GRID_GASTOS.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("DESCRIPCION").Value)).OrderBy(Function(d) d).ToArray()
                   todo = filas() : total = g.TXT_IMPORTE.Text
                   ' In this list, Completado shows incomes and Pendiente shows expenses, as the
                   ' assertions below check.
                   g.CompletadoToolStripMenuItem.PerformClick()
                   ingresos = filas()
                   g.PendienteToolStripMenuItem.PerformClick()
                   gastos = filas()
                   g.CMD_SALIR.PerformClick()
                   main.Dispose()
               End Sub)

        Assert.Equal("SALDO INICIAL", descripcion)
        Assert.Equal({"RECIBO DE LA LUZ", "SALDO INICIAL"}, todo)
        ' The total nets incomes against expenses: 150 - 30 = 120.
        Assert.Equal(120.0, DBL_FILTRO(total))
        Assert.Equal({"SALDO INICIAL"}, ingresos)
        Assert.Equal({"RECIBO DE LA LUZ"}, gastos)
    End Sub

    ' H2: Total de caja, "Hoy": totals by payment method, expenses and the till total, leaving out the opening balance.
    <Fact>
    Public Sub ElTotalDeCajaSumaPorFormaDePagoYRestaLosGastos()
        Cuenta()
        ' A cash ticket of 50 (base 41,32 + VAT 8,68), inserted directly instead of being sold
        ' through a form.
        Guardar("INSERT INTO TBL_FACTURAS_CABECERAS (ID_USUARIO, CLIENTE, DEUDA, ELIMINADO, FECHA, FPAGO, HORA, ID_PRESUPUESTO, NUMERO, TIPO) VALUES (" & LID_LOGIN & ",1,0,0," & Hoy() & ",1," & SQL_FORMATO("10:30", 5, 2) & ",0,'00000001',2)")
        Guardar("INSERT INTO TBL_FACTURAS_TOTALES (ID_USUARIO, ID_FACTURA, BASE_IMP, DTO, IVA, SUMA, TOTAL) VALUES (" & LID_LOGIN & "," & Ultimo("TBL_FACTURAS_CABECERAS") & ",41.32,0,8.68,50,50)")
        ' The opening balance, which the till total leaves out.
        Movimiento(1, 1, 100, "SALDO INICIAL")
        Movimiento(1, 2, 25, "IMPORTE A CUENTA: ANA")
        Movimiento(2, 1, 30, "RECIBO DE LA LUZ")
        Dim metalico = "", tarjeta = "", gastos = "", total = "", filas = 0
        Correr(Sub()
                   Dim main = TestSession.Principal()
                   ' Registered before CMD_TOTAL_CAJA opens the form, inside the same UI-thread
                   ' action.
                   Al(Of FRM_TOTAL_CAJA)(Sub(f)
                                                     f.CMD_HOY.PerformClick()
                                                     metalico = f.TXT_CI_METALICO.Text & " " & f.TXT_TI_METALICO.Text
                                                     tarjeta = f.TXT_CI_VISAS.Text & " " & f.TXT_TI_VISAS.Text
                                                     gastos = f.TXT_CI_GASTOS.Text & " " & f.TXT_TI_GASTOS.Text
                                                     total = f.TXT_TOTAL.Text
                                                     filas = f.GRID_CAJA.RowCount
                                                     f.CMD_SALIR.PerformClick()
                                                 End Sub)
                   main.CMD_TOTAL_CAJA.PerformClick()
                   main.Dispose()
               End Sub)

        ' Cash counts the ticket and the cash expense, 50 - 30 = 20. Card counts the 25 paid on
        ' account. The expenses box shows -30 on its own. The total is 20 + 25 = 45, because the
        ' expense is already inside cash. The grid has 3 rows, without the opening balance.
        Assert.Equal("2 20,00 €", metalico)
        Assert.Equal("1 25,00 €", tarjeta)
        Assert.Equal("1 -30,00 €", gastos)
        Assert.Equal(45.0, DBL_FILTRO(total))
        Assert.Equal(3, filas)
    End Sub

    ' H2: the cash count ticket (arqueo) lists the movements and the totals of the last search; an empty till is not printed.
    <Fact>
    Public Sub ElArqueoDeCajaSeImprimeYUnaCajaACeroNo()
        Cuenta()
        Movimiento(1, 1, 80, "VENTA ARQUEO")
        Dim antes = Ui.Messages.Count
        Dim lineas = Impreso("VENTA ARQUEO", Sub()
                                                 Al(Of FRM_TOTAL_CAJA)(Sub(f)
                                                                                   ' The first print comes before any search, so
                                                                                   ' nothing is loaded and only the warning is shown.
                                                                                   ' "Hoy" then loads today's movement, and the second
                                                                                   ' print writes the ticket.
                                                                                   f.ImprimirTicketToolStripMenuItem.PerformClick()
                                                                                   f.CMD_HOY.PerformClick()
                                                                                   f.ImprimirTicketToolStripMenuItem.PerformClick()
                                                                                   f.CMD_SALIR.PerformClick()
                                                                               End Sub)
                                                 Forms.FRM_TOTAL_CAJA.ShowDialog()
                                             End Sub)

        ' Only the zero-till warning is raised. The 80 cash movement then appears as a line, as
        ' the cash total with its count in brackets, and as the grand total.
        Assert.Equal({"La caja seleccionada no puede valer 0"}, Ui.Messages.Skip(antes).ToArray())
        Assert.Contains(lineas, Function(l) l.StartsWith("VENTA ARQUEO - 80,00 - METALICO"))
        Assert.Contains(lineas, Function(l) l.StartsWith("METALICO:") AndAlso l.Contains("(1)80"))
        Assert.Contains(lineas, Function(l) l.StartsWith("TOTAL:") AndAlso l.EndsWith("80,00"))
    End Sub
End Class
