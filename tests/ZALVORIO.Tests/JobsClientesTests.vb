' Clients and their clinical tabs: the client list and its menus, the client card (save, delete,
' recover, renumber, the town by postcode, the tabs by business activity), the optometry, contact
' lens, skin, measures and laser sheets with their ticket and A4 report, the client's bonos and
' points, each driven from the screen that opens it in the program.
Imports System.IO
Imports System.Reflection

''' <summary>
''' Exercises the client screens end to end. Each test logs in through TestSession, seeds its rows
''' with the program's own SQL helpers, then opens a program form and scripts it from callbacks
''' registered with Cuando, Responder or GuardarComo before the click or Ficha call that shows the
''' form. The callbacks copy what they read into locals, and the test asserts on those once Ui.Run
''' returns; message boxes are collected in Ui.Messages. Several tests change program globals such
''' as LID_ACTIVIDAD, the printer settings, BLN_PUNTOS and LNG_VALIDEZ. LID_ACTIVIDAD is put back to
''' 0 in a Finally block so the next test starts from the same tab layout.
''' </summary>
Public Class JobsClientesTests
    ''' <summary>
    ''' Gives the program's default form instances, so after a menu click the test reads the same
    ''' FRM_CLIENTES object the program opened. The first test checks this through MdiParent.
    ''' </summary>
    Private Shared ReadOnly Property Forms As Global.ZALVORIO.My.MyProject.MyForms
        Get
            Return Global.ZALVORIO.My.MyProject.Forms
        End Get
    End Property

    ' Drives the form once shown, from its own message loop, so that its message boxes get answered.
    Private Shared Sub Cuando(Of T As Form)(accion As Action(Of T))
        ' BeginInvoke queues the action on the form's own message loop instead of running it
        ' inside the Shown handler. The handler returns first, and any message box the action
        ' raises is shown while that loop is running.
        Ui.OnShown(Of T)(Sub(f) f.BeginInvoke(New Action(Sub() accion(f))))
    End Sub

    ' What the user does to a control: a double click, or leaving it.
    Private Shared Sub Evento(control As Control, metodo As String)
        ' Calls the protected On* method of Control by reflection with EventArgs.Empty. This
        ' raises the event with the form's own handlers attached, as the user would. It fits only
        ' methods that take a single EventArgs, such as OnDoubleClick, OnLeave and OnClick.
        GetType(Control).GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ' A client of the account, as the card saves it.
    Private Shared Function Cliente(codigo As String, nombre As String, Optional apellidos As String = "") As Long
        ' The values are pasted between quotes as SQL literals, so callers pass plain text without
        ' quotes. DNI, mobile and email are empty, the town id is 0, ENVIAR is 1, points are 0 and
        ' the row is not deleted.
        SQL_QUERY("INSERT INTO TBL_CLIENTES (ID_USUARIO, CODIGO, NOMBRE, APELLIDOS, DNI, MOVIL, EMAIL, ID_POBLACION, ENVIAR, PUNTOS, ELIMINADO) VALUES (" &
                  LID_LOGIN & ",'" & codigo & "','" & nombre & "','" & apellidos & "','','','',0,1,0,0)")
        ' The new id is taken as the highest of the account. This holds only because nothing else
        ' inserts clients for LID_LOGIN between the two statements.
        Return LNG_SCALAR("SELECT MAX(ID) FROM TBL_CLIENTES WHERE ID_USUARIO = " & LID_LOGIN)
    End Function

    ' Answers the next InputBox (a plain Form); the program's own forms already shown are passed over.
    Private Shared Sub Responder(texto As String)
        ' A form whose type is a subclass of Form is one of the program's own screens, so the
        ' helper registers itself again and waits for the next form shown. The first plain Form
        ' gets the answer.
        Ui.OnShown(Of Form)(Sub(caja)
                                If caja.GetType() IsNot GetType(Form) Then Responder(texto) : Return
                                caja.Controls.OfType(Of TextBox).First().Text = texto
                                CType(caja.AcceptButton, Button).PerformClick()
                            End Sub)
    End Sub

    ' Pumps the UI thread until the condition holds (the list's search runs on a timer).
    Private Shared Sub Esperar(condicion As Func(Of Boolean))
        ' The wait is capped at 10 seconds and then returns without error, so a condition that
        ' never holds shows up as the next assertion failing.
        Dim fin = Now.AddSeconds(10)
        While Not condicion() And Now < fin
            ' DoEvents lets timers and posted messages run on this thread, which is the one the
            ' condition is waiting on.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    <Fact>
    Public Sub ClientCreatedFromTheListIsSavedWithItsTownAndFoundBySearch()
        TestSession.Login()
        ' Messages from earlier tests are dropped, so the Contains and First checks below see only
        ' this test's boxes.
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   ' A client with code 00007 already exists, so the new card should propose the
                   ' next code after the highest: 00007 gives 00008.
                   Dim otro = Cliente("00007", "PEDRO", "RUIZ")
                   Dim main = Principal()
                   main.ClientesToolStripMenuItem.PerformClick()
                   Dim f = Forms.FRM_CLIENTES
                   Assert.Same(main, f.MdiParent)
                   ' Only the seeded client is listed before the new one is added.
                   Assert.Equal(1, f.GRID_CLIENTES.Rows.Count)

                   Dim propuesto = ""
                   ' Registered before CMD_NUEVO is clicked. The first Guardar runs with the name
                   ' still empty and must raise the empty-name message checked after the card
                   ' closes; the second save, with the fields filled, stores the client.
                   Cuando(Of FRM_CLIENTES_DETALLE)(Sub(d)
                                                       propuesto = d.TXT_CODIGO.Text
                                                       d.CMD_GUARDAR.PerformClick()
                                                       d.TXT_NOMBRE.Text = "LUCIA"
                                                       d.TXT_APELLIDOS.Text = "MARTINEZ SOLER"
                                                       d.TXT_SMS.Text = "600111222"
                                                       d.TXT_CODIGO_POSTAL.Text = "30500"
                                                       d.TXT_POBLACION.Text = "MOLINA DE SEGURA"
                                                       d.TXT_PROVINCIA.Text = "MURCIA"
                                                       d.CMD_GUARDAR.PerformClick()
                                                   End Sub)
                   f.CMD_NUEVO.PerformClick()
                   Assert.Equal("00008", propuesto)
                   Assert.Contains(Ui.Messages, Function(m) m.Contains("EL CAMPO NOMBRE DE CLIENTE NO PUEDE ESTAR VACÍO"))
                   Assert.Equal(2, f.GRID_CLIENTES.Rows.Count)
                   ' Read through the web service rather than SQL_QUERY. The view's NOM column
                   ' joins the name and surnames, as the expected string shows.
                   Dim fila = DB_DATATABLE_UI("SELECT * FROM CS_CLIENTES_GMAIL WHERE ID_USUARIO = " & LID_LOGIN & " AND MOVIL = '600111222'")
                   Assert.Equal("LUCIA MARTINEZ SOLER|30500|MOLINA DE SEGURA|MURCIA", String.Join("|", {"NOM", "CODIGO_POSTAL", "POBLACION", "PROVINCIA"}.Select(Function(c) fila.Rows(0)(c).ToString)))

                   ' the search box filters the list once the typing stops
                   f.TXT_BUSCAR.Text = "soler"
                   ' The search is lower case while the stored surname is upper case, so a one-row
                   ' result also shows that the filter ignores case.
                   Esperar(Function() f.GRID_CLIENTES.Rows.Count = 1)
                   Assert.Equal("LUCIA MARTINEZ SOLER", f.GRID_CLIENTES.Rows(0).Cells("NOMBRE").Value.ToString)
                   Assert.Equal("00008", f.GRID_CLIENTES.Rows(0).Cells("CODIGO").Value.ToString)

                   ' opened again from the list and edited
                   Cuando(Of FRM_CLIENTES_DETALLE)(Sub(d)
                                                       d.TXT_OBSERVACIONES.Text = "ALERGIA AL NIQUEL"
                                                       d.CMD_GUARDAR.PerformClick()
                                                   End Sub)
                   ' The double click opens the card of the current row, so the current cell must
                   ' be set on the row first.
                   f.GRID_CLIENTES.CurrentCell = f.GRID_CLIENTES.Rows(0).Cells("CODIGO")
                   Evento(f.GRID_CLIENTES, "OnDoubleClick")
                   Assert.Equal("ALERGIA AL NIQUEL", STR_SCALAR("SELECT OBSERVACIONES FROM TBL_CLIENTES WHERE CODIGO = '00008' AND ID_USUARIO = " & LID_LOGIN))
                   f.CMD_SALIR.PerformClick()
                   main.Dispose()
               End Sub)
    End Sub

    ''' <summary>
    ''' Sends the query to the Services.asmx service at STR_SERVIDOR with the session's token and
    ''' database name, and returns the DataTable the service gives back.
    ''' </summary>
    Private Shared Function DB_DATATABLE_UI(consulta As String) As DataTable
        Dim ws As New SoldaVioWs.Services
        ws.Url = STR_SERVIDOR & "/Services.asmx"
        Return ws.DB_DATATABLE(consulta, STR_TOKEN, STR_BD)
    End Function

    <Fact>
    Public Sub ClientCardFillsTheTownByPostcodeRefusesATakenCodeAndPagesThroughClients()
        TestSession.Login()
        Ui.Messages.Clear()
        Dim primero, segundo, tercero, poblacion As Long
        Ui.Run(Sub()
                   ' A province and a town with postcode 30840 are seeded, so the card can find
                   ' the town when the postcode is left.
                   SQL_QUERY("INSERT INTO TBL_AUX_PROVINCIAS (ID_USUARIO, PROVINCIA, ELIMINADO) VALUES (" & LID_LOGIN & ",'MURCIA',0)")
                   Dim provincia = LNG_SCALAR("SELECT MAX(ID) FROM TBL_AUX_PROVINCIAS")
                   SQL_QUERY("INSERT INTO TBL_AUX_POBLACIONES (ID_USUARIO, ID_PROVINCIA, POBLACION, CODIGO_POSTAL, ELIMINADO) VALUES (" & LID_LOGIN & "," & provincia & ",'ALHAMA','30840',0)")
                   poblacion = LNG_SCALAR("SELECT MAX(ID) FROM TBL_AUX_POBLACIONES")
                   primero = Cliente("00001", "ANA")
                   segundo = Cliente("00002", "BEA")
                   tercero = Cliente("00003", "CARMEN")
                   ' BEA is marked deleted, so paging from ANA must skip her and land on CARMEN.
                   SQL_QUERY("UPDATE TBL_CLIENTES SET ELIMINADO = 1 WHERE ID = " & segundo)
               End Sub)
        Dim pueblo = "", siguiente = ""
        Cuando(Of FRM_CLIENTES_DETALLE)(Sub(d)
                                            ' A four-digit postcode is refused when focus leaves
                                            ' the box; the message is asserted after the card
                                            ' closes.
                                            d.TXT_CODIGO_POSTAL.Text = "3084"
                                            Evento(d.TXT_CODIGO_POSTAL, "OnLeave")
                                            ' Leaving a valid five-digit postcode fills the town
                                            ' and the province from the seeded town row.
                                            d.TXT_CODIGO_POSTAL.Text = "30840"
                                            Evento(d.TXT_CODIGO_POSTAL, "OnLeave")
                                            pueblo = d.TXT_POBLACION.Text & "|" & d.TXT_PROVINCIA.Text
                                            ' The card belongs to ANA (00001). One of these two
                                            ' saves must raise the taken-code message. Putting
                                            ' back the card's own code 00001 lets the save go
                                            ' through, and that save stores the ID_POBLACION
                                            ' checked below.
                                            d.TXT_CODIGO.Text = "3"
                                            d.CMD_GUARDAR.PerformClick()
                                            d.TXT_CODIGO.Text = "00001"
                                            d.CMD_GUARDAR.PerformClick()
                                        End Sub)
        ' Ficha opens ANA's card. The callback above runs once the card is shown, and its locals
        ' are read after Ui.Run returns.
        Ui.Run(Sub() Forms.FRM_CLIENTES_DETALLE.Ficha(1, primero))
        Assert.Contains(Ui.Messages, Function(m) m.Contains("EL CAMPO CODIGO POSTAL DEBE SER NUMERICO Y DE 5 CIFRAS"))
        Assert.Equal("ALHAMA|MURCIA", pueblo)
        Assert.Contains(Ui.Messages, Function(m) m.Contains("YA EXISTE UN CLIENTE CON ESTE CÓDIGO"))
        Ui.Run(Sub()
                   Assert.Equal(poblacion, LNG_SCALAR("SELECT ID_POBLACION FROM TBL_CLIENTES WHERE ID = " & primero))
                   ' There is still a single town row, so saving reused the town found by postcode
                   ' instead of adding it again.
                   Assert.Equal(1L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_AUX_POBLACIONES WHERE ID_USUARIO = " & LID_LOGIN))
               End Sub)

        ' Page Down goes to the next client that is not deleted
        Cuando(Of FRM_CLIENTES_DETALLE)(Sub(d)
                                            ' A key-down message for PageDown is built on the
                                            ' card's handle and passed straight to ProcessCmdKey.
                                            ' This is the path the form uses for its paging keys.
                                            Dim tecla = Message.Create(d.Handle, &H100, New IntPtr(Keys.PageDown), IntPtr.Zero)
                                            GetType(FRM_CLIENTES_DETALLE).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(d, {tecla, Keys.PageDown})
                                            siguiente = d.TXT_NOMBRE.Text & "|" & d.TXT_CODIGO.Text
                                            d.CMD_SALIR.PerformClick()
                                        End Sub)
        Ui.Run(Sub() Forms.FRM_CLIENTES_DETALLE.Ficha(1, primero))
        Assert.Equal("CARMEN|00003", siguiente)
    End Sub

    <Fact>
    Public Sub DeletedClientIsRecoveredFromTheListAndCodesAreRenumbered()
        TestSession.Login()
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   ' The codes 00004 and 00009 leave gaps, so the renumbering further down has
                   ' something to change.
                   Dim uno = Cliente("00004", "ANA", "GIL")
                   Dim dos = Cliente("00009", "ROSA", "PARDO")
                   Dim main = Principal()
                   main.ClientesToolStripMenuItem.PerformClick()
                   Dim f = Forms.FRM_CLIENTES

                   ' deleted from its card (after the question), it leaves the list
                   Ui.OnMessage(Function(t) DialogResult.Yes)
                   Cuando(Of FRM_CLIENTES_DETALLE)(Sub(d) d.CMD_ELIMINAR.PerformClick())
                   ' The row is found by its ID column, so the list's order does not matter.
                   f.GRID_CLIENTES.CurrentCell = f.GRID_CLIENTES.Rows.Cast(Of DataGridViewRow).First(Function(r) CLng(r.Cells("ID").Value) = dos).Cells("CODIGO")
                   Evento(f.GRID_CLIENTES, "OnDoubleClick")
                   Assert.Equal(1, f.GRID_CLIENTES.Rows.Count)
                   ' The deletion only sets ELIMINADO; the row stays in the table, which is what
                   ' lets it be recovered.
                   Assert.Equal(1L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_CLIENTES WHERE ELIMINADO = 1 AND ID = " & dos))

                   ' "Recuperar": the name asked for, then the client chosen among the deleted ones
                   Dim elegibles = -1
                   ' Both answers are registered before the button is clicked. The name box gets
                   ' "pardo", and the selection form should list only the one deleted client that
                   ' matches, and pick it by double click.
                   Responder("pardo")
                   Cuando(Of FRM_SELECCION)(Sub(s)
                                                elegibles = s.GRID.Rows.Count
                                                s.GRID.CurrentCell = s.GRID.Rows(0).Cells("CODIGO")
                                                Evento(s.GRID, "OnDoubleClick")
                                            End Sub)
                   ' ToolStripButton1 is the recover button described in the comment above.
                   f.ToolStripButton1.PerformClick()
                   Assert.Equal(1, elegibles)
                   ' The recovered client is back in the list, next to ANA.
                   Assert.Equal(2, f.GRID_CLIENTES.Rows.Count)

                   ' F9 on the list renumbers the codes in the order the clients were created
                   f.GRID_CLIENTES.Focus()
                   ' The KeyDown handler is called by reflection with F9, the same as pressing the
                   ' key on the grid.
                   f.GetType().GetMethod("GRID_CLIENTES_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.GRID_CLIENTES, New KeyEventArgs(Keys.F9)})
                   ' Renumbering follows creation order: ANA, created first, goes from 00004 to
                   ' 00001, and ROSA from 00009 to 00002.
                   Assert.Equal("00001|00002", STR_SCALAR("SELECT CODIGO FROM TBL_CLIENTES WHERE ID = " & uno) & "|" & STR_SCALAR("SELECT CODIGO FROM TBL_CLIENTES WHERE ID = " & dos))
                   Assert.DoesNotContain(Ui.Messages, Function(m) m.Contains("ERROR"))
                   f.CMD_SALIR.PerformClick()
                   main.Dispose()
               End Sub)
    End Sub

    <Fact>
    Public Sub CardTabsFollowTheBusinessActivity()
        TestSession.Login()
        Dim cliente As Long
        ' The name is qualified because the local variable cliente hides the Cliente function
        ' inside this method.
        Ui.Run(Sub() cliente = JobsClientesTests.Cliente("00001", "ANA"))
        Dim pestañas As New Dictionary(Of Integer, String)
        Try
            For Each actividad In {1, 2, 3}
                ' The card reads LID_ACTIVIDAD when it builds its tabs, so the global is set
                ' before each card is opened.
                LID_ACTIVIDAD = actividad
                Cuando(Of FRM_CLIENTES_DETALLE)(Sub(d)
                                                    ' Records the tab names without the TP_ prefix, then
                                                    ' the caption of the debts tab, then the name of the
                                                    ' tab selected on opening, joined with "|".
                                                    pestañas(actividad) = String.Join(",", d.TAB_FICHAS.TabPages.Cast(Of TabPage).Select(Function(p) p.Name.Replace("TP_", ""))) &
                                                        "|" & d.TP_DEUDAS.Text & "|" & d.TAB_FICHAS.SelectedTab.Name
                                                    d.CMD_SALIR.PerformClick()
                                                End Sub)
                Ui.Run(Sub() Forms.FRM_CLIENTES_DETALLE.Ficha(1, cliente))
            Next
        Finally
            ' Reset even when a callback fails, so later tests get the default tab layout.
            LID_ACTIVIDAD = 0
        End Try
        Assert.DoesNotContain("OPTOMETRIA", pestañas(1))
        Assert.Contains("COLOR", pestañas(1))
        Assert.DoesNotContain("PIEL", pestañas(1))
        Assert.DoesNotContain("COLOR", pestañas(2))
        Assert.Contains("PIEL", pestañas(2))
        Assert.Contains("LASER", pestañas(2))
        Assert.Contains("MEDIDAS", pestañas(2))
        Assert.Contains("EXPLORACION", pestañas(2))
        Assert.DoesNotContain("LENTILLAS", pestañas(2))
        ' With activity 3 the debts tab is captioned Encargos and the card opens on the optometry
        ' tab.
        Assert.EndsWith("|Encargos|TP_OPTOMETRIA", pestañas(3))
        Assert.Contains("LENTILLAS", pestañas(3))
        Assert.DoesNotContain("PIEL", pestañas(3))
    End Sub

    <Fact>
    Public Sub DocumentsTabListsTheFilesOfTheClientsFolder()
        TestSession.Login()
        ' A fresh folder for each run, so only the two files written here can be listed.
        Dim carpeta = Path.Combine(Path.GetTempPath(), "documentos-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(carpeta)
        File.WriteAllText(Path.Combine(carpeta, "analitica.pdf"), "%PDF-1.4")
        File.WriteAllText(Path.Combine(carpeta, "consentimiento.txt"), "FIRMADO")
        Dim cliente As Long
        Ui.Run(Sub()
                   cliente = JobsClientesTests.Cliente("00001", "ANA")
                   ' The client's DOCUMENTOS column holds the folder path, formatted for SQL by
                   ' SQL_FORMATO.
                   SQL_QUERY("UPDATE TBL_CLIENTES SET DOCUMENTOS = " & SQL_FORMATO(carpeta, 6, 2) & " WHERE ID = " & cliente)
               End Sub)
        Dim ficheros = ""
        Cuando(Of FRM_CLIENTES_DETALLE)(Sub(d)
                                            d.TAB_FICHAS.SelectedTab = d.TP_DOCUMENTOS
                                            ' The grid fills only after its tab is selected, so
                                            ' the test waits until both files are listed.
                                            Esperar(Function() d.GRID_DOCUMENTOS.Rows.Count = 2)
                                            d.GRID_DOCUMENTOS.Refresh()
                                            ' Column 1 holds the file name. The names are sorted,
                                            ' so the folder's listing order does not affect the
                                            ' result.
                                            ficheros = String.Join("|", d.GRID_DOCUMENTOS.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).OrderBy(Function(n) n))
                                            d.CMD_SALIR.PerformClick()
                                        End Sub)
        Ui.Run(Sub() Forms.FRM_CLIENTES_DETALLE.Ficha(1, cliente))
        Assert.Equal("analitica.pdf|consentimiento.txt", ficheros)
    End Sub

    <Fact>
    Public Sub SkinMeasuresAndLaserSheetsFromTheCardAreListedInTheirTabs()
        TestSession.Login()
        Ui.Messages.Clear()
        Dim cliente As Long
        Ui.Run(Sub()
                   cliente = JobsClientesTests.Cliente("00001", "ANA")
                   ' The diagnosis combo takes its entries from this table, keyed by the control
                   ' name and the tab name.
                   SQL_QUERY("INSERT INTO TBL_CLIENTES_COMBOS (CONTROL, FICHA, NOMBRE, VALOR) VALUES ('CMB_DIAGNOSTICO','TP_DIAGNOSTICO','PIEL GRASA','1')")
                   SQL_QUERY("INSERT INTO TBL_CLIENTES_COMBOS (CONTROL, FICHA, NOMBRE, VALOR) VALUES ('CMB_DIAGNOSTICO','TP_DIAGNOSTICO','PIEL SECA','2')")
               End Sub)
        ' Activity 2 gives the card its skin, measures and laser tabs, as the tabs test shows.
        LID_ACTIVIDAD = 2
        Dim filas = "", diagnostico = ""
        Try
            Cuando(Of FRM_CLIENTES_DETALLE)(Sub(d)
                                                ' Each sheet's callback is registered before the tab
                                                ' button that opens it. When the button's handler
                                                ' returns, the grid of that tab is expected to list
                                                ' the new sheet.
                                                Cuando(Of FRM_CLIENTES_PIEL)(Sub(p)
                                                                                 p.CMB_DIAGNOSTICO.SelectedIndex = p.CMB_DIAGNOSTICO.FindStringExact("PIEL SECA")
                                                                                 p.TXT_ANOTACIONES.Text = "DESCAMACION EN MEJILLAS"
                                                                                 p.CMD_GUARDAR.PerformClick()
                                                                             End Sub)
                                                d.TAB_FICHAS.SelectedTab = d.TP_PIEL
                                                d.CMD_PIEL.PerformClick()
                                                Cuando(Of FRM_CLIENTES_MEDIDAS)(Sub(m)
                                                                                    m.TXT_ALTURA.Text = "165"
                                                                                    ' The weight is typed with a decimal comma. The
                                                                                    ' expected "62,5" in the result comes from CDbl
                                                                                    ' turned back into text, so the check relies on a
                                                                                    ' culture whose decimal separator is a comma.
                                                                                    m.TXT_PESO1.Text = "62,5"
                                                                                    m.TXT_CINTURA1.Text = "70"
                                                                                    m.CMD_GUARDAR.PerformClick()
                                                                                End Sub)
                                                d.TAB_FICHAS.SelectedTab = d.TP_MEDIDAS
                                                d.CMD_MEDIDAS.PerformClick()
                                                Cuando(Of FRM_CLIENTES_LASER)(Sub(l)
                                                                                  l.TXT_ZONA.Text = "AXILAS"
                                                                                  ' The first save has no session, which gives the
                                                                                  ' empty-session message. After the session and
                                                                                  ' passes are filled, the second save stores the
                                                                                  ' sheet.
                                                                                  l.CMD_GUARDAR.PerformClick()
                                                                                  l.TXT_SESION.Text = "3"
                                                                                  l.TXT_PASADAS.Text = "2"
                                                                                  l.CMD_GUARDAR.PerformClick()
                                                                              End Sub)
                                                d.TAB_FICHAS.SelectedTab = d.TP_LASER
                                                d.CMD_LASER.PerformClick()
                                                filas = d.GRID_PIEL.Rows(0).Cells("ANOTACIONES").Value.ToString & "|" &
                                                        CDbl(d.GRID_MEDIDAS.Rows(0).Cells("PESO").Value) & "|" & CDbl(d.GRID_MEDIDAS.Rows(0).Cells("CINTURA").Value) & "|" &
                                                        d.GRID_LASER.Rows(0).Cells("ZONA").Value.ToString & "|" & d.GRID_LASER.Rows(0).Cells("SESION").Value.ToString
                                                ' the skin sheet opened again from its grid shows the diagnosis chosen
                                                Cuando(Of FRM_CLIENTES_PIEL)(Sub(p)
                                                                                 diagnostico = p.CMB_DIAGNOSTICO.Text
                                                                                 p.CMD_SALIR.PerformClick()
                                                                             End Sub)
                                                d.TAB_FICHAS.SelectedTab = d.TP_PIEL
                                                ' The double click reopens the skin sheet of the
                                                ' current row, where the chosen diagnosis must be
                                                ' selected again.
                                                d.GRID_PIEL.CurrentCell = d.GRID_PIEL.Rows(0).Cells("ANOTACIONES")
                                                Evento(d.GRID_PIEL, "OnDoubleClick")
                                                d.CMD_SALIR.PerformClick()
                                            End Sub)
            Ui.Run(Sub() Forms.FRM_CLIENTES_DETALLE.Ficha(1, cliente))
        Finally
            LID_ACTIVIDAD = 0
        End Try
        Assert.Contains(Ui.Messages, Function(m) m.Contains("EL CAMPO SESION NO PUEDE ESTAR VACÍO"))
        Assert.Equal("DESCAMACION EN MEJILLAS|62,5|70|AXILAS|3", filas)
        Assert.Equal("PIEL SECA", diagnostico)
    End Sub

    ' Runs the printing and returns the text of the PDF the stand-in queue "PDF" writes for it (the one holding marca).
    Private Shared Function Impreso(marca As String, imprimir As Action) As String
        ' New PDFs are looked for in the PDF folder under the user profile.
        Dim carpeta = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' A snapshot of the files already there, so only files written by this printing are read.
        Dim antes As New HashSet(Of String)(If(Directory.Exists(carpeta), Directory.GetFiles(carpeta), {}))
        Ui.Run(imprimir)
        ' Tries 60 times, 500 ms apart, giving about 30 seconds for the PDF to appear.
        For intento = 1 To 60
            Threading.Thread.Sleep(500)
            If Not Directory.Exists(carpeta) Then Continue For
            For Each fichero In Directory.GetFiles(carpeta, "*.pdf").Where(Function(f) Not antes.Contains(f))
                ' pdftotext with -layout writes the text to standard output ("-"), so the lines
                ' keep their spacing for the regexes the callers use.
                Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & fichero & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim texto = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                ' New files that lack marca are skipped, so a PDF printed by something else is not
                ' taken for this one.
                If texto.Contains(marca) Then Return texto
            Next
        Next
        Throw New Exception("No PDF was printed with " & marca)
    End Function

    <Fact>
    Public Sub OptometryFromTheCardWorksOutNearVisionAndPrintsItsTicket()
        TestSession.Login()
        Ui.Messages.Clear()
        Dim cliente As Long
        Ui.Run(Sub()
                   cliente = JobsClientesTests.Cliente("00001", "JUAN", "PEREZ")
                   ' The printer settings the ticket reads. The queue named PDF is the one whose
                   ' files Impreso picks up.
                   STR_IMPRESORA = "PDF" : STR_LINEAS = "41" : STR_COPIAS = "1" : STR_CORTAR = "0" : STR_IMPRIMIR_LOGO = "0"
               End Sub)
        LID_ACTIVIDAD = 3
        Dim cerca = "", filas = -1
        Try
            Cuando(Of FRM_CLIENTES_DETALLE)(Sub(d)
                                                Cuando(Of FRM_CLIENTES_OPTOMETRIA)(Sub(o)
                                                                                       o.TXT_ESFVLI_OPTICA_UD.Text = "-1.5"
                                                                                       o.TXT_ADICION_OPTICA_UD.Text = "2"
                                                                                       o.TXT_ESFVLI_OPTICA_UE.Text = "-3"
                                                                                       o.TXT_ADICION_OPTICA_UE.Text = "2"
                                                                                       o.TXT_CIL_OPTICA_UD.Text = "-0.75"
                                                                                       ' The near-vision spheres are read right after
                                                                                       ' typing, so the sheet must work them out as the
                                                                                       ' fields change. Right eye: -1.5 + 2 = +0.5; left
                                                                                       ' eye: -3 + 2 = -1. The cylinder typed just before
                                                                                       ' does not enter the sum.
                                                                                       cerca = o.TXT_ESFVP_OPTICA_UD.Text & "|" & o.TXT_ESFVP_OPTICA_UE.Text
                                                                                       o.CMD_GUARDAR.PerformClick()
                                                                                   End Sub)
                                                d.TAB_FICHAS.SelectedTab = d.TP_OPTOMETRIA
                                                d.CMD_OPTOMETRIA.PerformClick()
                                                filas = d.GRID_OPTOMETRIA.Rows.Count
                                                d.CMD_SALIR.PerformClick()
                                            End Sub)
            Ui.Run(Sub() Forms.FRM_CLIENTES_DETALLE.Ficha(1, cliente))
        Finally
            LID_ACTIVIDAD = 0
        End Try
        Assert.Equal("+0.5|-1", cerca)
        Assert.Equal(1, filas)

        ' opened again from its grid, its ticket is printed
        Dim id As Long
        ' The id of the sheet just saved, so it can be reopened directly.
        Ui.Run(Sub() id = LNG_SCALAR("SELECT ID FROM TBL_CLIENTES_OPTOMETRIA WHERE ELIMINADO = 0 AND ID_CLIENTE = " & cliente))
        Cuando(Of FRM_CLIENTES_OPTOMETRIA)(Sub(o)
                                               o.ImprimirTicketToolStripMenuItem.PerformClick()
                                               o.CMD_SALIR.PerformClick()
                                           End Sub)
        ' Impreso waits for the PDF that carries the sheet's heading, printed from the sheet
        ' reopened by its id.
        Dim texto = Impreso("FICHA DE OPTOMETRIA", Sub() Forms.FRM_CLIENTES_OPTOMETRIA.Ficha(1, cliente, id))
        Assert.Contains("NOMBRE: JUAN PEREZ", texto)
        ' In these patterns " +" matches one or more spaces, so the column spacing of the layout
        ' text does not matter. In the next pattern "\+" is the literal plus sign of +0.5.
        Assert.Matches("CILINDRO: +-0.75", texto)
        Assert.Matches("V.CERCA: +\+0.5", texto)
    End Sub

    <Fact>
    Public Sub ContactLensSheetIsSavedAndShownInItsA4Report()
        TestSession.Login()
        Dim cliente As Long
        Ui.Run(Sub() cliente = JobsClientesTests.Cliente("00001", "ELENA", "SANZ"))
        Dim informe As New List(Of String)
        ' The lower-case type name is the same class as FRM_CLIENTES_LENTILLAS below, since Visual
        ' Basic ignores case in names.
        Cuando(Of FRM_CLIENTES_lentillas)(Sub(l)
                                              l.TXT_MARCA.Text = "ACUVUE OASYS"
                                              l.TXT_ESFERA_UD.Text = "-2.25"
                                              l.TXT_RADIO_UD.Text = "8.4"
                                              ' The report's callback must be in place before the
                                              ' A4 menu item opens FRM_REPORTS. The report must
                                              ' show the values typed here, including the sphere.
                                              Cuando(Of FRM_REPORTS)(Sub(r)
                                                                         For Each fila As DataGridViewRow In r.GRID_REPORT.Rows
                                                                             informe.Add(fila.Cells("NOMBRE").Value.ToString & "|" & fila.Cells("MARCA").Value.ToString & "|" & fila.Cells("ESFERA_UD").Value.ToString)
                                                                         Next
                                                                         r.CMD_SALIR.PerformClick()
                                                                     End Sub)
                                              l.ImprimirA4ToolStripMenuItem.PerformClick()
                                              ' Saving after printing must update the row that
                                              ' printing created rather than add a second one,
                                              ' which the count below checks.
                                              l.CMD_GUARDAR.PerformClick()
                                          End Sub)
        Ui.Run(Sub() Forms.FRM_CLIENTES_LENTILLAS.Ficha(2, cliente))
        Assert.Equal({"ELENA SANZ|ACUVUE OASYS|-2.25"}, informe.ToArray())
        ' printing saved it once; the later Guardar updated the same row
        Ui.Run(Sub() Assert.Equal(1L, LNG_SCALAR("SELECT COUNT(*) FROM CS_CLIENTES_CONTACTOLOGIA WHERE ID_CLIENTE = " & cliente & " AND ID_USUARIO = " & LID_LOGIN)))
    End Sub

    <Fact>
    Public Sub BonoFromTheCardIsRefusedWithoutTypeThenSavedAndTurnedIntoATicket()
        TestSession.Login()
        Ui.Messages.Clear()
        Dim cliente As Long
        Ui.Run(Sub()
                   cliente = JobsClientesTests.Cliente("00001", "MARTA", "LOPEZ")
                   ' A bono type of 10 visits for 150, the amount expected on the ticket's total.
                   SQL_QUERY("INSERT INTO TBL_AUX_BONOS (ID_USUARIO, NOMBRE, OBSERVACIONES, VISITAS, IMPORTE, ELIMINADO) VALUES (" & LID_LOGIN & ",'BONO 10 SESIONES','PRESOTERAPIA',10,150,0)")
               End Sub)
        Dim bonos = -1, conTicket = ""
        Cuando(Of FRM_CLIENTES_DETALLE)(Sub(d)
                                            Cuando(Of FRM_CLIENTES_BONOS)(Sub(b)
                                                                              ' Saving with no bono chosen gives the
                                                                              ' select-the-bono message.
                                                                              b.CMD_GUARDAR.PerformClick()
                                                                              b.CMB_BONO.SelectedIndex = b.CMB_BONO.FindStringExact("BONO 10 SESIONES")
                                                                              ' Answers yes to the question and "1" to the input
                                                                              ' box that ticket creation raises. The invoice card
                                                                              ' that then opens is closed at once.
                                                                              Ui.OnMessage(Function(t) DialogResult.Yes)
                                                                              Responder("1")
                                                                              Cuando(Of FRM_FACTURAS_DETALLE)(Sub(t) t.CMD_SALIR.PerformClick())
                                                                              b.CMD_CREAR_TICKET.PerformClick()
                                                                          End Sub)
                                            d.TAB_FICHAS.SelectedTab = d.TP_BONOS
                                            d.CMD_NUEVO_BONO.PerformClick()
                                            bonos = d.GRID_BONOS.Rows.Count
                                            ' ID_F shows 1 once the bono has been turned into a
                                            ' ticket.
                                            conTicket = d.GRID_BONOS.Rows(0).Cells("NOMBRE").Value.ToString & "|" & d.GRID_BONOS.Rows(0).Cells("ID_F").Value.ToString
                                            d.CMD_SALIR.PerformClick()
                                        End Sub)
        Ui.Run(Sub() Forms.FRM_CLIENTES_DETALLE.Ficha(1, cliente))
        Assert.Contains(Ui.Messages, Function(m) m.Contains("DEBE SELECCIONAR EL BONO ANTES DE CONTINUAR"))
        Assert.Contains(Ui.Messages, Function(m) m.Contains("TICKET CREADO CORRECTAMENTE A PARTIR DEL BONO"))
        Assert.Equal(1, bonos)
        Assert.Equal("BONO 10 SESIONES|1", conTicket)
        Ui.Run(Sub()
                   Dim ticket = DB_DATATABLE_UI("SELECT A.CLIENTE, A.TIPO, B.DESCRIPCION, B.EMPLEADO, C.TOTAL FROM TBL_FACTURAS_CABECERAS A INNER JOIN TBL_FACTURAS_LINEAS B ON A.ID = B.ID_FACTURA INNER JOIN TBL_FACTURAS_TOTALES C ON A.ID = C.ID_FACTURA WHERE A.ID_USUARIO = " & LID_LOGIN)
                   Assert.Equal(1, ticket.Rows.Count)
                   ' Decimal and Double values are turned into Double before CStr, so an amount
                   ' such as 150 is written without the stored decimals.
                   Assert.Equal(cliente & "|2|BONO 10 SESIONES|1|150", String.Join("|", ticket.Rows(0).ItemArray.Select(Function(v) CStr(If(TypeOf v Is Decimal Or TypeOf v Is Double, CDbl(v), v)))))
               End Sub)
    End Sub

    <Fact>
    Public Sub PointsRedeemedFromTheCardAreListedAndTheRedemptionCancelled()
        TestSession.Login()
        Ui.Messages.Clear()
        Dim cliente As Long
        Ui.Run(Sub()
                   cliente = JobsClientesTests.Cliente("00001", "EVA", "SANZ")
                   ' The client's PUNTOS column is set to 1 before the points tab is used.
                   SQL_QUERY("UPDATE TBL_CLIENTES SET PUNTOS = 1 WHERE ID = " & cliente)
                   ' a ticket of 50 € of the client and the 100 points it earned, as the sale saves them
                   SQL_QUERY("INSERT INTO TBL_FACTURAS_CABECERAS (ID_USUARIO, NUMERO, FECHA, CLIENTE, TIPO, FPAGO, DEUDA, ELIMINADO) VALUES (" & LID_LOGIN & ",'00000001'," & SQL_FORMATO(Today.ToShortDateString, 1) & "," & cliente & ",2,1,0,0)")
                   Dim ticket = LNG_SCALAR("SELECT MAX(ID) FROM TBL_FACTURAS_CABECERAS WHERE ID_USUARIO = " & LID_LOGIN)
                   SQL_QUERY("INSERT INTO TBL_FACTURAS_TOTALES (ID_USUARIO, ID_FACTURA, SUMA, TOTAL) VALUES (" & LID_LOGIN & "," & ticket & ",50,50)")
                   SQL_QUERY("INSERT INTO TBL_CLIENTES_PUNTOS (ID_USUARIO, ID_FACTURA, FECHA, PUNTOS, PUNTOS_USADOS, USADOS, CANJEO, ELIMINADO) VALUES (" & LID_LOGIN & "," & ticket & "," & SQL_FORMATO(Today.ToShortDateString, 1) & ",100,0,0,0,0)")
                   ' and 100 points of the same ticket earned more than a year ago, out of their validity
                   SQL_QUERY("INSERT INTO TBL_CLIENTES_PUNTOS (ID_USUARIO, ID_FACTURA, FECHA, PUNTOS, PUNTOS_USADOS, USADOS, CANJEO, ELIMINADO) VALUES (" & LID_LOGIN & "," & ticket & "," & SQL_FORMATO(Today.AddDays(-400).ToShortDateString, 1) & ",100,0,0,0,0)")
               End Sub)
        ' Points on, with a validity of 365 days, so the row dated 400 days ago has expired and
        ' only 100 points are valid.
        BLN_PUNTOS = True : LNG_VALIDEZ = 365
        Dim canjeados = "", anulados = ""
        Cuando(Of FRM_CLIENTES_DETALLE)(Sub(d)
                                            d.TAB_FICHAS.SelectedTab = d.TP_PUNTOS
                                            ' Lets the tab's loading run before the buttons are
                                            ' pressed.
                                            Application.DoEvents()
                                            ' more than the valid points is refused
                                            d.TXT_PUNTOS.Text = "150"
                                            ' 150 is over the 100 valid points, so it is refused.
                                            ' This is the first message of the test, which
                                            ' Ui.Messages.First checks.
                                            Evento(d.CMD_CANJEAR, "OnClick")
                                            d.TXT_PUNTOS.Text = "30"
                                            Evento(d.CMD_CANJEAR, "OnClick")
                                            ' After redeeming 30 the grid lists two rows, the
                                            ' first holding -30 in column 3. The total is 100 - 30
                                            ' = 70; the expired 100 are not counted.
                                            canjeados = d.GRID_PUNTOS.Rows.Count & "|" & d.GRID_PUNTOS.Item(3, 0).Value.ToString & "|" & d.TXT_TOTAL_PUNTOS.Text
                                            ' the redemption's delete button, answered yes
                                            Ui.OnMessage(Function(t) DialogResult.Yes)
                                            ' A click on cell (0, 0) of the redemption row hits
                                            ' its delete button, and the question is answered yes.
                                            ' This leaves one row and a total back to 100.
                                            GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(d.GRID_PUNTOS, {New DataGridViewCellEventArgs(0, 0)})
                                            anulados = d.GRID_PUNTOS.Rows.Count & "|" & d.TXT_TOTAL_PUNTOS.Text
                                            d.CMD_SALIR.PerformClick()
                                        End Sub)
        Ui.Run(Sub() Forms.FRM_CLIENTES_DETALLE.Ficha(1, cliente))
        Assert.Equal("NO PUEDE CANJEAR MAS PUNTOS DE LOS QUE TIENE EL CLIENTE ACTUALMENTE", Ui.Messages.First())
        Assert.Equal("2|-30|70", canjeados)
        Assert.Equal("1|100", anulados)

        ' 20 points redeemed on a ticket tab of the client, as the sales screen opens one: listed as her redemption
        Dim restantes = ""
        Ui.Run(Sub()
                   ' The client combo list is filled before the tab is built.
                   LLENAR_COMBO_CLIENTES(New ComboBox, INT_ACCIONES.AÑADIR, True)
                   Dim hoja As New Form
                   Dim tp As New TP_PRINCIPAL With {.CLIENTE = cliente}
                   hoja.Controls.Add(tp)
                   hoja.Show()
                   ' The tab is ready once its client combo has selected the client given through
                   ' CLIENTE.
                   Esperar(Function() COMBO_FORMATO(tp.CMB_CLIENTE) = cliente.ToString)
                   tp.TXT_CANJEAR.Text = "20"
                   tp.CMD_CANJEAR.PerformClick()
                   restantes = tp.TXT_PUNTOS.Text
                   hoja.Dispose()
               End Sub)
        ' The redemption is stored as a row with CANJEO 1 and -20 points.
        Assert.Equal(1L, LNG_SCALAR("SELECT COUNT(*) FROM CS_CLIENTES_PUNTOS WHERE CANJEO = 1 AND PUNTOS = -20 AND ID_CLIENTE = " & cliente))
        ' The 30 were cancelled above, so the valid 100 less these 20 leaves 80, formatted as the
        ' tab shows it.
        Assert.Equal(STR_FORMATO("80", 7, 2), restantes)
    End Sub

    ' Answers the next save dialog (Mono's file dialog form) with the path.
    Private Shared Sub GuardarComo(ruta As String)
        Ui.OnShown(Of Form)(Sub(dialogo)
                                ' Forms of any other type are passed over and the helper registers
                                ' itself again until the dialog form appears.
                                If dialogo.GetType().Name <> "DialogForm" Then GuardarComo(ruta) : Return
                                Dim privado = BindingFlags.NonPublic Or BindingFlags.Instance
                                ' The dialog form's private owner field holds the FileDialog. The
                                ' file name box and the save button are reached through
                                ' FileDialog's private fields, so this depends on those internals.
                                Dim fd = dialogo.GetType().GetField("owner", privado).GetValue(dialogo)
                                CType(GetType(FileDialog).GetField("fileNameComboBox", privado).GetValue(fd), ComboBox).Text = ruta
                                CType(GetType(FileDialog).GetField("openSaveButton", privado).GetValue(fd), Button).PerformClick()
                            End Sub)
    End Sub

    <Fact>
    Public Sub ClientListingAndGoogleContactsExportHoldTheAccountsLiveClients()
        TestSession.Login()
        Ui.Messages.Clear()
        ' The database name is part of the file name, so runs against different databases write
        ' different files.
        Dim ruta = Path.Combine(Path.GetTempPath(), "contactos_" & STR_BD & ".csv")
        Dim listado As New List(Of String)
        Ui.Run(Sub()
                   SQL_QUERY("INSERT INTO TBL_AUX_PROVINCIAS (ID_USUARIO, PROVINCIA, ELIMINADO) VALUES (" & LID_LOGIN & ",'MURCIA',0)")
                   SQL_QUERY("INSERT INTO TBL_AUX_POBLACIONES (ID_USUARIO, ID_PROVINCIA, POBLACION, CODIGO_POSTAL, ELIMINADO) VALUES (" & LID_LOGIN & "," & LNG_SCALAR("SELECT MAX(ID) FROM TBL_AUX_PROVINCIAS") & ",'ALHAMA','30840',0)")
                   Dim ana = Cliente("00001", "ANA", "GIL")
                   ' The address holds a comma. It comes out as a period in both address fields of
                   ' the export, as the EndsWith check below shows.
                   SQL_QUERY("UPDATE TBL_CLIENTES SET ID_POBLACION = " & LNG_SCALAR("SELECT MAX(ID) FROM TBL_AUX_POBLACIONES") & ", EMAIL = 'ana@example.com', MOVIL = '600000001', DOMICILIO = 'CALLE LUNA, 3' WHERE ID = " & ana)
                   ' A deleted client, which neither the listing nor the export may include.
                   SQL_QUERY("UPDATE TBL_CLIENTES SET ELIMINADO = 1 WHERE ID = " & Cliente("00002", "LUIS", "BAJA"))
                   Dim main = Principal()
                   main.ClientesToolStripMenuItem.PerformClick()
                   Dim f = Forms.FRM_CLIENTES
                   ' Registered before the listing menu item opens FRM_REPORTS, and GuardarComo
                   ' before the export asks where to save.
                   Cuando(Of FRM_REPORTS)(Sub(r)
                                              For Each fila As DataGridViewRow In r.GRID_REPORT.Rows
                                                  listado.Add(fila.Cells("NOMBRE").Value.ToString)
                                              Next
                                              r.CMD_SALIR.PerformClick()
                                          End Sub)
                   f.ListadoDeClientesToolStripMenuItem.PerformClick()
                   GuardarComo(ruta)
                   f.ExportarClientesACSVGoogleContactsToolStripMenuItem1.PerformClick()
                   f.CMD_SALIR.PerformClick()
                   main.Dispose()
               End Sub)
        Assert.Equal({"ANA GIL"}, listado.ToArray())
        ' Blank lines are dropped, which leaves the header and one line for each live client.
        Dim lineas = File.ReadAllLines(ruta).Where(Function(l) l <> "").ToArray()
        File.Delete(ruta)
        Assert.Equal(2, lineas.Length)
        Assert.StartsWith("Name,Given Name,", lineas(0))
        Assert.StartsWith("ANA GIL,ANA GIL,", lineas(1))
        Assert.EndsWith(",* My Contacts,* Home,ana@example.com,Mobile,600000001,Work,,Home,""CALLE LUNA. 3"",CALLE LUNA. 3,ALHAMA,,MURCIA,30840,,", lineas(1))
        ' The closing message names the path the file was written to.
        Assert.Contains(Ui.Messages, Function(m) m.Contains("SE HA CREADO EL FICHERO DE EXPORTACION EN " & ruta))
    End Sub
End Class
