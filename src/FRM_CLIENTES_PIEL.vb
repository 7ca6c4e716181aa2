Imports Microsoft.VisualBasic
Public Class FRM_CLIENTES_PIEL

   ''' <summary>
   ''' Mode set by Ficha: 1 edits an existing diagnosis row and 2 creates a new one. ProcessCmdKey,
   ''' CMD_ELIMINAR_Click and GUARDAR each branch on this value.
   ''' </summary>
   Private INT_ACCION As Integer
   ''' <summary>
   ''' ID of the row on screen. Ficha sets it and CARGAR replaces it on every load, so paging,
   ''' saving and deleting always act on the row being shown. Zero means no row is loaded, and
   ''' paging is then disabled.
   ''' </summary>
   Private LID_LOCAL As Long = 0
   ''' <summary>
   ''' Client whose diagnosis rows are browsed. It limits the paging queries and is written as
   ''' ID_CLIENTE when a new row is inserted.
   ''' </summary>
   Private LID_CLIENTE As Long = 0

   Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
      ' Closes the dialog opened by ShowDialog in Ficha without saving anything.
      Me.Dispose()
   End Sub

   'teclas de movimientos
   Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
      Dim STR_SQL As String = ""
      'si se pulsa re pag o av pag
      If INT_ACCION <> 1 Or LID_LOCAL = 0 Then
         Return MyBase.ProcessCmdKey(msg, keyData)
      Else
         ' WParam holds the virtual-key code; &H21 is Page Up and &H22 is Page Down.
         Select Case (msg.WParam.ToInt32())
            'REPAG
            Case &H21
               ' The previous row is the highest ID below the current one for the same client and
               ' logged user, skipping soft-deleted rows. Example: with live IDs 4, 7 and 9 and 9
               ' shown, this returns 7.
               STR_SQL = "SELECT TOP 1 ID FROM TBL_CLIENTES_DIAGNOSTICO WHERE ID < " & LID_LOCAL & " AND ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN & " AND ELIMINADO = 0 ORDER BY ID DESC"
               Dim I_ID_ANT As Long = LNG_SCALAR(STR_SQL, "", "")
               ' Only a positive ID lower than the current one is loaded. Any other result leaves
               ' the current row on screen.
               If I_ID_ANT < LID_LOCAL And I_ID_ANT > 0 Then
                  CARGAR(I_ID_ANT)
               End If
               ' Returning True marks the key as handled even when nothing was loaded, so the
               ' focused control does not react to it as well.
               Return True
            'AV PAG
            Case &H22
               ' The next row is the lowest ID above the current one under the same filters.
               ' Example: with 4 shown and live IDs 4, 7 and 9, this returns 7.
               STR_SQL = "SELECT TOP 1 ID FROM TBL_CLIENTES_DIAGNOSTICO WHERE ID > " & LID_LOCAL & " AND ID_CLIENTE = " & LID_CLIENTE & " AND ID_USUARIO = " & LID_LOGIN & " AND ELIMINADO = 0 ORDER BY ID"
               Dim I_ID_SIG As Long = LNG_SCALAR(STR_SQL, "", "")
               If I_ID_SIG > LID_LOCAL And I_ID_SIG > 0 Then
                  CARGAR(I_ID_SIG)
               End If
               Return True
         End Select

         ' Call the base class ProcessCmdKey() method
         ' to handle any keys not handled here.
         Return MyBase.ProcessCmdKey(msg, keyData)
      End If
   End Function

   Private Sub FRM_CLIENTES_PIEL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      'ASIGNAR COLOR AL FORMULARIO
      ASIGNAR_COLOR_FORM(Me)

      ' The permission check runs before anything else. Without the clients permission the form
      ' closes at once.
      If BLN_SEG(INT_BLNSEG.CLIENTES) = False Then
         MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
         Me.Dispose()
         Exit Sub
      End If
      ' In read-only mode both Save and Delete are disabled. CARGAR sets the Save state again on
      ' every load.
      If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then
         CMD_ELIMINAR.Enabled = False
         CMD_GUARDAR.Enabled = False
      End If
      'SEGUIRIDAD PARA BORRAR
      If BLN_SEG(INT_BLNSEG.ELIMINARADMIN) = True Then
         CMD_ELIMINAR.Enabled = False
      End If
   End Sub

   'MOSTRAR EL FORMULARIO
   Public Sub Ficha(ByVal sACCION As Integer, ByVal ID_CLIENTE As Long, Optional ByVal LID As Long = 0)
      INT_ACCION = sACCION
      LID_LOCAL = LID
      LID_CLIENTE = ID_CLIENTE
      CARGAR_COMBOS()
      'LIMPIAR
      LIMPIAR()
      'segun operacion
      Select Case sACCION
         Case 1 'modificar
            CARGAR(LID_LOCAL)
         Case 2 'nuevo
            DTP_FECHA.Focus()
      End Select
      Me.ShowDialog()
   End Sub

   Private Sub CARGAR_COMBOS()
      Dim STR_SQL As String
      ' Gets the distinct control names configured for this form. Each name is matched only
      ' against ComboBoxes placed directly on the form, because Me.Controls does not include
      ' controls nested inside containers.
      STR_SQL = "SELECT DISTINCT CONTROL FROM TBL_CLIENTES_COMBOS WHERE FICHA = 'TP_DIAGNOSTICO'"

      Try
         Dim TPVW As New SoldaVioWs.Services
         TPVW.Url = STR_SERVIDOR & "/Services.asmx"

         Dim dt As DataTable = TPVW.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
         With dt.CreateDataReader
            While .Read()
               For Each ctl As Control In Me.Controls
                  If TypeOf ctl Is ComboBox Then
                     'rellenar el combo
                     Dim CMB_LOCAL As ComboBox = ctl
                     If CMB_LOCAL.Name = .Item("CONTROL").ToString Then
                        ' For each matching combo, a second query loads NOMBRE as the displayed
                        ' text and VALOR as the value.
                        STR_SQL = "SELECT NOMBRE, VALOR FROM TBL_CLIENTES_COMBOS WHERE FICHA = 'TP_DIAGNOSTICO' AND CONTROL = '" & .Item("CONTROL").ToString & "'"
                        LLENAR_COMBO(CMB_LOCAL, STR_SQL, "NOMBRE", "VALOR")
                     End If
                  End If
               Next
            End While
            .Close()
            TPVW.Dispose()
            TPVW = Nothing
         End With
      Catch EX As Exception
         ' On any failure, combos filled before the error keep their items and the rest stay
         ' empty.
         MsgBox("ERROR CARGANDO LISTAS", MsgBoxStyle.Exclamation)
      End Try
   End Sub


   ''' <summary>
   ''' Resets every field to the state for a new record: today's date, no combo selection and empty
   ''' notes.
   ''' </summary>
   Private Sub LIMPIAR()
      DTP_FECHA.Value = Today
      CMB_DIAGNOSTICO.SelectedValue = 0
      CMB_DIAGNOSTICO.Text = ""
      CMB_DIAGNOSTICO2.SelectedValue = 0
      CMB_DIAGNOSTICO2.Text = ""
      CMB_TASA_LIPIDICA.SelectedValue = 0
      CMB_TASA_LIPIDICA.Text = ""
      CMB_TASA_HIDRATACION.SelectedValue = 0
      CMB_TASA_HIDRATACION.Text = ""
      CMB_TACTO_GROSOR.SelectedValue = 0
      CMB_TACTO_GROSOR.Text = ""
      CMB_PROBLEMAS.SelectedValue = 0
      CMB_PROBLEMAS.Text = ""
      TXT_ANOTACIONES.Text = ""
   End Sub

   Private Sub CARGAR(ByVal LID As Long)
      ' Save is enabled again on each load unless the user is read-only, because a failed earlier
      ' load disables it.
      CMD_GUARDAR.Enabled = Not BLN_SEG(INT_BLNSEG.SOLOLECTURA)
      Dim STR_SQL As String
      STR_SQL = ""

      LID_LOCAL = LID
      'cargar
      STR_SQL = "SELECT * FROM TBL_CLIENTES_DIAGNOSTICO WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN
      Dim TPVW As SoldaVioWs.Services = Nothing
      Try
         TPVW = New SoldaVioWs.Services
         TPVW.Url = STR_SERVIDOR & "/Services.asmx"

         Dim dt As DataTable = TPVW.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
         Using RDR As DataTableReader = dt.CreateDataReader
         With RDR
            While .Read()

               ' Each stored value goes through DBL_FILTRO and is set as the combo's
               ' SelectedValue, which selects the item with that VALOR.
               CMB_DIAGNOSTICO.SelectedValue = DBL_FILTRO(.Item("DIAGNOSTICO").ToString.Trim)
               CMB_DIAGNOSTICO2.SelectedValue = DBL_FILTRO(.Item("DIAGNOSTICO2").ToString.Trim)
               CMB_TASA_LIPIDICA.SelectedValue = DBL_FILTRO(.Item("TASA_LIPIDICA").ToString.Trim)
               CMB_TASA_HIDRATACION.SelectedValue = DBL_FILTRO(.Item("TASA_HIDRATACION").ToString.Trim)
               CMB_TACTO_GROSOR.SelectedValue = DBL_FILTRO(.Item("TACTO_GROSOR").ToString.Trim)
               CMB_PROBLEMAS.SelectedValue = DBL_FILTRO(.Item("PROBLEMAS").ToString.Trim)
               TXT_ANOTACIONES.Text = STR_FORMATO(.Item("ANOTACIONES").ToString.Trim, 6, 2)

               ' A null date leaves DTP_FECHA unchanged. On the first load that is today's date
               ' from LIMPIAR; when paging, it is the date of the previously shown row.
               If .Item("FECHA") IsNot DBNull.Value Then
                  DTP_FECHA.Text = STR_FORMATO(.Item("FECHA").ToString.Trim, 1, 2)
               End If
            End While
            .Close()
            TPVW.Dispose()
            TPVW = Nothing
         End With
         End Using
      Catch EX As Exception
         ' After a failed load Save is disabled, so a partly filled form cannot be written over
         ' the row.
         CMD_GUARDAR.Enabled = False
         MsgBox("ERROR CARGANDO EL REGISTRO", MsgBoxStyle.Exclamation)
      Finally
         ' Disposes the service only if the Try body failed before its own disposal. On success
         ' TPVW is already Nothing.
         If TPVW IsNot Nothing Then TPVW.Dispose()
      End Try

   End Sub

   Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
      GUARDAR()
   End Sub
   ''' <summary>
   ''' In new mode Delete just closes the form. In edit mode it sets ELIMINADO = 1, so the row stays
   ''' in the table but the paging queries skip it.
   ''' </summary>
   Private Sub CMD_ELIMINAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
      Dim STR_SQL As String
      STR_SQL = ""
      Select Case INT_ACCION
         Case 2
            Me.Dispose()
            Exit Sub
         Case 1
            ' Only Yes deletes; No and Cancel leave the form open.
            If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", vbYesNoCancel, "REGISTRO: " & LID_LOCAL) = vbYes Then
               STR_SQL = "UPDATE TBL_CLIENTES_DIAGNOSTICO SET ELIMINADO = 1 " & _
                           " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
               If SQL_QUERY(STR_SQL, "", "") Then
                  Me.Dispose()
               Else
                  MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
               End If
            End If
      End Select
   End Sub

   ''' <summary>
   ''' Builds an UPDATE for edit mode or an INSERT for new mode over the same columns, with
   ''' SQL_FORMATO and COMBO_FORMATO producing each value's text. The form closes only when
   ''' SQL_QUERY succeeds; otherwise the user's input stays on screen.
   ''' </summary>
   Private Sub GUARDAR()
      Dim STR_SQL As String
      STR_SQL = ""

      Select Case INT_ACCION
         'modificando
         Case 1
            STR_SQL = "UPDATE TBL_CLIENTES_DIAGNOSTICO SET"
            STR_SQL = STR_SQL & " FECHA = " & SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
            STR_SQL = STR_SQL & " DIAGNOSTICO = " & COMBO_FORMATO(CMB_DIAGNOSTICO) & ","
            STR_SQL = STR_SQL & " DIAGNOSTICO2 = " & COMBO_FORMATO(CMB_DIAGNOSTICO2) & ","
            STR_SQL = STR_SQL & " TASA_LIPIDICA = " & COMBO_FORMATO(CMB_TASA_LIPIDICA) & ","
            STR_SQL = STR_SQL & " TASA_HIDRATACION = " & COMBO_FORMATO(CMB_TASA_HIDRATACION) & ","
            STR_SQL = STR_SQL & " TACTO_GROSOR = " & COMBO_FORMATO(CMB_TACTO_GROSOR) & ","
            STR_SQL = STR_SQL & " PROBLEMAS = " & COMBO_FORMATO(CMB_PROBLEMAS) & ","
            STR_SQL = STR_SQL & " ANOTACIONES = " & SQL_FORMATO(TXT_ANOTACIONES.Text, 6, 2)
            ' The update is limited to the row on screen and to the logged user.
            STR_SQL = STR_SQL & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

         'nuevo
         Case 2
            STR_SQL = " INSERT INTO TBL_CLIENTES_DIAGNOSTICO (ID_CLIENTE, ID_USUARIO, FECHA, DIAGNOSTICO, DIAGNOSTICO2, TASA_LIPIDICA, TASA_HIDRATACION, TACTO_GROSOR, PROBLEMAS, ANOTACIONES, ELIMINADO)"
            ' A new row takes its client from Ficha and its user from LID_LOGIN.
            STR_SQL = STR_SQL & " VALUES (" & LID_CLIENTE & "," & LID_LOGIN & ","
            STR_SQL = STR_SQL & SQL_FORMATO(DTP_FECHA.Text, 1, 2) & ","
            STR_SQL = STR_SQL & COMBO_FORMATO(CMB_DIAGNOSTICO) & ","
            STR_SQL = STR_SQL & COMBO_FORMATO(CMB_DIAGNOSTICO2) & ","
            STR_SQL = STR_SQL & COMBO_FORMATO(CMB_TASA_LIPIDICA) & ","
            STR_SQL = STR_SQL & COMBO_FORMATO(CMB_TASA_HIDRATACION) & ","
            STR_SQL = STR_SQL & COMBO_FORMATO(CMB_TACTO_GROSOR) & ","
            STR_SQL = STR_SQL & COMBO_FORMATO(CMB_PROBLEMAS) & ","
            ' New rows start with ELIMINADO = 0, so they appear when paging.
            STR_SQL = STR_SQL & SQL_FORMATO(TXT_ANOTACIONES.Text, 6, 2) & ",0)"

      End Select

      If SQL_QUERY(STR_SQL, "", "") Then
         Me.Dispose()
      Else
         MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
      End If
   End Sub

End Class
