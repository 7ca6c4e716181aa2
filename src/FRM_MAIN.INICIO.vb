Imports System.Drawing.Printing
Partial Public Class FRM_MAIN
    Inherits System.Windows.Forms.Form

    Private Sub CARGAR_INICIO()
        Dim sSql As String = ""
        ' Default VAT type ID for the logged-in user: the row flagged DEFECTO = 1 and not deleted.
        ' The next statement writes this ID into references.
        LID_IVA_DEFECTO = LNG_SCALAR("SELECT ID FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 AND DEFECTO = 1 AND ID_USUARIO = " & LID_LOGIN, "", "")
        LID_ACTIVIDAD = LNG_SCALAR("SELECT ACTIVIDAD FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN, "", "")
        ' Back-fills the default VAT ID into this user's references that have no VAT.
        ' ISNULL(IVA,0) = 0 matches both NULL and zero, so a reference with IVA NULL and one with
        ' IVA 0 both get LID_IVA_DEFECTO.
        sSql = "UPDATE TBL_REFERENCIAS SET IVA = " & LID_IVA_DEFECTO
        sSql = sSql & " WHERE ISNULL(IVA,0) = 0"
        sSql = sSql & " AND ID_USUARIO = " & LID_LOGIN
        SQL_QUERY(sSql, "", "")
        ' Enables or disables menu items and buttons from the BLN_SEG permission flags before any
        ' alert dialog can appear.
        APLICAR_SEGURIDAD()

        'OBTENER LOS DATOS DE USUARIO DE SMS
        sSql = "SELECT TOP 1 * FROM TBL_AUX_SMS WHERE ID_USUARIO = " & LID_LOGIN
        sSql = sSql & " ORDER BY ID ASC"
        ' SMS and email settings come through the SoldaVioWs web service, not through LNG_SCALAR.
        ' Any exception is reported in a message box, and startup goes on with the SMS and email
        ' globals left as they were.
        Try
            Dim TabV As New SoldaVioWs.Services
            TabV.Url = STR_SERVIDOR & "/Services.asmx"
            ' TOP 1 with ORDER BY ID ASC returns at most the lowest-ID row. The While loop
            ' therefore runs once or not at all. With no row, none of the globals below are
            ' assigned.
            Dim db As DataTable = TabV.DB_DATATABLE(sSql, STR_TOKEN, STR_BD)
            Dim dr As DataTableReader = db.CreateDataReader()
            While dr.Read()
                'TIPO DE USUARIO SMS
                INT_TIPO_SMS = LNG_FILTRO(dr("TIPO_ENVIO").ToString)
                If INT_TIPO_SMS = 0 Then
                    INT_TIPO_SMS = 1
                End If
                STR_USUARIO_SMS = dr("USUARIO").ToString
                STR_PASSWORD_SMS = dr("CONTRASEÑA").ToString
                STR_REMITENTE_SMS = dr("REMITENTE").ToString
                ' The _PB columns are stored crosswise: USUARIO_PB goes to the token,
                ' CONTRASEÑA_PB to the user and REMITENTE_PB to the device.
                STR_TOKEN_SMS_PB = dr("USUARIO_PB").ToString
                STR_USER_SMS_PB = dr("CONTRASEÑA_PB").ToString
                STR_DEVICE_SMS_PB = dr("REMITENTE_PB").ToString
                STR_USUARIO_EMAIL = dr("USUARIO_EMAIL").ToString
                STR_PASSWORD_EMAIL = dr("CONTRASEÑA_EMAIL").ToString
            End While
            dr.Close()
            TabV.Dispose()
            TabV = Nothing
        Catch ex As Exception
            Dim strMensajeSms As String = "ERROR AL CARGAR LA CONFIGURACION DE SMS Y EMAIL: " & ex.Message
            ' Invoke runs the message box on the thread that owns the form's handle.
            Invoke(Sub() MsgBox(strMensajeSms, vbExclamation))
        End Try
        'CONSULTAR CREDITO SMS
        LNG_CREDITO = CONSULTAR_CREDITO()
        ' Shows the credit returned by CONSULTAR_CREDITO, which is also kept in LNG_CREDITO.
        TXT_CREDITO_SMS.Text = LNG_CREDITO.ToString
        Dim lngCumple As Long
        '---------------------------------------AVISAR SI HAY CLIENTES QUE CUMPLEN AÑOS HOY ----------------------------

        If BLN_SEG(INT_BLNSEG.ENVIARCUMPLE) And BLN_SEG(INT_BLNSEG.CLIENTES) And Not BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            ' Re-arms ENVIAR = 1 for clients whose birthday is not today and whose ENVIAR is 0.
            ' Today's birthdays already at 0 stay excluded. Example: a client born 3 May with
            ' ENVIAR 0 stays 0 on 3 May, is set back to 1 on 4 May, and is counted again the
            ' following 3 May. 01/01/1900 birth dates are left out of both this update and the
            ' count.
            sSql = " UPDATE TBL_CLIENTES SET ENVIAR = 1 "
            sSql = sSql & " WHERE ID_USUARIO = " & LID_LOGIN
            sSql = sSql & " AND (MONTH(FECHA_NACIMIENTO) <> " & Today.Month & " OR DAY(FECHA_NACIMIENTO) <> " & Today.Day & ")"
            sSql = sSql & " AND FECHA_NACIMIENTO <> CAST('01/01/1900' AS SMALLDATETIME) AND ENVIAR = 0 "
            SQL_QUERY(sSql, "", "")
            ' Counts today's birthdays that still have ENVIAR = 1, matching day and month only, so
            ' the birth year does not matter.
            sSql = " SELECT COUNT(*) FROM CS_CLIENTES "
            sSql = sSql & " WHERE ID_USUARIO = " & LID_LOGIN
            sSql = sSql & " AND MONTH(FECHA_NACIMIENTO) = " & Today.Month
            sSql = sSql & " AND DAY(FECHA_NACIMIENTO) = " & Today.Day
            sSql = sSql & " AND FECHA_NACIMIENTO <> CAST('01/01/1900' AS SMALLDATETIME) AND ENVIAR = 1"
            lngCumple = LNG_SCALAR(sSql, "", "")
            ' VB's And does not short-circuit, so the AVISO_CUMPLE query runs even when the count
            ' is 0. The prompt appears only if the count is positive and the flag equals 1.
            If lngCumple > 0 And LNG_SCALAR("SELECT CAST(AVISO_CUMPLE AS BIGINT) FROM TBL_AUX_SMS WHERE ID_USUARIO = " & LID_LOGIN, "", "") = 1 Then
                If MsgBox("HAY " & lngCumple & " CLIENTE(S) QUE CUMPLEN AÑOS HOY. ¿DESEA CONSULTAR EL DETALLE?", MsgBoxStyle.YesNo Or MsgBoxStyle.SystemModal) = vbYes Then
                    FRM_CLIENTES_CUMPLEAÑOS.ShowDialog()
                End If
            End If
        End If
        '-------------------------------------------------AVISAR SI TENGO CITAS PARA HOY ---------------------------------------
        Dim lngCitas As Long
        ' Same pattern for appointments: it needs the send-appointments and diary permissions and
        ' write access. It counts CS_DIETARIO_ENVIO rows whose FECHA_ENVIO is today and checks the
        ' AVISO_CITAS flag.
        If BLN_SEG(INT_BLNSEG.ENVIARCITAS) And BLN_SEG(INT_BLNSEG.DIETARIO) And Not BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            sSql = "SELECT COUNT(*) FROM CS_DIETARIO_ENVIO "
            sSql = sSql & " WHERE ID_USUARIO = " & LID_LOGIN
            sSql = sSql & " AND FECHA_ENVIO = " & SQL_FORMATO(Today.ToShortDateString, 1, 2)
            lngCitas = LNG_SCALAR(sSql, "", "")
            If lngCitas > 0 And LNG_SCALAR("SELECT CAST(AVISO_CITAS AS BIGINT) FROM TBL_AUX_SMS WHERE ID_USUARIO = " & LID_LOGIN, "", "") = 1 Then
                If MsgBox("TIENE " & lngCitas & " CITA(S) PENDIENTE(S). ¿DESEA CONSULTAR EL DETALLE?", MsgBoxStyle.YesNo Or MsgBoxStyle.SystemModal) = vbYes Then
                    'MOSTRAR CITAS PENDIENTES
                    FRM_DIETARIO_AVISOS.ShowDialog()
                End If
            End If
        End If
        'BUSQUEDA E IMPLEMENTACION DE CONFIGURACION DE IMPRESORAS
        STR_IMPRESORA = GetSetting("ZALVORIO", "CONFIG", "IMPRESION_PRINTER")
        STR_TICKET_A4 = GetSetting("ZALVORIO", "CONFIG", "IMPRESION_TICKET_A4")
        STR_COPIAS = GetSetting("ZALVORIO", "CONFIG", "IMPRESION_COPIAS")
        STR_LINEAS = GetSetting("ZALVORIO", "CONFIG", "IMPRESION_LINEAS")
        STR_CAJON = GetSetting("ZALVORIO", "CONFIG", "IMPRESION_CAJON")
        STR_IMPRIMIR_TICKET = GetSetting("ZALVORIO", "CONFIG", "IMPRESION_TICKET")
        STR_CORTAR = GetSetting("ZALVORIO", "CONFIG", "IMPRESION_CORTAR")
        STR_MOSTRAR = GetSetting("ZALVORIO", "CONFIG", "IMPRESION_MOSTRAR")
        STR_IMPRIMIR_LOGO = GetSetting("ZALVORIO", "CONFIG", "IMPRESION_LOGO")

        ' GetSetting returns "" for a key that has never been saved. Each missing printer setting
        ' is therefore written to the registry with a default and mirrored into its global. On
        ' first run the printer becomes the name from a fresh PrinterSettings, the system default
        ' printer.
        If STR_IMPRESORA = "" Then
            Dim settings As New PrinterSettings
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_PRINTER", settings.PrinterName)
            STR_IMPRESORA = settings.PrinterName
        End If
        ' Defaults on first run: A4 off (0), 1 copy, 41 lines, drawer 1, cut 1, show 1, print
        ' ticket 0, logo 0.
        If STR_TICKET_A4 = "" Then
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_TICKET_A4", 0)
            STR_TICKET_A4 = "0"
        End If
        If STR_COPIAS = "" Then
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_COPIAS", 1)
            STR_COPIAS = "1"
        End If
        If STR_LINEAS = "" Then
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_LINEAS", 41)
            ' The integer 41 is converted implicitly to the string "41".
            STR_LINEAS = 41
        End If
        If STR_CAJON = "" Then
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_CAJON", 1)
            STR_CAJON = "1"
        End If
        If STR_CORTAR = "" Then
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_CORTAR", 1)
            STR_CORTAR = "1"
        End If
        If STR_MOSTRAR = "" Then
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_MOSTRAR", 1)
            STR_MOSTRAR = "1"
        End If
        If STR_IMPRIMIR_TICKET = "" Then
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_TICKET", 0)
            STR_IMPRIMIR_TICKET = "0"
        End If
        If STR_IMPRIMIR_LOGO = "" Then
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_LOGO", 0)
            STR_IMPRIMIR_LOGO = "0"
        End If


        'OBTENEMOS EL NUMERO DE SERIAL DE LA MAQUINA PARA CONTROLAR LA CONEXION A ESTA MAQUINA
        sSql = "SELECT ID FROM TBL_CONEXIONES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        ' Connection bookkeeping targets the login database and server passed explicitly, not the
        ' empty arguments used by the queries above. Each machine is identified by the serial from
        ' OBTENER_SERIAL.
        sSql = sSql & " AND CODIGO = " & SQL_FORMATO(MOD_OPERACIONES.OBTENER_SERIAL(), 6, 2)
        LID_CONEXION = LNG_SCALAR(sSql, STR_BD_LOGIN, STR_SERVIDOR_LOGIN)
        ' A known machine gets its row refreshed: last connection set to now, CONEXIONES
        ' incremented, INICIADO = 1. An unknown machine gets a new row with CONEXIONES 1 and
        ' INICIADO 1, whose ID comes from OBTENER_ID before the insert.
        If LID_CONEXION > 0 Then
            sSql = " UPDATE TBL_CONEXIONES SET "
            sSql = sSql & " ULTIMA_CONEXION = CURRENT_TIMESTAMP, "
            sSql = sSql & " CONEXIONES = ISNULL(CONEXIONES,0) + 1, "
            sSql = sSql & " CODIGO = " & SQL_FORMATO(MOD_OPERACIONES.OBTENER_SERIAL(), 6, 2) & ","
            sSql = sSql & " INICIADO = 1 "
            sSql = sSql & " WHERE ID_USUARIO = " & LID_LOGIN & " AND ID = " & LID_CONEXION
        Else
            LID_CONEXION = OBTENER_ID("TBL_CONEXIONES", "ID")
            sSql = " INSERT INTO TBL_CONEXIONES (ID_USUARIO, CODIGO, ULTIMA_CONEXION, CONEXIONES, INICIADO, ELIMINADO) "
            sSql = sSql & " VALUES (" & LID_LOGIN & ","
            sSql = sSql & SQL_FORMATO(MOD_OPERACIONES.OBTENER_SERIAL(), 6, 2) & ", CURRENT_TIMESTAMP, 1, 1, 0) "
        End If
        ' Runs whichever UPDATE or INSERT was built. This machine's row must be marked INICIADO =
        ' 1 before the count below, so that it counts itself.
        SQL_QUERY(sSql, STR_BD_LOGIN, STR_SERVIDOR_LOGIN)
        'REVISAR EL NUMERO DE SESIONES ABIERTAS
        Dim lngSesionesActivasAhora As Long
        Dim lngSesionesActivasNum As Long
        ' Active sessions are the user's non-deleted rows with INICIADO = 1, compared with the
        ' CONEXIONES limit in TBL_DATOS_CONTROL. Example: with a limit of 2 and three rows
        ' started, 3 > 2, so the user sees a message and the About dialog and the process ends.
        sSql = "SELECT COUNT(*) FROM TBL_CONEXIONES WHERE ELIMINADO = 0  AND INICIADO = 1 AND ID_USUARIO = " & LID_LOGIN
        lngSesionesActivasAhora = LNG_SCALAR(sSql, STR_BD_LOGIN, STR_SERVIDOR_LOGIN)
        sSql = "SELECT CONEXIONES FROM TBL_DATOS_CONTROL WHERE ELIMINADO = 0 AND ID = " & LID_LOGIN
        lngSesionesActivasNum = LNG_SCALAR(sSql, STR_BD_LOGIN, STR_SERVIDOR_LOGIN)
        If lngSesionesActivasAhora > lngSesionesActivasNum Then
            Dim strMensajeSesiones As String = "SE HA SUPERADO EL NUMERO DE CONEXIONES SIMULTANEAS PERMITIDAS: " & lngSesionesActivasNum & " PONGASE EN CONTACTO CON MIROTIX. TELF:600000000"
            Invoke(Sub() MsgBox(strMensajeSesiones, vbExclamation))
            Invoke(Sub() FRM_ACERCADE.ShowDialog())
            ' End stops the process at once. Nothing after this point, including SALIR_APLICACION,
            ' runs.
            Dispose()
            End
        End If
        'CONTROL DE CONEXIONES
        sSql = "SELECT COUNT(*) FROM TBL_CONEXIONES"
        ' The machine restriction applies only when at least one of the user's machines has
        ' LIMITAR = 1. In that case this machine's own LIMITAR must be non-zero. Example: machine
        ' A has LIMITAR 1 and machine B has 0; starting on B is refused, while with no LIMITAR
        ' rows any machine may start.
        sSql = sSql & " WHERE ELIMINADO = 0 AND LIMITAR = 1 AND ID_USUARIO = " & LID_LOGIN
        If LNG_SCALAR(sSql, STR_BD_LOGIN, STR_SERVIDOR_LOGIN) > 0 Then
            sSql = "SELECT LIMITAR FROM TBL_CONEXIONES"
            sSql = sSql & " WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
            sSql = sSql & " AND CODIGO = " & SQL_FORMATO(MOD_OPERACIONES.OBTENER_SERIAL(), 6, 2)
            If LNG_SCALAR(sSql, STR_BD_LOGIN, STR_SERVIDOR_LOGIN) = 0 Then
                Dim strMensajePermiso As String = "EL USUARIO NO TIENE PERMISO PARA INICIAR EL PROGRAMA DESDE ESTE ORDENADOR: " & MOD_OPERACIONES.OBTENER_SERIAL & " PONGASE EN CONTACTO CON MIROTIX. TELF:600000000"
                Invoke(Sub() MsgBox(strMensajePermiso, vbExclamation))
                Invoke(Sub() FRM_ACERCADE.ShowDialog())
                Dispose()
                End
            End If
        End If
    End Sub
    'CONTROL DE SEGURIDAD
    Private Sub APLICAR_SEGURIDAD()
        'CONTROL DE SEGURIDAD
        SeguridadToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.ADMIN)
        ' Each control's Enabled state follows one BLN_SEG flag. Several controls share a flag:
        ' ADMIN governs both security and general parameters, and REFERENCIAS governs both prices
        ' and vouchers.
        CMD_DIETARIO.Enabled = BLN_SEG(INT_BLNSEG.DIETARIO)
        ClientesToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.CLIENTES)
        ProveedoresToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.PROVEEDORES)
        PreciosReferenciasToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.REFERENCIAS)
        BonosToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.REFERENCIAS)
        TablasAuxiliaresToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.AUXILIARES)
        PedidosProveedorToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.PEDIDOS)
        FacturasProveedorToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.FACPROVEEDOR)
        VencimientosToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.VENCIMIENTOS)
        DatosDeLaEmpresaToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.DATOSEMPRESA)
        ConfigurarImpresoraToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.CONFIGIMPRESORA)
        ConfigurarParametrosGeneralesToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.ADMIN)
        PresupuestosToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.PRESUPUESTOS)
        TicketsToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.TICKETS)
        FacturasToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.FACTURAS)
        DeudasToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.DEUDAS)
        GastosMovimientosToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.GASTOS)
        CMD_TOTAL_CAJA.Enabled = BLN_SEG(INT_BLNSEG.TOTALCAJA)
        ' Every listing menu item is gated by the single LISTADOS flag, except employee
        ' performance and business analysis, which have their own flags.
        ListadoDePreciosToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.LISTADOS)
        VentasYComprasToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.LISTADOS)
        ListadoDeTicketsToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.LISTADOS)
        ListadoDeFacturasToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.LISTADOS)
        ListadoDeFacturasDeProveedorToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.LISTADOS)
        ListadoDeVencimientosToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.LISTADOS)
        ListadoDeGastosMovimientosToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.LISTADOS)
        FacturacionPorEmpleadoToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.LISTADOS)
        ListadoDePresupuestosToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.LISTADOS)
        ListadoDeDeudasEncargosToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.LISTADOS)
        ListadoPedidosProveedorToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.LISTADOS)
        RendimientoDeLosEmpleadosToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.RENDIMIENTO)
        AnalisisDeNegocioToolStripMenuItem.Enabled = BLN_SEG(INT_BLNSEG.ANALISIS)
        CMD_SMS.Enabled = BLN_SEG(INT_BLNSEG.ENVIARPROMO)
    End Sub
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        ' More than one tab in FRM_PRINCIPAL.TAB_PRINCIPAL asks for confirmation before exiting.
        ' With one tab the program exits without asking.
        If FRM_PRINCIPAL.TAB_PRINCIPAL.TabPages.Count > 1 Then 'SI HAY MAS DE 1 TICKET REVISAR
            If MsgBox("SE HA DETECTADO MAS DE UN TICKET ABIERTO. ¿DESEA SALIR IGUALMENTE?", MsgBoxStyle.YesNo) = vbNo Then Exit Sub
        End If
        SALIR_APLICACION()
    End Sub
    ''' <summary>
    ''' Sets this machine's connection row to INICIADO = 0, so it no longer counts toward the
    ''' startup session limit. The update must run before End, which terminates the process
    ''' immediately.
    ''' </summary>
    Public Sub SALIR_APLICACION()
        Dim sSql As String = ""
        'CONTROL DE CONEXIONES
        sSql = "UPDATE TBL_CONEXIONES SET INICIADO = 0 WHERE ID = " & LID_CONEXION & " AND ID_USUARIO = " & LID_LOGIN
        SQL_QUERY(sSql, STR_BD_LOGIN, STR_SERVIDOR_LOGIN)
        ' Close, Dispose and Application.Exit run in turn, then End ends the process regardless of
        ' other open forms.
        Me.Close()
        Me.Dispose()
        Application.Exit()
        End
    End Sub

    Private Sub DatosDeLaEmpresaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatosDeLaEmpresaToolStripMenuItem.Click
        FRM_EMPRESA.ShowDialog()
    End Sub
    Private Sub ConfigurarImpresoraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfigurarImpresoraToolStripMenuItem.Click
        FRM_FACTURAS_CONFIGURACION.ShowDialog()
    End Sub
    Private Sub ControlRemotoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ControlRemotoToolStripMenuItem.Click

        ' Process.Start with a web address hands it to the system's default handler. Any exception
        ' is swallowed, so a failure gives no message.
        Try
            Dim myProcess As New Process()
            myProcess.StartInfo.FileName = "http://download.teamviewer.com/download/TeamViewerQS_es.exe"
            myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            myProcess.Start()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ContactaConNosotrosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContactaConNosotrosToolStripMenuItem.Click
        FRM_ACERCADE.ShowDialog()
    End Sub
    ''' <summary>
    ''' Same launch-and-ignore-errors pattern as the remote control item, opening the video channel
    ''' address.
    ''' </summary>
    Private Sub CanalDeVideosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CanalDeVideosToolStripMenuItem.Click
        Try
            Dim myProcess As New Process()
            myProcess.StartInfo.FileName = "https://videos.example/canal"
            myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            myProcess.Start()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The Handles clause, not the method name, decides which menu item triggers this. It opens the
    ''' quick-guide document.
    ''' </summary>
    Private Sub GuiaRápidaMirotixRedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GuiaRápidaIntactoRedToolStripMenuItem.Click
        Try
            Dim myProcess As New Process()
            myProcess.StartInfo.FileName = "http://docs.example/guia_rapida.pdf"
            myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            myProcess.Start()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Opens the full-guide document through the default handler; errors are ignored silently.
    ''' </summary>
    Private Sub GuiaCompletaMirotixRedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GuiaCompletaIntactoRedToolStripMenuItem.Click
        Try
            Dim myProcess As New Process()
            myProcess.StartInfo.FileName = "http://docs.example/guia_completa.pdf"
            myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            myProcess.Start()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ListadoDePrecionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadoDePrecionsToolStripMenuItem.Click
        ' An empty selection string is passed to FRM_REPORTS.Ficha for the price report. The stock
        ' variant below instead adds the filter STOCK <> 0.
        FRM_REPORTS.Ficha("LISTADO PRECIOS.RPT", "")
    End Sub
    Private Sub ListadoDePreciosConStockToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadoDePreciosConStockToolStripMenuItem.Click
        FRM_REPORTS.Ficha("LISTADO PRECIOS.RPT", "{CS_REPORT_PRECIOS.STOCK} <> 0 ")
    End Sub
    Private Sub ListadoDePreciosEntre2CodigosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadoDePreciosEntre2CodigosToolStripMenuItem.Click
        Dim sSql As String = ""
        Dim lngInicio As Long
        Dim lngFinal As Long
        ' Both typed codes are upper-cased before lookup, so "ab1" is searched as "AB1".
        Dim strC1 As String = InputBox("INTRODUZCA EL CODIGO DE INICIO").ToUpper
        Dim strC2 As String = InputBox("INTRODUZCA EL CODIGO DE FIN").ToUpper
        sSql = "Select ID FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 And CODIGO = " & SQL_FORMATO(strC1, 6, 2)
        ' When the user has a group and BLN_REFERENCIAS is set, codes are looked up across the
        ' group; otherwise they are looked up among the user's own references.
        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
            sSql = sSql & " AND ID_GRUPO = " & LID_GRUPO
        Else
            sSql = sSql & " AND ID_USUARIO = " & LID_LOGIN
        End If
        lngInicio = LNG_SCALAR(sSql, "", "")
        sSql = "Select ID FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 And CODIGO = " & SQL_FORMATO(strC2, 6, 2)
        If LID_GRUPO > 0 And BLN_REFERENCIAS Then
            sSql = sSql & " AND ID_GRUPO = " & LID_GRUPO
        Else
            sSql = sSql & " AND ID_USUARIO = " & LID_LOGIN
        End If
        lngFinal = LNG_SCALAR(sSql, "", "")
        ' The range is applied to reference IDs, not to codes. Codes whose IDs are 10 and 25 list
        ' IDs 10 through 25, whatever codes fall in between.
        FRM_REPORTS.Ficha("LISTADO PRECIOS.RPT", "{CS_REPORT_PRECIOS.ID} >= " & lngInicio & " And {CS_REPORT_PRECIOS.ID} <=" & lngFinal)
    End Sub
End Class
