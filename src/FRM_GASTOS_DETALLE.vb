Imports ZALVORIO.SoldaVioWs
''' <summary>
''' One cash movement of TBL_GASTOS: an income (TIPO 1) or an expense (TIPO 2), the opening
''' balance ('SALDO INICIAL'), or a payment against a debt (IMPAGO) or a client's bono (BONO).
''' The callers reload their grids and recompute their own totals after it closes.
''' </summary>
Public Class FRM_GASTOS_DETALLE
#Region "VARIABLES LOCALES"
    ''' <summary>
    ''' This holds an INT_ACCIONES value. GUARDAR switches it to MODIFICAR after a write, so
    ''' printing after a save, or saving twice, updates the same row instead of inserting again.
    ''' </summary>
    Dim INT_ACCION As Integer
    ''' <summary>
    ''' This is the TBL_GASTOS row of the movement. When adding, GUARDAR fills it from OBTENER_ID,
    ''' and IMPRIMIR_TICKET then prints with this value.
    ''' </summary>
    Dim LID_LOCAL As Long
    ''' <summary>
    ''' This is the TBL_DEUDAS row that the payment is for, where 0 means none. It is written to the
    ''' IMPAGO column only on insert.
    ''' </summary>
    Dim LID_IMPAGO As Long
    ''' <summary>
    ''' This is the client bono that the payment is for, where 0 means none. It is written to the
    ''' BONO column only on insert.
    ''' </summary>
    Dim LID_BONO As Long
#End Region

    Private Sub FRM_GASTOS_DETALLE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)

        ' Payments of a debt or a bono come from those screens, which check their own access.
        If BLN_SEG(INT_BLNSEG.GASTOS) = False And LID_IMPAGO = 0 And LID_BONO = 0 Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If

        ' Printing is turned off as well, because printing saves the movement first.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) Then
            '//No puede hacer gastos
            CMD_GUARDAR.Enabled = False
            CMD_ELIMINAR.Enabled = False
            CMD_IMPRIMIR.Enabled = False
        End If

        If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) Then
            CMD_ELIMINAR.Enabled = False
        End If
    End Sub

    '//
    '//CARGA DE FICHA: LID ES EL MOVIMIENTO AL MODIFICAR Y LA DEUDA AL AÑADIR
    '//
    Public Sub Ficha(ByVal sACCION As Integer, ByVal LID As Long, ByVal ID_BONO As Long, ByVal BLN_SALDO_INICIAL As Boolean)
        ' All three links are reset on every call, so a reused instance does not keep an earlier
        ' debt or bono.
        INT_ACCION = sACCION
        LID_LOCAL = 0
        LID_IMPAGO = 0
        LID_BONO = ID_BONO

        ' The payment forms are loaded before LIMPIAR, so LIMPIAR can select the first one.
        LLENAR_COMBO(CMB_FPAGO, "SELECT * FROM TBL_AUX_FPAGO ORDER BY ID", "FPAGO", "ID")
        LIMPIAR()

        Select Case sACCION
            ' Here LID is the TBL_GASTOS row.
            Case INT_ACCIONES.MODIFICAR
                CARGAR(LID)
            Case INT_ACCIONES.AÑADIR
                Dim LID_CLIENTE As Long = 0
                ' When adding, LID is instead a TBL_DEUDAS ID, and the debt gives the client.
                If LID > 0 Then
                    LID_IMPAGO = LID
                    LID_CLIENTE = LNG_SCALAR("SELECT ID_CLIENTE FROM TBL_DEUDAS WHERE ID = " & LID_IMPAGO & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                End If
                ' The bono's client is looked up second, so it wins when both a debt and a bono
                ' are given.
                If LID_BONO > 0 Then
                    LID_CLIENTE = LNG_SCALAR("SELECT ID_CLIENTE FROM TBL_CLIENTES_BONOS WHERE ID = " & LID_BONO & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                End If
                ' The description is prefilled with the client's NOM from CS_CLIENTES.
                If LID_IMPAGO > 0 Or LID_BONO > 0 Then
                    TXT_DESCRIPCION.Text = "IMPORTE A CUENTA: " & STR_SCALAR("SELECT NOM FROM CS_CLIENTES WHERE ID = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                End If
                ' The opening balance overrides that text. It also locks the description and the
                ' type panel, so the movement stays the income that LIMPIAR selected.
                If BLN_SALDO_INICIAL Then
                    TXT_DESCRIPCION.Text = "SALDO INICIAL"
                    TXT_DESCRIPCION.ReadOnly = True
                    PNL_TIPO.Enabled = False
                End If
                TXT_IMPORTE.Select()
        End Select

        Me.ShowDialog()
    End Sub

    Private Sub LIMPIAR()
        DTP_FECHA.Value = Today
        RB_INGRESO.Checked = True
        PNL_TIPO.Enabled = True
        If CMB_FPAGO.Items.Count > 0 Then CMB_FPAGO.SelectedIndex = 0
        ' This default parses to 0, so VALIDAR_CONTROLES rejects a save until an amount is typed.
        TXT_IMPORTE.Text = "0 " & SIMBOLO
        TXT_DESCRIPCION.Text = ""
        TXT_DESCRIPCION.ReadOnly = False
    End Sub

    Private Sub CARGAR(ByVal LID As Long)
        Dim STR_SQL As String = "SELECT * FROM TBL_GASTOS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN
        Try
            Dim oCliente As New Services
            oCliente.Url() = STR_SERVIDOR & "/Services.asmx"
            Dim ODT As DataTable = oCliente.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim ODR As DataTableReader = ODT.CreateDataReader

            Do While ODR.Read
                ' LID_LOCAL is set only when the row is actually found.
                LID_LOCAL = LID
                If ODR("FECHA") IsNot DBNull.Value Then DTP_FECHA.Text = STR_FORMATO(ODR("FECHA").ToString, 1, 2)
                ' TIPO 2 is an expense, and any other value shows as an income.
                If LNG_FILTRO(ODR("TIPO").ToString) = 2 Then RB_GASTO.Checked = True Else RB_INGRESO.Checked = True
                CMB_FPAGO.SelectedValue = CInt(LNG_FILTRO(ODR("FPAGO").ToString))
                TXT_IMPORTE.Text = STR_FORMATO(ODR("IMPORTE").ToString, 3, 2)
                TXT_DESCRIPCION.Text = STR_FORMATO(ODR("DESCRIPCION").ToString, 6, 2)
                ' The links are read here, but the UPDATE in GUARDAR never writes them, so editing
                ' a movement keeps its debt and bono.
                LID_IMPAGO = LNG_FILTRO(ODR("IMPAGO").ToString)
                LID_BONO = LNG_FILTRO(ODR("BONO").ToString)
            Loop
            ODR.Close()

            oCliente.Dispose()
            oCliente = Nothing
        Catch ex As Exception
        End Try
    End Sub

    '//
    '//BOTONERA SUPERIOR
    '//
    Private Sub CMD_SALIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        If VALIDAR_CONTROLES() = False Then Exit Sub
        If GUARDAR() = True Then
            Me.Dispose()
        End If
    End Sub

    Private Sub CMD_ELIMINAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Select Case INT_ACCION
            Case INT_ACCIONES.AÑADIR
                Me.Dispose()
            Case INT_ACCIONES.MODIFICAR
                ' Only Yes deletes, and the delete is soft, using ELIMINADO = 1.
                If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", MsgBoxStyle.YesNoCancel, "REGISTRO: " & LID_LOCAL) <> MsgBoxResult.Yes Then Exit Sub
                If SQL_QUERY("UPDATE TBL_GASTOS SET ELIMINADO = 1 WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN, "", "") = False Then
                    MsgBox("ERROR BORRANDO EL MOVIMIENTO", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Me.Dispose()
        End Select
    End Sub

    ''' <summary>
    ''' The movement is saved first, inserted or updated, so the receipt uses the stored LID_LOCAL.
    ''' The form stays open afterwards.
    ''' </summary>
    Private Sub CMD_IMPRIMIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_IMPRIMIR.Click
        If VALIDAR_CONTROLES() = False Then Exit Sub
        If GUARDAR() = False Then Exit Sub
        IMPRIMIR_TICKET("RECIBO", LID_LOCAL)
    End Sub

    '//
    '//GUARDAR
    '//
    Private Function GUARDAR() As Boolean
        Dim STR_SQL As String = ""
        ' The same coding that CARGAR reads: 2 means expense and 1 means income.
        Dim INT_TIPO As Integer = If(RB_GASTO.Checked, 2, 1)

        Select Case INT_ACCION
            Case INT_ACCIONES.AÑADIR
                ' The insert below lists no ID column. LID_LOCAL keeps the OBTENER_ID value for
                ' printing.
                LID_LOCAL = OBTENER_ID("TBL_GASTOS", "ID")

                STR_SQL = "INSERT INTO TBL_GASTOS (ID_USUARIO, FECHA, TIPO, FPAGO, IMPORTE, DESCRIPCION, IMPAGO, BONO, ELIMINADO) "
                STR_SQL += " VALUES (" & LID_LOGIN & ","
                STR_SQL += SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                STR_SQL += INT_TIPO & ","
                STR_SQL += COMBO_FORMATO(CMB_FPAGO) & ","
                STR_SQL += SQL_FORMATO(TXT_IMPORTE.Text, 2, 2) & ","
                STR_SQL += SQL_FORMATO(TXT_DESCRIPCION.Text, 6, 2) & ","
                STR_SQL += LID_IMPAGO & "," & LID_BONO & ",0)"

            Case INT_ACCIONES.MODIFICAR
                STR_SQL = "UPDATE TBL_GASTOS SET "
                STR_SQL += " FECHA = " & SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
                STR_SQL += " TIPO = " & INT_TIPO & ","
                STR_SQL += " FPAGO = " & COMBO_FORMATO(CMB_FPAGO) & ","
                STR_SQL += " IMPORTE = " & SQL_FORMATO(TXT_IMPORTE.Text, 2, 2) & ","
                ' IMPAGO, BONO and ELIMINADO are left as stored.
                STR_SQL += " DESCRIPCION = " & SQL_FORMATO(TXT_DESCRIPCION.Text, 6, 2)
                STR_SQL += " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
        End Select

        If SQL_QUERY(STR_SQL, "", "") = False Then
            MsgBox("ERROR ACTUALIZANDO EL MOVIMIENTO", MsgBoxStyle.Exclamation)
            Return False
        End If

        INT_ACCION = INT_ACCIONES.MODIFICAR
        Return True
    End Function

    Private Function VALIDAR_CONTROLES() As Boolean
        ' With no payment form selected, COMBO_FORMATO gives "0".
        If COMBO_FORMATO(CMB_FPAGO) = "0" Then
            MsgBox("DEBE SELECCIONAR LA FORMA DE PAGO ANTES DE CONTINUAR")
            CMB_FPAGO.Focus()
            Return False
        End If

        If DBL_FILTRO(TXT_IMPORTE.Text) = 0 Then
            MsgBox("DEBE INTRODUCIR EL IMPORTE ANTES DE CONTINUAR")
            TXT_IMPORTE.Focus()
            Return False
        End If

        If TXT_DESCRIPCION.Text.Trim = "" Then
            MsgBox("DEBE INTRODUCIR LA DESCRIPCION ANTES DE CONTINUAR")
            TXT_DESCRIPCION.Focus()
            Return False
        End If

        Return True
    End Function

    Private Sub TXT_IMPORTE_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TXT_IMPORTE.KeyPress
        ' Typing "." turns it into ",", the decimal separator this form uses. Digits, backspace
        ' (Chr(8)), comma and Ctrl+C (Chr(3)) pass, and any other key is blanked.
        If CStr(e.KeyChar) = "." Then
            e.KeyChar = ","
        End If
        If Not IsNumeric(e.KeyChar) And Not (e.KeyChar = Chr(8)) And Not (e.KeyChar = ",") And Not (e.KeyChar = Chr(3)) Then
            e.KeyChar = ""
        End If

        ' A comma is refused in an empty box or when the box already has one. For example, "12"
        ' then "." gives "12,", and a second "." is dropped.
        If e.KeyChar = "," Then
            If CType(sender, System.Windows.Forms.TextBox).Text.Length = 0 Then e.KeyChar = ""
            If InStr(CType(sender, System.Windows.Forms.TextBox).Text, e.KeyChar) > 0 Then e.KeyChar = ""
        End If
    End Sub

    Private Sub TXT_IMPORTE_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_IMPORTE.Leave
        ' The amount is normalised to the same format CARGAR uses for IMPORTE, so the value that
        ' is saved matches what is shown.
        TXT_IMPORTE.Text = STR_FORMATO(DBL_FILTRO(TXT_IMPORTE.Text).ToString, 3, 2)
    End Sub
End Class
