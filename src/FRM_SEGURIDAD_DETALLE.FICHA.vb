Partial Public Class FRM_SEGURIDAD_DETALLE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The form opens only when BLN_SEG(INT_BLNSEG.ADMIN) is True. Otherwise it shows a message,
    ''' disposes the form and returns before colours are applied.
    ''' </summary>
    Private Sub FRM_SEGURIDAD_DETALLE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If BLN_SEG(INT_BLNSEG.ADMIN) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If

        ASIGNAR_COLOR_FORM(Me)

    End Sub

#Region "FICHA"
    ''' <summary>
    ''' Mode 2 opens an empty form for a new user, and mode 1 loads record LID for editing. The mode
    ''' stays in INT_ACCION, which validation, saving and deleting all read, and the fields are set
    ''' before ShowDialog.
    ''' </summary>
    Public Sub Ficha(ByVal sACCION As Integer, Optional ByVal LID As Long = 0)

        LID_LOCAL = LID
        INT_ACCION = sACCION

        Dim I As Integer

        ' The list holds employee numbers 1 to LID_NUMERO_EMPLEADOS. With zero or less it stays
        ' empty, but LIMPIAR still writes "1" as the text.
        For I = 1 To LID_NUMERO_EMPLEADOS
            CMB_EMPLEADO.Items.Add(I)
        Next

        ' The form is cleared in both modes, so if CARGAR finds no row it keeps the defaults set
        ' here.
        LIMPIAR()

        Select Case INT_ACCION
            Case 2
                TXT_USUARIO.Focus()
            Case 1
                CARGAR(LID_LOCAL)
        End Select

        Me.ShowDialog()
    End Sub

    Private Sub LIMPIAR()
        TXT_USUARIO.Text = ""
        TXT_PASSWORD.Text = ""
        TXT_CONFIRMAR.Text = ""

        MARCAR_CHECKS(True)
    End Sub

    ''' <summary>
    ''' Turning a "1" box on fires the pair handlers, which uncheck its "2" partner, so True selects
    ''' the "1" side of each linked pair. CheckedChanged fires only when the value actually changes.
    ''' </summary>
    Private Sub MARCAR_CHECKS(ByVal MARCADO As Boolean)
        CMB_EMPLEADO.Text = "1"

        CHK_DIETARIO1.Checked = MARCADO
        CHK_CLIENTES1.Checked = MARCADO
        CHK_PROVEEDORES1.Checked = MARCADO
        CHK_REFERENCIAS1.Checked = MARCADO
        CHK_STOCK1.Checked = MARCADO
        CHK_AUXILIARES1.Checked = MARCADO
        CHK_CONFIGSMS1.Checked = MARCADO
        CHK_ENVIARCUMPLE1.Checked = MARCADO
        CHK_ENVIARCITAS1.Checked = MARCADO
        CHK_PUNTOS1.Checked = MARCADO
        CHK_VENTACRUZADA1.Checked = MARCADO
        CHK_PEDIDOS1.Checked = MARCADO
        CHK_FACPROVEEDOR1.Checked = MARCADO
        CHK_VENCIMIENTOS1.Checked = MARCADO
        CHK_DATOSEMPRESA1.Checked = MARCADO
        CHK_CONFIGIMPRESORA1.Checked = MARCADO
        CHK_PRESUPUESTOS1.Checked = MARCADO
        CHK_TICKETS1.Checked = MARCADO
        CHK_FACTURAS1.Checked = MARCADO
        CHK_DEUDAS1.Checked = MARCADO
        CHK_GASTOS1.Checked = MARCADO
        CHK_TOTALCAJA1.Checked = MARCADO
        CHK_LISTADOS1.Checked = MARCADO
        CHK_RENDIMIENTO1.Checked = MARCADO
        CHK_ANALISIS1.Checked = MARCADO
        CHK_ENVIARPROMO1.Checked = MARCADO
        CHK_OCULTARPVC2.Checked = MARCADO
        CHK_SOLOLECTURA2.Checked = MARCADO
        CHK_ELIMINARADMIN2.Checked = MARCADO
        CHK_CAJA2FECHAS2.Checked = MARCADO
        CHK_VERSOLOHOY2.Checked = MARCADO
        CHK_DATOSCLIENTES2.Checked = MARCADO
    End Sub

    Private Sub CARGAR(ByVal LID As Long)
        ' The lookup uses both the ID and the logged-in user, so an ID belonging to another user
        ' returns no row.
        Dim STR_SELECT As String = "SELECT * FROM TBL_SEGURIDAD WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN

        Try
            Dim OBJ_WS As ZALVORIO.SoldaVioWs.Services
            OBJ_WS = New ZALVORIO.SoldaVioWs.Services
            ' The service address is the login server plus "/Services.asmx". The query runs there
            ' with STR_TOKEN against the login database.
            OBJ_WS.Url = STR_SERVIDOR_LOGIN & "/Services.asmx"
            Dim OBJ_DT As DataTable = OBJ_WS.DB_DATATABLE(STR_SELECT, STR_TOKEN, STR_BD_LOGIN)
            Dim OBJ_DTREADER As DataTableReader = OBJ_DT.CreateDataReader()
            ' With several rows the last one wins, and with none the loop body never runs.
            While OBJ_DTREADER.Read()
                TXT_USUARIO.Text = STR_FORMATO(OBJ_DTREADER("USUARIO").ToString().Trim(), 6, 2)
                ' The stored password fills both boxes, so an edit that leaves it alone passes the
                ' match check in VALIDAR_CONTROLES.
                TXT_PASSWORD.Text = STR_FORMATO(OBJ_DTREADER("CLAVE").ToString().Trim(), 6, 2)
                TXT_CONFIRMAR.Text = STR_FORMATO(OBJ_DTREADER("CLAVE").ToString().Trim(), 6, 2)
                CMB_EMPLEADO.Text = STR_FORMATO(OBJ_DTREADER("EMPLEADO").ToString().Trim(), 6, 2)
                ' Each trimmed text is implicitly converted to Boolean and must be convertible,
                ' such as "True" or "False". Any other text throws and is caught below.
                CHK_DIETARIO1.Checked = OBJ_DTREADER("DIETARIO").ToString().Trim()
                CHK_CLIENTES1.Checked = OBJ_DTREADER("CLIENTES").ToString().Trim()
                CHK_PROVEEDORES1.Checked = OBJ_DTREADER("PROVEEDORES").ToString().Trim()
                CHK_REFERENCIAS1.Checked = OBJ_DTREADER("REFERENCIAS").ToString().Trim()
                CHK_STOCK1.Checked = OBJ_DTREADER("STOCK").ToString().Trim()
                CHK_AUXILIARES1.Checked = OBJ_DTREADER("AUXILIARES").ToString().Trim()
                CHK_CONFIGSMS1.Checked = OBJ_DTREADER("CONFIGSMS").ToString().Trim()
                CHK_ENVIARCUMPLE1.Checked = OBJ_DTREADER("ENVIARCUMPLE").ToString().Trim()
                CHK_ENVIARCITAS1.Checked = OBJ_DTREADER("ENVIARCITAS").ToString().Trim()
                CHK_PUNTOS1.Checked = OBJ_DTREADER("PUNTOS").ToString().Trim()
                CHK_VENTACRUZADA1.Checked = OBJ_DTREADER("VENTACRUZADA").ToString().Trim()
                CHK_PEDIDOS1.Checked = OBJ_DTREADER("PEDIDOS").ToString().Trim()
                CHK_FACPROVEEDOR1.Checked = OBJ_DTREADER("FACPROVEEDOR").ToString().Trim()
                CHK_VENCIMIENTOS1.Checked = OBJ_DTREADER("VENCIMIENTOS").ToString().Trim()
                CHK_DATOSEMPRESA1.Checked = OBJ_DTREADER("DATOSEMPRESA").ToString().Trim()
                CHK_CONFIGIMPRESORA1.Checked = OBJ_DTREADER("CONFIGIMPRESORA").ToString().Trim()
                CHK_PRESUPUESTOS1.Checked = OBJ_DTREADER("PRESUPUESTOS").ToString().Trim()
                CHK_TICKETS1.Checked = OBJ_DTREADER("TICKETS").ToString().Trim()
                CHK_FACTURAS1.Checked = OBJ_DTREADER("FACTURAS").ToString().Trim()
                CHK_DEUDAS1.Checked = OBJ_DTREADER("DEUDAS").ToString().Trim()
                CHK_GASTOS1.Checked = OBJ_DTREADER("GASTOS").ToString().Trim()
                CHK_TOTALCAJA1.Checked = OBJ_DTREADER("TOTALCAJA").ToString().Trim()
                CHK_LISTADOS1.Checked = OBJ_DTREADER("LISTADOS").ToString().Trim()
                CHK_RENDIMIENTO1.Checked = OBJ_DTREADER("RENDIMIENTO").ToString().Trim()
                CHK_ANALISIS1.Checked = OBJ_DTREADER("ANALISIS").ToString().Trim()
                CHK_ENVIARPROMO1.Checked = OBJ_DTREADER("ENVIARPROMO").ToString().Trim()
                CHK_OCULTARPVC1.Checked = OBJ_DTREADER("OCULTARPVC").ToString().Trim()
                CHK_SOLOLECTURA1.Checked = OBJ_DTREADER("SOLOLECTURA").ToString().Trim()
                CHK_ELIMINARADMIN1.Checked = OBJ_DTREADER("ELIMINARADMIN").ToString().Trim()
                CHK_CAJA2FECHAS1.Checked = OBJ_DTREADER("CAJA2FECHAS").ToString().Trim()
                CHK_VERSOLOHOY1.Checked = OBJ_DTREADER("VERSOLOHOY").ToString().Trim()
                CHK_DATOSCLIENTES1.Checked = OBJ_DTREADER("DATOSCLIENTES").ToString().Trim()
            End While

            OBJ_DTREADER.Close()
            OBJ_WS.Dispose()
            OBJ_WS = Nothing
        Catch ex As Exception
            ' Any failure, in the call or in a conversion, leaves the form partly filled. Saving
            ' is therefore disabled, which also blocks saving with Enter in the confirmation box.
            MsgBox("No se han podido cargar los datos del usuario." & vbCrLf & ex.Message)
            CMD_GUARDAR.Enabled = False
        End Try
    End Sub
#End Region

    Private Sub CMD_GUARDAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        ' The form closes only when validation and saving both succeed. Otherwise it stays open
        ' after the message.
        If VALIDAR_CONTROLES() = True Then
            If (GUARDAR() = True) Then
                Me.Dispose()
            End If
        End If
    End Sub

End Class
