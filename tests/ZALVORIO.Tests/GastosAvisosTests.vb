' The cash movement form (FRM_GASTOS_DETALLE) and the appointment reminders (FRM_DIETARIO_AVISOS)
' opened the way the program opens them.
Public Class GastosAvisosTests

    ''' <summary>
    ''' The SQL text goes in as the assertion message, so a failed insert shows its statement.
    ''' </summary>
    Private Shared Sub Guardar(sql As String)
        Assert.True(SQL_QUERY(sql), sql)
    End Sub

    Private Shared Function Ultimo(tabla As String) As Long
        Return LNG_SCALAR("SELECT MAX(ID) FROM " & tabla & " WHERE ID_USUARIO = " & LID_LOGIN)
    End Function

    ''' <summary>
    ''' Adds a customer with code '1' and surname PEREZ, and returns the user's highest customer ID
    ''' as the new one.
    ''' </summary>
    Private Shared Function Cliente(nombre As String, movil As String) As Long
        Guardar("INSERT INTO TBL_CLIENTES (ID_USUARIO, CODIGO, NOMBRE, APELLIDOS, MOVIL, EMAIL, ENVIAR, ELIMINADO) VALUES (" &
                LID_LOGIN & ",'1','" & nombre & "','PEREZ','" & movil & "','',0,0)")
        Return Ultimo("TBL_CLIENTES")
    End Function

    <Fact>
    Public Sub UnGastoGuardadoSaleEnLaConsultaDeGastos()
        TestSession.Login()
        ' When the detail form appears it records an expense with payment form 2 and amount
        ' "12,50", then saves.
        Ui.OnShown(Of FRM_GASTOS_DETALLE)(Sub(f)
                                              f.RB_GASTO.Checked = True
                                              f.CMB_FPAGO.SelectedValue = 2
                                              f.TXT_IMPORTE.Text = "12,50"
                                              f.TXT_DESCRIPCION.Text = "RECIBO DE LA LUZ"
                                              f.CMD_GUARDAR.PerformClick()
                                          End Sub)
        Ui.Run(Sub()
                   ZALVORIO.My.MyProject.Forms.FRM_MAIN.GastosMovimientosToolStripMenuItem.PerformClick()
                   Dim g = ZALVORIO.My.MyProject.Forms.FRM_GASTOS
                   ' The detail form opened by this click runs the handler above. When the click
                   ' returns, the grid holds only that saved row.
                   g.CMD_NUEVO.PerformClick()
                   Dim fila = g.GRID_GASTOS.Rows.Cast(Of DataGridViewRow)().Single()
                   Assert.Equal("RECIBO DE LA LUZ", fila.Cells("DESCRIPCION").Value)
                   Assert.Equal("GASTO", fila.Cells("TIPO").Value)
                   ' An expense shows as a negative total: "12,50" becomes -12.5.
                   Assert.Equal(-12.5, CDbl(fila.Cells("TOTAL").Value))
                   Assert.Equal(-12.5, DBL_FILTRO(g.TXT_IMPORTE.Text))
                   g.CMD_SALIR.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub UnCobroGuardadoContraUnaDeudaSaleEntreSusCobros()
        TestSession.Login()
        Dim idCliente = Cliente("ANA", "600111222")
        ' The debt is dated today, for 100, with the whole 100 still pending.
        Guardar("INSERT INTO TBL_DEUDAS (ID_USUARIO, FECHA_IMPAGO, ID_CLIENTE, CONCEPTO, IMPORTE, PAGADO, PENDIENTE, RECIBIDO, ENTREGADO, COMPLETADO, DEUDA, ELIMINADO) VALUES (" &
                LID_LOGIN & "," & SQL_FORMATO(Today.ToShortDateString, 1, 2) & "," & idCliente & ",'ENCARGO',100,0,100,0,0,0,1,0)")
        Dim idDeuda = Ultimo("TBL_DEUDAS")
        Dim descripcion As String = ""
        Ui.OnShown(Of FRM_GASTOS_DETALLE)(Sub(f)
                                              ' Keeps the description the form filled in itself
                                              ' before the amount is typed.
                                              descripcion = f.TXT_DESCRIPCION.Text
                                              f.TXT_IMPORTE.Text = "40"
                                              f.CMD_GUARDAR.PerformClick()
                                          End Sub)
        ' As the debt screen's "recibo" button opens it.
        Ui.Run(Sub() ZALVORIO.My.MyProject.Forms.FRM_GASTOS_DETALLE.Ficha(INT_ACCIONES.AÑADIR, idDeuda, 0, False))

        ' The prefilled description starts with "IMPORTE A CUENTA: " and the customer's name. In
        ' the payments query below, type 1 counts positive and the rest negative, so the one
        ' payment of 40 adds up to 40.
        Assert.StartsWith("IMPORTE A CUENTA: ANA", descripcion)
        ' The debt screen's payments query (FRM_IMPAGADOS_DETALLE.LLENAR_GRID_COBROS).
        Assert.Equal(40.0, DBL_SCALAR("SELECT SUM(CASE WHEN TIPO=1 THEN IMPORTE ELSE IMPORTE * -1 END) FROM TBL_GASTOS A WHERE A.ELIMINADO = 0 AND IMPAGO = " & idDeuda & " AND ID_USUARIO = " & LID_LOGIN))
    End Sub

    <Fact>
    Public Sub UnMovimientoSinImporteOSinDescripcionNoSeGuarda()
        TestSession.Login()
        ' Only messages raised after this count are compared at the end.
        Dim antes = Ui.Messages.Count
        Dim abierto As Boolean
        ' The clicks run after the handler returns, so that their message boxes can be answered.
        Ui.OnShown(Of FRM_GASTOS_DETALLE)(Sub(f) f.BeginInvoke(New Action(Sub()
                                                                              f.TXT_DESCRIPCION.Text = "COMPRA"
                                                                              ' First save: description but no amount, so the
                                                                              ' amount message appears.
                                                                              f.CMD_GUARDAR.PerformClick()
                                                                              f.TXT_IMPORTE.Text = "5"
                                                                              f.TXT_DESCRIPCION.Text = ""
                                                                              ' Second save: amount but empty description, so the
                                                                              ' description message appears. The form must stay
                                                                              ' open after both.
                                                                              f.CMD_GUARDAR.PerformClick()
                                                                              abierto = Not f.IsDisposed
                                                                              f.CMD_SALIR.PerformClick()
                                                                          End Sub)))
        ' AÑADIR with 0 opens the form with no debt behind it.
        Ui.Run(Sub() ZALVORIO.My.MyProject.Forms.FRM_GASTOS_DETALLE.Ficha(INT_ACCIONES.AÑADIR, 0, 0, False))

        Assert.True(abierto)
        Assert.Equal({"DEBE INTRODUCIR EL IMPORTE ANTES DE CONTINUAR", "DEBE INTRODUCIR LA DESCRIPCION ANTES DE CONTINUAR"}, Ui.Messages.Skip(antes).ToArray())
        ' Neither attempt may leave a row in TBL_GASTOS.
        Assert.Equal(0, LNG_SCALAR("SELECT COUNT(*) FROM TBL_GASTOS WHERE ID_USUARIO = " & LID_LOGIN))
    End Sub

    <Fact>
    Public Sub ElAvisoDeUnaCitaDeMañanaSeEnviaYQuedaMarcado()
        TestSession.Login()
        ' Turns appointment reminders on, with a template whose @CLIENTE, @DIA and @HORA are
        ' filled per appointment.
        Guardar("INSERT INTO TBL_AUX_SMS (ID_USUARIO, USUARIO, CONTRASEÑA, REMITENTE, TIPO_ENVIO, AVISO_CITAS, MENSAJE_CITAS) VALUES (" &
                LID_LOGIN & ",'zalvorio','zalvorio','CENTRO',1,1,'@CLIENTE: CITA EL @DIA A LAS @HORA')")
        Dim idCliente = Cliente("LUIS", "600333444")
        Dim mañana = Today.AddDays(1)
        ' Two appointments tomorrow at 10:30: the first asks for a reminder (AVISO 1), the second
        ' does not.
        For Each aviso In {1, 0}
            Guardar("INSERT INTO TBL_DIETARIO (ID_USUARIO, FECHA, HORA, TIEMPO, DESCRIPCION, EMPLEADO, CLIENTE, ID_BONO, UBICACION, AVISO, ELIMINADO) VALUES (" &
                    LID_LOGIN & "," & SQL_FORMATO(mañana.ToShortDateString, 1, 2) & "," & SQL_FORMATO("10:30", 5, 2) & ",30,'CORTE',1," & idCliente & ",0,0," & aviso & ",0)")
        Next
        ' The two rows were inserted one after the other, so the one before the newest is the
        ' AVISO 1 appointment.
        Dim idCita = Ultimo("TBL_DIETARIO") - 1
        ' What the start (FRM_MAIN.CARGAR_INICIO) reads before it offers the reminders.
        INT_TIPO_SMS = 1 : STR_USUARIO_SMS = "zalvorio" : STR_PASSWORD_SMS = "zalvorio" : STR_REMITENTE_SMS = "CENTRO"
        Dim pendientes = "SELECT COUNT(*) FROM CS_DIETARIO_ENVIO WHERE ID_USUARIO = " & LID_LOGIN & " AND FECHA_ENVIO = " & SQL_FORMATO(Today.ToShortDateString, 1, 2)
        ' Only the AVISO 1 appointment is due to be sent today.
        Assert.Equal(1, LNG_SCALAR(pendientes))

        ' Both start at -1, so a handler that never ran fails the check below.
        Dim citas As Integer = -1, quedan As Integer = -1
        Ui.OnShown(Of FRM_DIETARIO_AVISOS)(Sub(f) f.BeginInvoke(New Action(Sub()
                                                                               citas = f.GRID_CITAS.RowCount
                                                                               f.CMD_ENVIAR.PerformClick()
                                                                               quedan = f.GRID_CITAS.RowCount
                                                                               f.CMD_SALIR.PerformClick()
                                                                           End Sub)))
        Ui.Run(Sub()
                   ' Credit is loaded before the reminders dialog opens.
                   LNG_CREDITO = CONSULTAR_CREDITO()
                   ZALVORIO.My.MyProject.Forms.FRM_DIETARIO_AVISOS.ShowDialog()
               End Sub)

        ' The grid lists the one due appointment and is empty after sending.
        Assert.Equal({1, 0}, {citas, quedan})
        Assert.Equal(0, LNG_SCALAR(pendientes))
        ' The bit is cast to BIGINT because LNG_SCALAR would read a true bit as -1 (see
        ' DataServerTests).
        Assert.Equal(1, LNG_SCALAR("SELECT CAST(AVISO_ENVIADO AS BIGINT) FROM TBL_DIETARIO WHERE ID = " & idCita))
        ' @DIA becomes the enum name of tomorrow's weekday, counted with Monday as day 1. @HORA
        ' becomes 10:30.
        Dim dia = CType(Weekday(mañana, FirstDayOfWeek.Monday), DIA_SEMANA).ToString
        Assert.Equal("LUIS: CITA EL " & dia & " A LAS 10:30", STR_SCALAR("SELECT MENSAJE FROM TBL_SMS_HISTORIAL WHERE ID_USUARIO = " & LID_LOGIN))
    End Sub

    <Fact>
    Public Sub ElMensajeDeAvisoVacioNoSeGuarda()
        TestSession.Login()
        Dim antes = Ui.Messages.Count
        Dim abierto As Boolean
        Ui.OnShown(Of FRM_DIETARIO_AVISOS)(Sub(f) f.BeginInvoke(New Action(Sub()
                                                                               ' An empty message is saved, so the form must refuse
                                                                               ' it, show one message and stay open.
                                                                               f.TXT_MENSAJE.Text = ""
                                                                               f.CMD_GUARDAR.PerformClick()
                                                                               abierto = Not f.IsDisposed
                                                                               f.CMD_SALIR.PerformClick()
                                                                           End Sub)))
        Ui.Run(Sub() ZALVORIO.My.MyProject.Forms.FRM_DIETARIO_AVISOS.ShowDialog())

        Assert.True(abierto)

        Assert.Contains("EL CAMPO MENSAJE NO PUEDE ESTAR VACÍO", Ui.Messages.Skip(antes).Single())
        ' The refused save must add no settings row for the user.
        Assert.Equal(0, LNG_SCALAR("SELECT COUNT(*) FROM TBL_AUX_SMS WHERE ID_USUARIO = " & LID_LOGIN))
    End Sub
End Class
