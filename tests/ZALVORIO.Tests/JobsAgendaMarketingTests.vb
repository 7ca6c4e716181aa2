' The agenda, marketing and company jobs: each driven through the
' program's own forms as its menus and buttons open them, against the stand-ins of stubs/.
Imports System.IO
Imports System.Reflection

Public Class JobsAgendaMarketingTests
    ''' <summary>
    ''' Gives the tests the program's default form instances, the same ones its menus and buttons
    ''' open, so a form opened by a click can be read back through it (for example Forms.FRM_SMS
    ''' after main.CMD_SMS).
    ''' </summary>
    Private Shared ReadOnly Property Forms As Global.ZALVORIO.My.MyProject.MyForms
        Get
            Return Global.ZALVORIO.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Folder where sent SMS and mail are read back, in its "sms" and "mail" subfolders. When
    ''' ZALVORIO_STUBS_DATA is unset, If() falls back to /tmp/zalvorio-stubs.
    ''' </summary>
    Private Shared ReadOnly DATOS As String = If(Environment.GetEnvironmentVariable("ZALVORIO_STUBS_DATA"), "/tmp/zalvorio-stubs")

    ' Drives the form once shown, from its own message loop, so that its message boxes get answered.
    Private Shared Sub Cuando(Of T As Form)(accion As Action(Of T))
        ' The handler is passed to Ui.OnShown for forms of type T. BeginInvoke then queues it on
        ' the form's thread, so it runs after the Shown event returns while the dialog's loop is
        ' pumping. Every test calls Cuando before the Ui.Run that opens the form, and nested
        ' Cuando calls are made before the click that opens the inner form.
        Ui.OnShown(Of T)(Sub(f) f.BeginInvoke(New Action(Sub() accion(f))))
    End Sub

    Private Shared Sub Sql(texto As String)
        ' Fails the test when SQL_QUERY returns False, with the statement itself as the failure
        ' message.
        Assert.True(SQL_QUERY(texto), texto)
    End Sub

    ' A 10:00 "TINTE" appointment stored straight in the account's agenda.
    Private Shared Sub Tinte(usuario As Long, dia As Date, tiempo As Integer, empleado As Integer)
        ' Stores a 10:00 appointment for the given account, day, minutes and employee, with
        ' client, bono, location and reminder left at 0 and the row not deleted. The overlap tests
        ' use it to fill a slot. For example, 30 minutes for employee 1 covers 10:00 to 10:30.
        Sql("INSERT INTO TBL_DIETARIO (ID_USUARIO, FECHA, HORA, TIEMPO, DESCRIPCION, EMPLEADO, CLIENTE, ID_BONO, UBICACION, AVISO, ELIMINADO) VALUES (" &
            usuario & "," & SQL_FORMATO(dia.ToShortDateString, 1, 2) & ",'10:00'," & tiempo & ",'TINTE'," & empleado & ",0,0,0,0,0)")
    End Sub

    Private Shared Function Ultimo(tabla As String) As Long
        ' Highest ID of the table for the logged-in account only. The helpers use it to get the
        ' row they just inserted, so it relies on new rows getting the largest ID.
        Return LNG_SCALAR("SELECT MAX(ID) FROM " & tabla & " WHERE ID_USUARIO = " & LID_LOGIN)
    End Function

    ''' <summary>
    ''' Stores a client under code '1' with surname PEREZ, so the screens show "ANA PEREZ". ENVIAR
    ''' starts at 1 and the birth date defaults to 01/01/1900. It returns the new row's ID through
    ''' Ultimo.
    ''' </summary>
    Private Shared Function Cliente(nombre As String, movil As String, Optional email As String = "", Optional nacimiento As String = "01/01/1900") As Long
        Sql("INSERT INTO TBL_CLIENTES (ID_USUARIO, CODIGO, NOMBRE, APELLIDOS, MOVIL, EMAIL, FECHA_NACIMIENTO, ENVIAR, ELIMINADO) VALUES (" &
            LID_LOGIN & ",'1','" & nombre & "','PEREZ','" & movil & "','" & email & "'," & SQL_FORMATO(nacimiento, 1, 2) & ",1,0)")
        Return Ultimo("TBL_CLIENTES")
    End Function

    ' A mobile number no other test sends to, to find its message at the SMS stand-in.
    Private Shared Function Movil() As String
        ' A "6" followed by eight digits, zero-padded. A hash of 1234 gives "600001234", a
        ' nine-digit number.
        Return "6" & (Math.Abs(Guid.NewGuid().GetHashCode()) Mod 100000000).ToString("00000000")
    End Function

    Private Shared Function SmsRecibido(destino As String) As String
        ' Reads every file in the sms folder and keeps the one that names this number after
        ' "destino: ". Single fails the test when no file matches or when more than one does,
        ' which is why each recipient gets a number from Movil.
        Return Directory.GetFiles(Path.Combine(DATOS, "sms")).Select(Function(f) File.ReadAllText(f)) _
            .Single(Function(t) t.Contains("destino: " & destino))
    End Function

    ' The paid SMS account of the stand-in, as FRM_MAIN.CARGAR_INICIO reads it at the start.
    Private Shared Sub Premium()
        ' Sets the premium SMS type, its credentials and the sender in the globals. It then reads
        ' the credit through CONSULTAR_CREDITO, so it must run before any form that sends.
        INT_TIPO_SMS = TIPO_SMS.PREMIUM
        STR_USUARIO_SMS = "zalvorio" : STR_PASSWORD_SMS = "zalvorio" : STR_REMITENTE_SMS = "CENTRO"
        LNG_CREDITO = CONSULTAR_CREDITO()
    End Sub

    ' ---------------------------------------------------------------- K. Marketing

    <Fact>
    Public Sub LaFelicitacionDeCumpleañosSeEnviaYSeGuardaEnLaFilaDeLaCuenta()
        TestSession.Login()
        ' another account's settings row comes first, so this account's row is not ID 1
        Sql("INSERT INTO TBL_AUX_SMS (ID_USUARIO, MENSAJE_CUMPLE, AVISO_CUMPLE) VALUES (" & LID_LOGIN + 1 & ",'OTRA CUENTA',0)")
        ' This account's row holds the SMS credentials with TIPO_ENVIO 1 and AVISO_CUMPLE 0. The
        ' final asserts then show that the form's save switched the reminder on.
        Sql("INSERT INTO TBL_AUX_SMS (ID_USUARIO, USUARIO, CONTRASEÑA, REMITENTE, TIPO_ENVIO, AVISO_CUMPLE) VALUES (" & LID_LOGIN & ",'zalvorio','zalvorio','CENTRO',1,0)")
        Dim numero = Movil()
        ' Born today in 1980, ANA is the only client listed; LUIS, born tomorrow, is not. 1980 is
        ' a leap year, so New Date still builds on 29 February.
        Dim idCliente = Cliente("ANA", numero, "", New Date(1980, Today.Month, Today.Day).ToShortDateString)
        Cliente("LUIS", Movil(), "", New Date(1980, Today.Month, Today.Day).AddDays(1).ToShortDateString)
        ' -1 remains if the handler never ran, so the assert below fails instead of passing by
        ' chance.
        Dim clientes As Integer = -1
        Cuando(Of FRM_CLIENTES_CUMPLEAÑOS)(Sub(f)
                                               clientes = f.GRID_CLIENTES.RowCount
                                               ' @CLIENTE is replaced by the client's name per
                                               ' message, giving "FELICIDADES ANA". CHK_AVISOS is
                                               ' what CMD_GUARDAR stores as AVISO_CUMPLE.
                                               f.TXT_MENSAJE.Text = "FELICIDADES @CLIENTE"
                                               f.CHK_AVISOS.Checked = True
                                               f.CMD_ENVIAR.PerformClick()
                                               f.CMD_GUARDAR.PerformClick()
                                           End Sub)
        ' Premium runs inside the same Ui.Run, before ShowDialog, so the form opens with a paid
        ' account and credit set. The Cuando handler above then fills and sends it.
        Ui.Run(Sub()
                   Premium()
                   Forms.FRM_CLIENTES_CUMPLEAÑOS.ShowDialog()
               End Sub)

        Assert.Equal(1, clientes)
        Assert.Contains("mensaje: FELICIDADES ANA", SmsRecibido(numero))
        Assert.Equal("FELICIDADES ANA", STR_SCALAR("SELECT MENSAJE FROM TBL_SMS_HISTORIAL WHERE ID_USUARIO = " & LID_LOGIN))
        ' Once greeted, the client's ENVIAR flag is expected to drop to 0.
        Assert.Equal(0L, LNG_SCALAR("SELECT CAST(ENVIAR AS BIGINT) FROM TBL_CLIENTES WHERE ID = " & idCliente))
        ' what the start reads before it offers the birthday greetings (FRM_MAIN.CARGAR_INICIO)
        Assert.Equal(1L, LNG_SCALAR("SELECT CAST(AVISO_CUMPLE AS BIGINT) FROM TBL_AUX_SMS WHERE ID_USUARIO = " & LID_LOGIN))
        Assert.Equal("FELICIDADES @CLIENTE", STR_SCALAR("SELECT MENSAJE_CUMPLE FROM TBL_AUX_SMS WHERE ID_USUARIO = " & LID_LOGIN))
        ' The other account's row keeps its message, so the save must pick its row by ID_USUARIO
        ' and not by position.
        Assert.Equal("OTRA CUENTA", STR_SCALAR("SELECT MENSAJE_CUMPLE FROM TBL_AUX_SMS WHERE ID_USUARIO = " & LID_LOGIN + 1))
    End Sub

    <Fact>
    Public Sub UnaCampañaSmsLlegaALosClientesAsignadosYQuedaEnElHistorial()
        TestSession.Login()
        ' Two distinct numbers, so SmsRecibido can find each recipient's file on its own.
        Dim numeros = {Movil(), Movil()}
        Cliente("ANA", numeros(0))
        Cliente("LUIS", numeros(1))
        Dim main As FRM_MAIN = Nothing
        Ui.Run(Sub()
                   Premium()
                   ' The clicks below run one after another inside Ui.Run. CMD_SMS returns before
                   ' FRM_SMS is used, so the test works the default instance directly without
                   ' Cuando.
                   main = TestSession.Principal()
                   main.CMD_SMS.PerformClick()
                   Dim f = Forms.FRM_SMS
                   f.CMD_BUSCAR.PerformClick()
                   ' CMD_BUSCAR with no filter lists both clients stored above.
                   Assert.Equal(2, f.GRID_CLIENTES.RowCount)
                   ' Selecting every row and assigning moves both into GRID_ASIGNADOS, the list
                   ' the send goes to.
                   f.GRID_CLIENTES.SelectAll()
                   f.CMD_ASIGNAR.PerformClick()
                   Assert.Equal(2, f.GRID_ASIGNADOS.RowCount)
                   f.TXT_MENSAJE.Text = "OFERTA DE PRIMAVERA"
                   f.CMD_ENVIAR.PerformClick()
                   f.CMD_SALIR.PerformClick()
                   ' The main form is disposed so that the next Ui.Run in the run starts from a
                   ' fresh one.
                   main.Dispose()
               End Sub)

        For Each numero In numeros
            Assert.Contains("mensaje: OFERTA DE PRIMAVERA", SmsRecibido(numero))
        Next
        ' One history row per recipient, each with RESPUESTA 'ENVIO CORRECTO'.
        Assert.Equal(2L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_SMS_HISTORIAL WHERE MENSAJE = 'OFERTA DE PRIMAVERA' AND RESPUESTA = 'ENVIO CORRECTO' AND ID_USUARIO = " & LID_LOGIN))
    End Sub

    <Fact>
    Public Sub LaCuentaSmsSeConfiguraDesdeElEnvioSueltoQueLuegoSaleEnElHistorial()
        TestSession.Login()
        ' No SMS type and no credit at the start, so the account has to be configured from the
        ' single-send form itself.
        INT_TIPO_SMS = 0 : LNG_CREDITO = 0
        Dim numero = Movil()
        ' Order inside the handler: CMD_CONFIGURACION opens the settings form, which the next
        ' Cuando fills and saves. Only after it closes are the message typed and sent.
        Cuando(Of FRM_AUX_SMS)(Sub(f)
                                   f.CMD_CONFIGURACION.PerformClick()
                                   f.TXT_MENSAJE.Text = "SU PEDIDO HA LLEGADO"
                                   f.CMD_ENVIAR.PerformClick()
                               End Sub)
        Cuando(Of FRM_SMS_CONFIGURACION)(Sub(c)
                                             c.RB_PREMIUM.Checked = True
                                             c.TXT_USUARIO.Text = "zalvorio"
                                             c.TXT_PASSWORD.Text = "zalvorio"
                                             c.TXT_REMITENTE.Text = "CENTRO"
                                             c.CMD_GUARDAR.PerformClick()
                                         End Sub)
        ' FICHA opens the single-send form for this number. Both handlers above run from it.
        Ui.Run(Sub() Forms.FRM_AUX_SMS.FICHA(numero))

        ' USUARIO, REMITENTE and TIPO_ENVIO are joined into one string. TIPO_ENVIO 1 is what the
        ' premium choice stores, as the row of the birthday test also shows.
        Assert.Equal("zalvorio|CENTRO|1", STR_SCALAR("SELECT USUARIO + '|' + REMITENTE + '|' + CAST(TIPO_ENVIO AS NVARCHAR) FROM TBL_AUX_SMS WHERE ID_USUARIO = " & LID_LOGIN))
        Assert.Contains("mensaje: SU PEDIDO HA LLEGADO", SmsRecibido(numero))

        ' the history of the settings screen, its delivery status and its clearing
        Dim filas As Integer = -1, estado As String = Nothing, quedan As Integer = -1
        ' The settings screen is opened again on its own to check its history grid.
        Cuando(Of FRM_SMS_CONFIGURACION)(Sub(c)
                                             filas = c.GRID_HISTORIAL.RowCount
                                             c.GRID_HISTORIAL.CurrentCell = c.GRID_HISTORIAL.Rows(0).Cells("FECHA")
                                             Dim antes = Ui.Messages.Count
                                             ' DataGridView has no public double-click, so the
                                             ' protected OnDoubleClick is invoked by reflection on
                                             ' the current FECHA cell.
                                             GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c.GRID_HISTORIAL, {EventArgs.Empty})
                                             ' Only the messages after the count taken before the
                                             ' double-click are kept. Single requires exactly one,
                                             ' the delivery status, which must name the number.
                                             estado = Ui.Messages.Skip(antes).Single()
                                             ' CMD_HISTORIAL clears the history after a
                                             ' confirmation, which OnMessage below answers with
                                             ' Yes.
                                             c.CMD_HISTORIAL.PerformClick()
                                             quedan = c.GRID_HISTORIAL.RowCount
                                             c.CMD_SALIR.PerformClick()
                                         End Sub)
        ' Every message box of the next run gets Yes.
        Ui.OnMessage(Function(t) DialogResult.Yes)
        Ui.Run(Sub() Forms.FRM_SMS_CONFIGURACION.ShowDialog())
        Assert.Equal(1, filas)
        Assert.Contains(numero, estado)
        Assert.Equal(0, quedan)
    End Sub

    <Fact>
    Public Sub UnEmailSueltoSaleConLaCuentaDeCorreoConfigurada()
        TestSession.Login()
        INT_TIPO_SMS = 0
        ' The recipient address is built from the database name, so each database sends to its own
        ' address.
        Dim para = STR_BD.ToLower() & "@example.com"
        Cuando(Of FRM_AUX_EMAIL)(Sub(f)
                                     f.CMD_CONFIGURACION.PerformClick()
                                     f.TXT_ASUNTO.Text = "SUS GAFAS"
                                     f.TXT_MENSAJE.Text = "YA PUEDE RECOGER SUS GAFAS"
                                     f.CMD_ENVIAR_2.PerformClick()
                                 End Sub)
        Cuando(Of FRM_SMS_CONFIGURACION)(Sub(c)
                                             ' Choosing RB_EMAIL is stored as TIPO_ENVIO 3, which
                                             ' is asserted below.
                                             c.RB_EMAIL.Checked = True
                                             c.TXT_EMAIL_U.Text = "tienda@example.com"
                                             c.TXT_EMAIL_P.Text = "zalvorio"
                                             c.CMD_GUARDAR.PerformClick()
                                         End Sub)
        Ui.Run(Sub() Forms.FRM_AUX_EMAIL.FICHA(para))

        Assert.Contains("MENSAJE ENVIADO CON ÉXITO", Ui.Messages)
        ' The mail file is found by its X-Envelope-To header. Single fails when none or more than
        ' one went to this address.
        Dim correo = Directory.GetFiles(Path.Combine(DATOS, "mail")).Select(Function(f) File.ReadAllText(f)) _
            .Single(Function(t) t.Contains("X-Envelope-To: " & para))
        Assert.Contains("Subject: SUS GAFAS", correo)
        Assert.Contains("YA PUEDE RECOGER SUS GAFAS", correo)
        Assert.Equal(3L, LNG_SCALAR("SELECT TIPO_ENVIO FROM TBL_AUX_SMS WHERE ID_USUARIO = " & LID_LOGIN))
        ' Exactly one history row for this recipient.
        Assert.Equal(1L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_EMAIL_HISTORICO WHERE PARA = '" & para & "'"))
    End Sub

    <Fact>
    Public Sub UnaCampañaDeVentaCruzadaPorFamiliaSaleEnLosTicketsDeEsaFamilia()
        TestSession.Login()
        ' Company row whose ID is the account's own ID, with the name CENTRO.
        Sql("INSERT INTO TBL_DATOS_CONTROL (ID, NOMBRE, ELIMINADO) VALUES (" & LID_LOGIN & ",'CENTRO',0)")
        ' Two products of the same brand, in families CABELLO and PIEL, so only one of them
        ' matches the campaign.
        Sql("INSERT INTO TBL_REFERENCIAS (ID_USUARIO, ID_GRUPO, CODIGO, DESCRIPCION, GRUPO, MARCA, PVP, ELIMINADO) VALUES (" & LID_LOGIN & ",0,'0000001','CHAMPU','CABELLO','SOL',20,0)")
        Sql("INSERT INTO TBL_REFERENCIAS (ID_USUARIO, ID_GRUPO, CODIGO, DESCRIPCION, GRUPO, MARCA, PVP, ELIMINADO) VALUES (" & LID_LOGIN & ",0,'0000002','CREMA','PIEL','SOL',20,0)")
        Dim idTicket As Long
        ' Two tickets for today, numbered 00000001 and 00000002, each with one line for product
        ' 0000001 or 0000002 and totals of 20. After the loop, idTicket holds the second ticket,
        ' so the CABELLO ticket is idTicket - 1.
        For Each referencia In {1, 2}
            Sql("INSERT INTO TBL_FACTURAS_CABECERAS (ID_USUARIO, NUMERO, FECHA, CLIENTE, TIPO, FPAGO, DEUDA, ELIMINADO) VALUES (" &
                LID_LOGIN & ",'0000000" & referencia & "'," & SQL_FORMATO(Today.ToShortDateString, 1, 2) & ",0,2,1,0,0)")
            idTicket = Ultimo("TBL_FACTURAS_CABECERAS")
            ' The line's product ID is looked up by its code within this account.
            Sql("INSERT INTO TBL_FACTURAS_LINEAS (ID_USUARIO, ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, ELIMINADO) VALUES (" &
                LID_LOGIN & "," & idTicket & "," & LNG_SCALAR("SELECT ID FROM TBL_REFERENCIAS WHERE CODIGO = '000000" & referencia & "' AND ID_USUARIO = " & LID_LOGIN) & ",'000000" & referencia & "','X',1,20,1,0,0)")
            Sql("INSERT INTO TBL_FACTURAS_TOTALES (ID_USUARIO, ID_FACTURA, SUMA, TOTAL) VALUES (" & LID_LOGIN & "," & idTicket & ",20,20)")
        Next

        Dim valor As Object = Nothing, tickets As Integer = -1
        ' Campaign by family: CABELLO, an amount of 10 and the footer message, saved from the
        ' detail form.
        Cuando(Of FRM_VENTACRUZADA_DETALLE)(Sub(d)
                                                d.TXT_NOMBRE.Text = "CUIDA TU PELO"
                                                d.CMB_TIPO.Text = "GRUPO/FAMILIA"
                                                d.CMB_FAMILIA.Text = "CABELLO"
                                                d.TXT_IMPORTE.Text = "10"
                                                d.TXT_MENSAJE.Text = "PRUEBE NUESTRA MASCARILLA"
                                                d.CMD_GUARDAR.PerformClick()
                                            End Sub)
        Ui.Run(Sub()
                   Dim main = TestSession.Principal()
                   ' Menu path as in the program: Clientes opens FRM_CLIENTES, and its
                   ' VentaCruzada item opens FRM_VENTACRUZADA. The list handler is registered
                   ' before that click. Its CMD_NUEVO opens the detail form handled by the Cuando
                   ' above.
                   main.ClientesToolStripMenuItem.PerformClick()
                   Ui.OnShown(Of FRM_VENTACRUZADA)(Sub(v) v.BeginInvoke(New Action(Sub()
                                                                                         v.CMD_NUEVO.PerformClick()
                                                                                         ' The list's first row is read after the new
                                                                                         ' campaign is saved. For a family campaign, VALOR is
                                                                                         ' expected to show the family name.
                                                                                         valor = v.GRID_VENTA_CRUZADA.Rows(0).Cells("VALOR").Value
                                                                                         v.CMD_SALIR.PerformClick()
                                                                                     End Sub)))
                   Forms.FRM_CLIENTES.VentaCruzadaToolStripMenuItem.PerformClick()
                   Forms.FRM_CLIENTES.Dispose()
                   main.Dispose()
               End Sub)
        Assert.Equal("CABELLO", valor)

        ' the campaign's record lists the tickets whose footer carries its message (MOD_REPORTS reads the same view)
        Dim idCampaña = Ultimo("TBL_MARKETING_VENTACRUZADA")
        ' The print view lists only the first ticket, the one with the CABELLO product. The PIEL
        ' ticket is left out.
        Assert.Equal(idTicket - 1, LNG_SCALAR("SELECT ID_FACTURA FROM CS_VENTACRUZADA_IMPRIMIR WHERE ID_VC = " & idCampaña & " AND ID_USUARIO = " & LID_LOGIN))
        ' The campaign reopened with Ficha(1, id) lists its one matching ticket, then is deleted.
        ' The confirmation gets Yes from OnMessage.
        Cuando(Of FRM_VENTACRUZADA_DETALLE)(Sub(d)
                                                tickets = d.GRID_TICKETS.RowCount
                                                d.CMD_ELIMINAR.PerformClick()
                                            End Sub)
        Ui.OnMessage(Function(t) DialogResult.Yes)
        Ui.Run(Sub() Forms.FRM_VENTACRUZADA_DETALLE.Ficha(1, idCampaña))
        Assert.Equal(1, tickets)
        ' After the delete, the campaign no longer appears in CS_MARKETING_VENTACRUZADA for this
        ' account.
        Assert.Equal(0L, LNG_SCALAR("SELECT COUNT(*) FROM CS_MARKETING_VENTACRUZADA WHERE ID_USUARIO = " & LID_LOGIN))
    End Sub
    ' ---------------------------------------------------------------- J. Agenda

    ' A new account of three employees as FRM_EMPRESA's first save leaves it: its agenda's quarter
    ' hours from 09:00 to 20:00, its unassigned room and its holidays come from the templates.
    Private Shared Sub Agenda()
        TestSession.Login(0)
        Cuando(Of FRM_EMPRESA)(Sub(f)
                                   f.TXT_USUARIO.Text = "agenda"
                                   f.TXT_CONTRASEÑA.Text = "agenda" : f.TXT_CONFIRMAR.Text = "agenda"
                                   f.TXT_NOMBRE.Text = "CENTRO" : f.TXT_DNI.Text = "B30000000"
                                   ' Three employees here set the agenda's employee columns. The
                                   ' activity is chosen by its value 2, not by its text.
                                   f.CMB_EMPLEADOS.Text = "3" : f.CMB_ACTIVIDAD.SelectedValue = 2
                                   f.TXT_DOMICILIO.Text = "CALLE MAYOR 1"
                                   f.TXT_CODIGO_POSTAL.Text = "30500" : f.TXT_POBLACION.Text = "MOLINA" : f.TXT_PROVINCIA.Text = "MURCIA"
                                   f.TXT_MOVIL.Text = "600111000" : f.TXT_EMAIL.Text = "centro@example.com"
                                   f.CMD_GUARDAR.PerformClick()
                               End Sub)
        ' Run modal, so the account exists in TBL_DATOS_CONTROL before its ID is read below.
        Ui.Run(Sub() Forms.FRM_EMPRESA.ShowDialog())
        ' what the login then sets
        LID_LOGIN = LNG_SCALAR("SELECT ID FROM TBL_DATOS_CONTROL WHERE USUARIO = 'agenda'") : LID_EMPLEADO = 1
    End Sub

    Private Shared Sub Clientes()
        ' Runs LLENAR_COMBO_CLIENTES once on a new ComboBox on the UI thread. Tests call it after
        ' inserting clients and before opening forms that pick one from CMB_CLIENTE.
        Ui.Run(Sub() LLENAR_COMBO_CLIENTES(New ComboBox, INT_ACCIONES.AÑADIR, True))
    End Sub

    <Fact>
    Public Sub UnaCitaNuevaSeGuardaYSaleEnElDietario()
        Agenda()
        Dim idCliente = Cliente("ANA", "600111222")
        Clientes()
        Cuando(Of FRM_DIETARIO_DETALLE)(Sub(d)
                                            d.TXT_DESCRIPCION.Text = "CORTE"
                                            d.CMB_TIEMPO.Text = "30"
                                            ' The client is picked by its shown text, which is
                                            ' name plus surname, as stored by Cliente.
                                            d.CMB_CLIENTE.SelectedIndex = d.CMB_CLIENTE.FindStringExact("ANA PEREZ")
                                            ' a line typed with a description and no product
                                            JobsVentasTests.Teclear(d.GRID_LINEAS, 3, "TINTE RUBIO")
                                            d.CMD_GUARDAR.PerformClick()
                                        End Sub)
        Dim celdas As String() = Nothing
        Ui.Run(Sub()
                   Dim main = TestSession.Principal()
                   ' CMD_DIETARIO opens the agenda, and its CMD_NUEVA_CITA opens the detail
                   ' handled above. Both run without Cuando because the calls return.
                   main.CMD_DIETARIO.PerformClick()
                   Dim agenda = Forms.FRM_DIETARIO
                   agenda.CMD_NUEVA_CITA.PerformClick()
                   ' Column 0 holds the hour and column 1 employee 1. A 30-minute appointment
                   ' spans two quarter-hour rows, the description in the first and "CTE: " plus
                   ' the client in the next.
                   Dim fila = agenda.GRID_DIETARIO.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "10:00").Index
                   celdas = {CStr(agenda.GRID_DIETARIO.Item(1, fila).Value), CStr(agenda.GRID_DIETARIO.Item(1, fila + 1).Value)}
                   agenda.CMD_SALIR.PerformClick()
                   main.Dispose()
               End Sub)

        Assert.Equal({"CORTE", "CTE: ANA PEREZ"}, celdas)
        ' The booking view returns the client of today's 30-minute appointment.
        Assert.Equal(idCliente, LNG_SCALAR("SELECT CLIENTE FROM CS_DIETARIO_RESERVAS WHERE TIEMPO = 30 AND FECHA = " & SQL_FORMATO(Today.ToShortDateString, 1, 2)))
        Dim cita = Ultimo("TBL_DIETARIO")
        ' The typed line is stored in TBL_DIETARIO_REF under the appointment with the description
        ' only.
        Assert.Equal("TINTE RUBIO", STR_SCALAR("SELECT DESCRIPCION FROM TBL_DIETARIO_REF WHERE ELIMINADO = 0 AND ID_DIETARIO = " & cita))

        ' the appointment reopened with its only line taken out: the stored line is marked deleted
        Cuando(Of FRM_DIETARIO_DETALLE)(Sub(d)
                                            d.GRID_LINEAS.Rows.RemoveAt(0)
                                            d.CMD_GUARDAR.PerformClick()
                                            ' Saving may close the form; CMD_SALIR is clicked only
                                            ' when it is still open.
                                            If Not d.IsDisposed Then d.CMD_SALIR.PerformClick()
                                        End Sub)
        ' Ficha(1, cita) reopens the stored appointment.
        Ui.Run(Sub() Forms.FRM_DIETARIO_DETALLE.Ficha(1, cita))
        ' The removed line is kept but marked ELIMINADO = 1, not deleted.
        Assert.Equal(1L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_DIETARIO_REF WHERE ELIMINADO = 1 AND ID_DIETARIO = " & cita))
    End Sub

    <Fact>
    Public Sub UnaClienteGuardadaEnSuFichaTieneCitaYAnuladaSaleDeVerCitas()
        Agenda()
        Clientes()
        ' Only a name and surname are given; the save is expected to store the client.
        Cuando(Of FRM_CLIENTES_DETALLE)(Sub(d)
                                            d.TXT_NOMBRE.Text = "LUCIA" : d.TXT_APELLIDOS.Text = "SOLER"
                                            d.CMD_GUARDAR.PerformClick()
                                        End Sub)
        ' Opened with 2 and no ID for a new client. The stored client is reopened below with 1 and
        ' its ID.
        Ui.Run(Sub() Forms.FRM_CLIENTES_DETALLE.Ficha(2))
        Dim idCliente = Ultimo("TBL_CLIENTES")
        Dim clienteCita As Object = Nothing
        Dim citas As New List(Of Integer)
        ' Records how many appointments the selection list shows. An empty list is closed;
        ' otherwise the first row is double-clicked through the protected OnDoubleClick to choose
        ' it.
        Dim elegir = Sub(s As FRM_SELECCION)
                         citas.Add(s.GRID.RowCount)
                         If s.GRID.RowCount = 0 Then s.CMD_SALIR.PerformClick() : Return
                         s.GRID.CurrentCell = s.GRID.Rows(0).Cells("DESCRIPCION")
                         GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(s.GRID, {EventArgs.Empty})
                     End Sub
        ' Order matters: the appointment handler is registered before CMD_CITA opens the form, and
        ' each selection handler before its CMD_VER_CITA click.
        Cuando(Of FRM_CLIENTES_DETALLE)(Sub(d)
                                            Cuando(Of FRM_DIETARIO_DETALLE)(Sub(c)
                                                                                ' The appointment form opened from the client's
                                                                                ' record is expected to come preset with that
                                                                                ' client.
                                                                                clienteCita = c.CMB_CLIENTE.SelectedValue
                                                                                c.TXT_DESCRIPCION.Text = "CORTE"
                                                                                c.CMD_GUARDAR.PerformClick()
                                                                                If Not c.IsDisposed Then c.CMD_SALIR.PerformClick()
                                                                            End Sub)
                                            d.CMD_CITA.PerformClick()
                                            ' "Ver citas": the appointment chosen and cancelled ("Eliminar cita"), then the list again
                                            Cuando(Of FRM_SELECCION)(elegir)
                                            d.CMD_VER_CITA.PerformClick()
                                            Cuando(Of FRM_SELECCION)(elegir)
                                            d.CMD_VER_CITA.PerformClick()
                                            d.CMD_SALIR.PerformClick()
                                        End Sub)
        ' The question starting "¿Que desea" gets Cancel and every other message gets Yes. With
        ' the asserts below, this leaves the chosen appointment marked deleted.
        Ui.OnMessage(Function(m) If(m.StartsWith("¿Que desea"), DialogResult.Cancel, DialogResult.Yes))
        Ui.Run(Sub() Forms.FRM_CLIENTES_DETALLE.Ficha(1, idCliente))

        Assert.Equal(idCliente, CLng(clienteCita))
        Assert.Equal(idCliente, LNG_SCALAR("SELECT CLIENTE FROM TBL_DIETARIO WHERE ELIMINADO = 1 AND DESCRIPCION = 'CORTE'"))
        ' The first list shows the one appointment; the second, after the delete, shows none.
        Assert.Equal({1, 0}, citas)
    End Sub

    <Fact>
    Public Sub UnaCitaQuePisaOtraDelMismoEmpleadoSeRechaza()
        Agenda()
        ' Employee 1 is booked from 10:00 to 10:30 today.
        Tinte(LID_LOGIN, Today, 30, 1)
        Clientes()
        ' Cleared so the counts below hold only this loop's messages.
        Ui.Messages.Clear()
        ' Hour, minutes and employee per attempt. 10:00 for 15 minutes with employee 1 overlaps
        ' the booking. 09:45 for 30 minutes runs to 10:15 and overlaps too. 10:00 with employee 2
        ' is free. "1h" is not a number. That gives two clash messages, one time error and one
        ' stored row.
        For Each cita In {"10:00|15|1", "09:45|30|1", "10:00|15|2", "11:00|1h|1"}
            Dim c = cita.Split("|"c)
            Cuando(Of FRM_DIETARIO_DETALLE)(Sub(d)
                                                d.CMB_HORA.Text = c(0)
                                                d.CMB_TIEMPO.Text = c(1)
                                                d.CMB_EMPLEADO.Text = c(2)
                                                d.TXT_DESCRIPCION.Text = "MANICURA"
                                                d.CMD_GUARDAR.PerformClick()
                                                If Not d.IsDisposed Then d.CMD_SALIR.PerformClick()
                                            End Sub)
            Dim dia = Today ' passed ByRef: Today itself would be written back
            ' Opened as a new appointment (2, ID 0) at the attempt's day, hour and employee.
            Ui.Run(Sub() Forms.FRM_DIETARIO_DETALLE.Ficha(2, 0, dia, c(0), CInt(c(2)), 0, 0, False))
        Next

        Assert.Equal(2, Ui.Messages.Where(Function(m) m.Contains("LA HORA Y/O UBICACION YA ESTAN RESERVADAS")).Count)
        Assert.Single(Ui.Messages, Function(m) m.StartsWith("EL CAMPO TIEMPO DEBE SER UN NÚMERO"))
        ' Rows 1 and 2 are the TINTE and the one accepted MANICURA. A refused attempt that had
        ' been stored would have taken ID 2.
        Assert.Equal("TINTE|MANICURA", String.Join("|", Enumerable.Range(0, 2).Select(Function(i) STR_SCALAR("SELECT DESCRIPCION FROM CS_DIETARIO_RESERVAS A INNER JOIN TBL_DIETARIO B ON A.ID = B.ID WHERE B.ID = " & (i + 1)))))
        ' Row 2 belongs to employee 2, the only free attempt.
        Assert.Equal(2L, LNG_SCALAR("SELECT EMPLEADO FROM TBL_DIETARIO WHERE ID = 2"))
    End Sub

    <Fact>
    Public Sub LosEmpleadosFestivosYHorarioDelDietarioSeGuardan()
        Agenda()
        ' 26 December of this year, added as a holiday below.
        Dim festivo = New Date(Today.Year, 12, 26)
        Dim festivos As Integer = -1
        ' Employee 1 is renamed MARTA, the count drops to 2, and employee 1 works 09:00 to 10:00
        ' on today's weekday. The holiday grid count is read after CMD_NUEVO_TICKET and is
        ' expected to be 10.
        Cuando(Of FRM_DIETARIO_EMPLEADOS)(Sub(e)
                                              e.TXT_NOMBRE1.Text = "MARTA"
                                              e.CMB_EMPLEADOS.Text = "2"
                                              e.DTP_INICIO1HORA.Value = Today.AddHours(9)
                                              e.DTP_FINAL2HORA.Value = Today.AddHours(10)
                                              e.CMD_NUEVO_TICKET.PerformClick()
                                              festivos = e.GRID_FESTIVOS.RowCount
                                              e.CMD_GUARDAR.PerformClick()
                                          End Sub)
        Cuando(Of FRM_DIETARIO_FESTIVOS)(Sub(f)
                                             f.DTP_FECHA.Value = festivo
                                             f.TXT_DESCRIPCION.Text = "SAN ESTEBAN"
                                             f.CMD_GUARDAR.PerformClick()
                                         End Sub)
        Dim cabecera As String = Nothing, horas, empleados As Integer, negrita As Boolean, disponible As Boolean
        Ui.Run(Sub()
                   Dim main = TestSession.Principal()
                   main.CMD_DIETARIO.PerformClick()
                   Dim agenda = Forms.FRM_DIETARIO
                   ' Opening the employees form from the agenda and saving rebuilds the agenda.
                   agenda.EmpleadosToolStripMenuItem.PerformClick()
                   cabecera = agenda.GRID_DIETARIO.Columns(1).HeaderText
                   ' Column 0 is the hour, so employee columns are ColumnCount - 1.
                   empleados = agenda.GRID_DIETARIO.ColumnCount - 1
                   ' Quarter hours from 09:00 to 10:00 inclusive: 09:00, 09:15, 09:30, 09:45 and
                   ' 10:00, which makes 5 rows.
                   horas = agenda.GRID_DIETARIO.RowCount
                   negrita = agenda.MC_CALENDARIO.BoldedDates.Contains(festivo)
                   ' the staff schedule: employee 1 available at 09:15 on the day shown
                   agenda.GRID_DIETARIO.ClearSelection()
                   ' Cell (1, 1) is employee 1 at 09:15. The first item of the Acciones menu
                   ' shades the hours the schedule allows, and Gainsboro marks them.
                   agenda.GRID_DIETARIO.Item(1, 1).Selected = True
                   agenda.GRID_DIETARIO.CurrentCell = agenda.GRID_DIETARIO.Item(1, 1)
                   agenda.Acciones.Items(0).PerformClick()
                   disponible = agenda.GRID_DIETARIO.Item(1, 1).Style.BackColor = Drawing.Color.Gainsboro
                   agenda.CMD_SALIR.PerformClick()
                   main.Dispose()
               End Sub)

        Assert.Equal(10, festivos)
        Assert.Equal("MARTA", cabecera)
        Assert.Equal(2, empleados)
        Assert.Equal(5, horas)
        Assert.True(negrita)
        Assert.True(disponible)
        ' opened on the next day, the agenda shades the hours by that weekday's schedule, where employee 1 has none
        Ui.Run(Sub()
                   Dim main = TestSession.Principal()
                   ' Ficha opens the agenda directly on tomorrow, whose weekday has no schedule
                   ' row for employee 1, so 09:15 is not shaded.
                   Forms.FRM_DIETARIO.Ficha(Today.AddDays(1))
                   disponible = Forms.FRM_DIETARIO.GRID_DIETARIO.Item(1, 1).Style.BackColor = Drawing.Color.Gainsboro
                   Forms.FRM_DIETARIO.CMD_SALIR.PerformClick()
                   main.Dispose()
               End Sub)
        Assert.False(disponible)
        Assert.Equal(2L, LNG_SCALAR("SELECT EMPLEADOS FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN))
        Assert.Equal("SAN ESTEBAN", STR_SCALAR("SELECT DESCRIPCION FROM CS_DIETARIO_FESTIVOS WHERE MONTH(FECHA) = 12 AND DAY(FECHA) = 26 AND ID_USUARIO = " & LID_LOGIN))
        ' DIA is the weekday counted from Sunday, so a Monday is stored as 2.
        Assert.Equal(CLng(Weekday(Today, FirstDayOfWeek.Sunday)), LNG_SCALAR("SELECT DIA FROM TBL_DIETARIO_HORARIO WHERE DISPONIBLE = 1 AND EMPLEADO = 1 AND ID_USUARIO = " & LID_LOGIN))

        ' the same hour of work moved an hour later: the agenda's hours move with it
        Cuando(Of FRM_DIETARIO_EMPLEADOS)(Sub(e)
                                              ' The same one hour of work moved to 10:00 to 11:00.
                                              e.DTP_INICIO1HORA.Value = Today.AddHours(10)
                                              e.DTP_FINAL2HORA.Value = Today.AddHours(11)
                                              e.CMD_GUARDAR.PerformClick()
                                          End Sub)
        Ui.Run(Sub()
                   Dim main = TestSession.Principal()
                   main.CMD_DIETARIO.PerformClick()
                   ' Going through the agenda's employees menu again rebuilds the hours table, so
                   ' the earliest hour is checked after this run.
                   Forms.FRM_DIETARIO.EmpleadosToolStripMenuItem.PerformClick()
                   Forms.FRM_DIETARIO.CMD_SALIR.PerformClick()
                   main.Dispose()
               End Sub)
        Assert.Equal("10:00", STR_SCALAR("SELECT MIN(HORA) FROM TBL_DIETARIO_HORAS WHERE ID_USUARIO = " & LID_LOGIN))
    End Sub

    ' Three weekly 15-minute appointments at 10:00 on Mondays with employee 2, as the agenda's
    ' Multicita menu books them; a refused series leaves its form to be closed.
    Private Shared Sub Multicita(idCliente As Long)
        ' Clients are loaded so that CMB_CLIENTE can take the client's ID as its SelectedValue.
        Clientes()
        Cuando(Of FRM_DIETARIO_MULTICITA)(Sub(m)
                                              m.CMB_HORA.Text = "10:00"
                                              m.CMB_CLIENTE.SelectedValue = idCliente
                                              m.TXT_DESCRIPCION.Text = "REHABILITACION"
                                              m.CMB_EMPLEADO.Text = "2"
                                              m.TXT_REPETICIONES.Text = "3"
                                              m.CHK_LUNES.Checked = True
                                              m.CMD_GUARDAR.PerformClick()
                                              ' A refused series leaves the form open, and
                                              ' CMD_SALIR closes it.
                                              If Not m.IsDisposed Then m.CMD_SALIR.PerformClick()
                                          End Sub)
        Ui.Run(Sub()
                   Dim main = TestSession.Principal()
                   main.CMD_DIETARIO.PerformClick()
                   ' The Multicita menu item opens the form handled above. The agenda is then
                   ' closed and the main form disposed.
                   Forms.FRM_DIETARIO.MulticitaToolStripMenuItem.PerformClick()
                   Forms.FRM_DIETARIO.CMD_SALIR.PerformClick()
                   main.Dispose()
               End Sub)
    End Sub

    <Fact>
    Public Sub LaMulticitaReservaLasSemanasPedidasEnElDiaMarcado()
        Agenda()
        Dim idCliente = Cliente("LUIS", "600333444")
        Multicita(idCliente)

        ' Next Monday, or today when today is one. Weekday from Monday gives 1 to 7. Monday gives
        ' (8 - 1) Mod 7 = 0 days and Wednesday gives (8 - 3) Mod 7 = 5 days.
        Dim lunes = Today.AddDays((8 - Weekday(Today, FirstDayOfWeek.Monday)) Mod 7)
        ' The three Mondays, a week apart.
        Dim fechas = Enumerable.Range(0, 3).Select(Function(i) lunes.AddDays(7 * i)).ToArray()
        ' Booking IDs 1 to 3 of this client, with the time of day dropped so that only dates are
        ' compared.
        Dim guardadas = Enumerable.Range(1, 3).Select(Function(i) CDate(STR_SCALAR("SELECT FECHA FROM CS_DIETARIO_RESERVAS WHERE CLIENTE = " & idCliente & " AND ID = " & i)).Date).ToArray()
        Assert.Equal(fechas, guardadas)
        ' Each of the three bookings shows employee 2 and the client's full name.
        Assert.Equal(3L, LNG_SCALAR("SELECT COUNT(*) FROM CS_DIETARIO WHERE EMPLEADO = 2 AND DESCRIPCION = 'REHABILITACION' AND NOM = 'LUIS PEREZ'"))
    End Sub

    <Fact>
    Public Sub UnaMulticitaSobreUnaHoraReservadaSeRechaza()
        Agenda()
        Dim idCliente = Cliente("LUIS", "600333444")
        ' The second Monday of the series (+7), which is booked at 10:00 with employee 2 before
        ' the series is tried.
        Dim ocupado = Today.AddDays((8 - Weekday(Today, FirstDayOfWeek.Monday)) Mod 7 + 7)
        Tinte(LID_LOGIN, ocupado, 15, 2)
        Ui.Messages.Clear()
        Multicita(idCliente)

        ' Exactly one message, naming the clashing date and hour.
        Assert.Equal({"HORA RESERVADA EL DIA: " & ocupado.ToShortDateString & " A LAS: 10:00"}, Ui.Messages.ToArray())
        ' Only the TINTE row remains. The whole series is refused, including the first Monday,
        ' which was free.
        Assert.Equal(1L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_DIETARIO WHERE ID_USUARIO = " & LID_LOGIN))

        ' F2 on the description lists this account's earlier appointments, not another account's
        Tinte(LID_LOGIN + 1, ocupado, 45, 1)
        ' -1 remains if the selection list never opened.
        Dim listadas = -1
        Cuando(Of FRM_DIETARIO_MULTICITA)(Sub(m)
                                              Cuando(Of FRM_SELECCION)(Sub(s)
                                                                           listadas = s.GRID.RowCount
                                                                           s.CMD_SALIR.PerformClick()
                                                                       End Sub)
                                              m.TXT_DESCRIPCION.Text = "TINT"
                                              ' The form's private KeyDown handler is invoked by
                                              ' reflection with F2, after typing "TINT" into the
                                              ' description.
                                              m.GetType().GetMethod("TXT_DESCRIPCION_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m, {m.TXT_DESCRIPCION, New KeyEventArgs(Keys.F2)})
                                              m.CMD_SALIR.PerformClick()
                                          End Sub)
        Ui.Run(Sub() Forms.FRM_DIETARIO_MULTICITA.ShowDialog())
        ' One appointment listed: this account's TINTE, not the one stored for LID_LOGIN + 1.
        Assert.Equal(1, listadas)
    End Sub

    ' ---------------------------------------------------------------- L. Company, configuration, security

    <Fact>
    Public Sub ElIvaSeDaDeAltaSinRepetirValorNiDefectoYFijaElDeFecto()
        TestSession.Login()
        Ui.Messages.Clear()
        Cuando(Of FRM_AUX_IVA)(Sub(f)
                                   f.CMD_SALIR.PerformClick()
                                   ' Value and default flag per attempt. 21 as default and 10
                                   ' without default are stored. 10 as default while 21 holds it,
                                   ' and a second 21, draw the second and third asserted messages.
                                   For Each iva In {"21|1", "10|1", "21|0", "10|0"}
                                       f.CMD_NUEVO.PerformClick()
                                       f.TXT_VALOR.Text = iva.Split("|"c)(0)
                                       f.CHK_DEFECTO.Checked = iva.EndsWith("1")
                                       f.CMD_GUARDAR.PerformClick()
                                   Next
                                   ' the 10 % rate edited to the value of the 21 % one
                                   f.GRID_IVA.CurrentCell = f.GRID_IVA.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("DESCRIPCION").Value.ToString = "10 %").Cells("DESCRIPCION")
                                   GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.GRID_IVA, {EventArgs.Empty})
                                   f.TXT_VALOR.Text = "21"
                                   f.CMD_GUARDAR.PerformClick()
                                   f.CMD_SALIR.PerformClick()
                               End Sub)
        Ui.Run(Sub()
                   Dim main = TestSession.Principal()
                   ' The menu opens FRM_AUX_IVA, which the handler above drives.
                   main.ImpuestosIVAToolStripMenuItem.PerformClick()
                   main.Dispose()
               End Sub)

        Assert.Equal({"DEBE MARCAR 1 REGISTRO COMO DEFECTO", "YA HAY 1 REGISTROS MARCADOS COMO DEFECTO, DESMARQUELO PARA PODER MARCAR OTRO", "YA EXISTE 1 REGISTRO CON ESTE VALOR", "YA EXISTE 1 REGISTRO CON ESTE VALOR"}, Ui.Messages.ToArray())
        ' Neither refused save changed anything: 10 % stays not default and 21 % stays the
        ' default.
        Assert.Equal("10 %|0;21 %|1", String.Join(";", {10, 21}.Select(Function(v) STR_SCALAR("SELECT DESCRIPCION + '|' + CAST(CAST(DEFECTO AS INT) AS NVARCHAR) FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND VALOR = " & v & " AND ID_USUARIO = " & LID_LOGIN))))
        ' The default rate's ID is also kept in LID_IVA_DEFECTO.
        Assert.Equal(LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE VALOR = 21 AND ID_USUARIO = " & LID_LOGIN), LID_IVA_DEFECTO)
    End Sub

    <Fact>
    Public Sub UnBonoSeGuardaConSusReferencias()
        TestSession.Login()
        ' A product priced 40, the only one the bono's line points to.
        Sql("INSERT INTO TBL_REFERENCIAS (ID_USUARIO, ID_GRUPO, CODIGO, DESCRIPCION, IVA, PVP, ELIMINADO) VALUES (" & LID_LOGIN & ",0,'0000001','MASAJE',1,40,0)")
        Dim idReferencia = Ultimo("TBL_REFERENCIAS")
        Cuando(Of FRM_AUX_BONOS)(Sub(b)
                                     b.TXT_NOMBRE.Text = "BONO 5 MASAJES"
                                     b.TXT_IMPORTE.Text = "150"
                                     b.TXT_VISITAS.Text = "5"
                                     ' Cells in the grid's column order: an empty first cell, then
                                     ' the product ID, code, description, quantity 5 and price
                                     ' text.
                                     b.GRID_LINEAS.Rows.Add(Nothing, idReferencia, "0000001", "MASAJE", "5", "40 €")
                                     b.CMD_GUARDAR.PerformClick()
                                 End Sub)
        Dim filas As Integer = -1
        Ui.Run(Sub()
                   Dim main = TestSession.Principal()
                   ' The Bonos menu opens the bonos list, whose CMD_NUEVO opens FRM_AUX_BONOS,
                   ' handled above. The list then shows the saved bono.
                   main.BonosToolStripMenuItem.PerformClick()
                   Forms.FRM_REFERENCIAS_BONOS.CMD_NUEVO.PerformClick()
                   filas = Forms.FRM_REFERENCIAS_BONOS.GRID_REFERENCIAS.RowCount
                   Forms.FRM_REFERENCIAS_BONOS.CMD_SALIR.PerformClick()
                   main.Dispose()
               End Sub)

        Assert.Equal(1, filas)
        Dim idBono = Ultimo("TBL_AUX_BONOS")
        ' Name and visits joined into one string.
        Assert.Equal("BONO 5 MASAJES|5", STR_SCALAR("SELECT NOMBRE + '|' + CAST(VISITAS AS NVARCHAR) FROM TBL_AUX_BONOS WHERE ID = " & idBono))
        Assert.Equal(150.0, DBL_SCALAR("SELECT IMPORTE FROM TBL_AUX_BONOS WHERE ID = " & idBono))
        ' The line's quantity of 5 is stored against the bono and the product.
        Assert.Equal(5L, LNG_SCALAR("SELECT CANTIDAD FROM TBL_AUX_BONOS_REF WHERE ID_BONO = " & idBono & " AND ID_REFERENCIA = " & idReferencia))
    End Sub
End Class
