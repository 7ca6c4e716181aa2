Partial Public Class FRM_SEGURIDAD_DETALLE
    Inherits Form

    ''' <summary>
    ''' The checks run in order and stop at the first failure, which shows a message, focuses the
    ''' control and returns False. Lengths count trimmed text, so "  abc  " counts as 3 and fails.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean
        If TXT_USUARIO.Text.Trim = "" Then
            MsgBox("EL CAMPO USUARIO NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            TXT_USUARIO.Focus()
            Return False
        End If

        If TXT_USUARIO.Text.Trim.Length < 6 Then
            MsgBox("EL USUARIO DEBE CONTENER ALMENOS 6 CARACTERES")
            TXT_USUARIO.Focus()
            Return False
        End If


        ' By this point the trimmed length is already at least 6, so only the mode decides. New
        ' users (mode 2) are checked against CS_LOGIN, and an ID above 0 rejects the name; edits
        ' skip this check.
        If TXT_USUARIO.Text.Trim.Length >= 6 And INT_ACCION = 2 Then
            ' The name is searched in CS_LOGIN, not in TBL_SEGURIDAD where the record is written.
            Dim sql As String = "SELECT ID FROM CS_LOGIN WHERE USUARIO = " & SQL_FORMATO(TXT_USUARIO.Text, 6, 2)
            If LNG_SCALAR(sql, STR_BD_LOGIN, STR_SERVIDOR_LOGIN) > 0 Then
                MsgBox("ESTE USUARIO YA ESTA REGISTRADO EN EL SISTEMA. UTILICE OTRO NOMBRE.")
                TXT_USUARIO.Focus()
                Return False
            End If
        End If

        If TXT_PASSWORD.Text.Trim = "" Then
            MsgBox("LA CONTRASEÑA NUEVA NO PUEDE ESTAR EN BLANCO")
            TXT_PASSWORD.Focus()
            Return False
        End If

        ' Trimmed length counts, so "ab cde" has 6 characters and passes.
        If TXT_PASSWORD.Text.Trim.Length < 6 Then
            MsgBox("LA CONTRASEÑA DEBE TENER AL MENOS 6 CARACTERES")
            TXT_PASSWORD.Focus()
            Return False
        End If

        If TXT_CONFIRMAR.Text.Trim = "" Then
            MsgBox("LA CONTRASEÑA DE CONFIRMACION NO PUEDE ESTAR EN BLANCO")
            TXT_CONFIRMAR.Focus()
            Return False
        End If

        ' Both texts are compared after Trim, so trailing spaces in only one box still match. The
        ' value saved is TXT_PASSWORD.Text as typed.
        If TXT_PASSWORD.Text.Trim <> TXT_CONFIRMAR.Text.Trim Then
            MsgBox("LA CONTRASEÑA NUEVA Y LA CONFIRMACION NO COINCIDEN")
            TXT_CONFIRMAR.Focus()
            Return False
        End If

        ' The check reads the combo text, not a selected item, so a typed number outside the list
        ' also passes.
        If CMB_EMPLEADO.Text = "" Then
            MsgBox("Debe especificar el numero de empleado")
            CMB_EMPLEADO.Focus()
            Return False
        End If
        Return True
    End Function


    ''' <summary>
    ''' A new record has nothing stored, so the button just closes the form. Edit mode jumps to the
    ''' confirmation, and any other mode does nothing.
    ''' </summary>
    Private Sub CMD_ELIMINAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_ELIMINAR.Click
        Dim STR_SQL As String = ""

        Select Case INT_ACCION
            Case 2
                Me.Dispose()
                Exit Sub

            Case 1
                GoTo BORRAR
        End Select
        Exit Sub

BORRAR:
        ' Only Yes deletes; No and Cancel leave the form open and unchanged.
        If MsgBox("SE VA A ELIMINAR EL REGISTRO. ¿ESTA SEGURO?", _
             vbYesNoCancel, "REGISTRO: " & LID_LOCAL) = vbYes Then
            ' This is a soft delete: the row stays in TBL_SEGURIDAD with ELIMINADO = 1, limited to
            ' this ID and the logged-in user.
            STR_SQL = "UPDATE TBL_SEGURIDAD SET ELIMINADO = 1 " & _
                    " WHERE ID = " & LID_LOCAL & _
                    " AND ID_USUARIO = " & LID_LOGIN

            ' The form closes only when SQL_QUERY reports success; otherwise it stays open so the
            ' user can try again.
            If SQL_QUERY(STR_SQL, STR_BD_LOGIN, STR_SERVIDOR_LOGIN) Then
                Me.Dispose()
            Else
                MsgBox("ERROR BORRANDO", MsgBoxStyle.Exclamation)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds one INSERT or UPDATE from the controls, runs it through SQL_QUERY on the login
    ''' database and returns True on success.
    ''' </summary>
    Private Function GUARDAR() As Boolean

        Dim STR_SQL As String = ""

        Select Case INT_ACCION
            Case 2
                ' The INSERT is positional, with 37 columns and 37 values in the same order, from
                ' ID_USUARIO first to ELIMINADO last. A permission added to one list must go into
                ' the other at the same position.
                STR_SQL = " INSERT INTO TBL_SEGURIDAD (ID_USUARIO, USUARIO, CLAVE, EMPLEADO, DIETARIO, CLIENTES, PROVEEDORES, REFERENCIAS, STOCK, AUXILIARES, CONFIGSMS, "
                STR_SQL += " ENVIARCUMPLE, ENVIARCITAS, PUNTOS, VENTACRUZADA, PEDIDOS, FACPROVEEDOR, VENCIMIENTOS, DATOSEMPRESA, CONFIGIMPRESORA, "
                STR_SQL += " PRESUPUESTOS, TICKETS, FACTURAS, DEUDAS, GASTOS, TOTALCAJA, LISTADOS, RENDIMIENTO, ANALISIS, OCULTARPVC, SOLOLECTURA, ELIMINARADMIN, "
                STR_SQL += " CAJA2FECHAS, VERSOLOHOY, DATOSCLIENTES, ENVIARPROMO, ELIMINADO) "

                ' New rows belong to the logged-in user and start with ELIMINADO = 0, the value
                ' that deleting changes to 1.
                STR_SQL += " VALUES (" & LID_LOGIN & ","
                STR_SQL += SQL_FORMATO(TXT_USUARIO.Text, 6, 2) & ","
                STR_SQL += SQL_FORMATO(TXT_PASSWORD.Text, 6, 2) & ","
                STR_SQL += SQL_FORMATO(CMB_EMPLEADO.Text, 6, 2) & ","
                ' Only the "1" checkboxes are saved. The "2" boxes are kept as their opposites by
                ' the handlers below and are not stored.
                STR_SQL += BOOL_FORMATO(CHK_DIETARIO1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_CLIENTES1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_PROVEEDORES1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_REFERENCIAS1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_STOCK1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_AUXILIARES1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_CONFIGSMS1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_ENVIARCUMPLE1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_ENVIARCITAS1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_PUNTOS1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_VENTACRUZADA1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_PEDIDOS1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_FACPROVEEDOR1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_VENCIMIENTOS1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_DATOSEMPRESA1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_CONFIGIMPRESORA1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_PRESUPUESTOS1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_TICKETS1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_FACTURAS1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_DEUDAS1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_GASTOS1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_TOTALCAJA1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_LISTADOS1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_RENDIMIENTO1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_ANALISIS1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_OCULTARPVC1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_SOLOLECTURA1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_ELIMINARADMIN1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_CAJA2FECHAS1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_VERSOLOHOY1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_DATOSCLIENTES1.Checked) & ","
                STR_SQL += BOOL_FORMATO(CHK_ENVIARPROMO1.Checked) & ",0)"

            Case 1
                ' The UPDATE names each column, so the order is free, but the last assignment must
                ' have no trailing comma before WHERE. ID_USUARIO and ELIMINADO are left
                ' unchanged.
                STR_SQL = "UPDATE TBL_SEGURIDAD SET"
                STR_SQL += " USUARIO = " & SQL_FORMATO(TXT_USUARIO.Text, 6, 2) & ","
                STR_SQL += " CLAVE = " & SQL_FORMATO(TXT_PASSWORD.Text, 6, 2) & ","
                STR_SQL += " EMPLEADO = " & SQL_FORMATO(CMB_EMPLEADO.Text, 6, 2) & ","
                STR_SQL += " DIETARIO = " & BOOL_FORMATO(CHK_DIETARIO1.Checked) & ","
                STR_SQL += " CLIENTES = " & BOOL_FORMATO(CHK_CLIENTES1.Checked) & ","
                STR_SQL += " PROVEEDORES = " & BOOL_FORMATO(CHK_PROVEEDORES1.Checked) & ","
                STR_SQL += " REFERENCIAS = " & BOOL_FORMATO(CHK_REFERENCIAS1.Checked) & ","
                STR_SQL += " STOCK = " & BOOL_FORMATO(CHK_STOCK1.Checked) & ","
                STR_SQL += " AUXILIARES = " & BOOL_FORMATO(CHK_AUXILIARES1.Checked) & ","
                STR_SQL += " CONFIGSMS = " & BOOL_FORMATO(CHK_CONFIGSMS1.Checked) & ","
                STR_SQL += " ENVIARCUMPLE = " & BOOL_FORMATO(CHK_ENVIARCUMPLE1.Checked) & ","
                STR_SQL += " ENVIARCITAS = " & BOOL_FORMATO(CHK_ENVIARCITAS1.Checked) & ","
                STR_SQL += " PUNTOS = " & BOOL_FORMATO(CHK_PUNTOS1.Checked) & ","
                STR_SQL += " VENTACRUZADA = " & BOOL_FORMATO(CHK_VENTACRUZADA1.Checked) & ","
                STR_SQL += " PEDIDOS = " & BOOL_FORMATO(CHK_PEDIDOS1.Checked) & ","
                STR_SQL += " FACPROVEEDOR = " & BOOL_FORMATO(CHK_FACPROVEEDOR1.Checked) & ","
                STR_SQL += " VENCIMIENTOS = " & BOOL_FORMATO(CHK_VENCIMIENTOS1.Checked) & ","
                STR_SQL += " DATOSEMPRESA = " & BOOL_FORMATO(CHK_DATOSEMPRESA1.Checked) & ","
                STR_SQL += " CONFIGIMPRESORA = " & BOOL_FORMATO(CHK_CONFIGIMPRESORA1.Checked) & ","
                STR_SQL += " PRESUPUESTOS = " & BOOL_FORMATO(CHK_PRESUPUESTOS1.Checked) & ","
                STR_SQL += " TICKETS = " & BOOL_FORMATO(CHK_TICKETS1.Checked) & ","
                STR_SQL += " FACTURAS = " & BOOL_FORMATO(CHK_FACTURAS1.Checked) & ","
                STR_SQL += " DEUDAS = " & BOOL_FORMATO(CHK_DEUDAS1.Checked) & ","
                STR_SQL += " GASTOS = " & BOOL_FORMATO(CHK_GASTOS1.Checked) & ","
                STR_SQL += " TOTALCAJA = " & BOOL_FORMATO(CHK_TOTALCAJA1.Checked) & ","
                STR_SQL += " LISTADOS = " & BOOL_FORMATO(CHK_LISTADOS1.Checked) & ","
                STR_SQL += " RENDIMIENTO = " & BOOL_FORMATO(CHK_RENDIMIENTO1.Checked) & ","
                STR_SQL += " ANALISIS = " & BOOL_FORMATO(CHK_ANALISIS1.Checked) & ","
                STR_SQL += " ENVIARPROMO = " & BOOL_FORMATO(CHK_ENVIARPROMO1.Checked) & ","
                STR_SQL += " OCULTARPVC = " & BOOL_FORMATO(CHK_OCULTARPVC1.Checked) & ","
                STR_SQL += " SOLOLECTURA = " & BOOL_FORMATO(CHK_SOLOLECTURA1.Checked) & ","
                STR_SQL += " ELIMINARADMIN = " & BOOL_FORMATO(CHK_ELIMINARADMIN1.Checked) & ","
                STR_SQL += " CAJA2FECHAS = " & BOOL_FORMATO(CHK_CAJA2FECHAS1.Checked) & ","
                STR_SQL += " VERSOLOHOY = " & BOOL_FORMATO(CHK_VERSOLOHOY1.Checked) & ","
                STR_SQL += " DATOSCLIENTES = " & BOOL_FORMATO(CHK_DATOSCLIENTES1.Checked)

                ' This uses the same key as CARGAR and the delete: this record of the logged-in
                ' user.
                STR_SQL += " WHERE ID = " & LID_LOCAL & _
                        " AND ID_USUARIO = " & LID_LOGIN
        End Select

        If SQL_QUERY(STR_SQL, STR_BD_LOGIN, STR_SERVIDOR_LOGIN) Then
            ' After a successful save the form counts as editing, so a later validation skips the
            ' duplicate-name check.
            INT_ACCION = 1
            Return True
        Else
            MsgBox("Error ACTUALIZANDO", MsgBoxStyle.Exclamation)
            Return False
        End If

    End Function

    Private Sub CMD_SALIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Closes the form without saving.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Keeps each "1"/"2" pair opposite. Ticking CHK_STOCK2 unchecks CHK_STOCK1, whose own event
    ''' then sets CHK_STOCK2 to True; that is already its value, so no further event fires and the
    ''' chain ends. Pairs missing from Handles are not linked here.
    ''' </summary>
    Private Sub CHK_DIETARIO1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                                                                                    CHK_DIETARIO1.CheckedChanged,
                                                                                  CHK_DIETARIO2.CheckedChanged,
                                                                                  CHK_CLIENTES1.CheckedChanged,
                                                                                  CHK_CLIENTES2.CheckedChanged,
                                                                                  CHK_PROVEEDORES1.CheckedChanged,
                                                                                  CHK_PROVEEDORES2.CheckedChanged,
                                                                                  CHK_REFERENCIAS1.CheckedChanged,
                                                                                  CHK_REFERENCIAS2.CheckedChanged,
                                                                                  CHK_STOCK1.CheckedChanged,
                                                                                  CHK_STOCK2.CheckedChanged,
                                                                                  CHK_AUXILIARES1.CheckedChanged,
                                                                                  CHK_AUXILIARES2.CheckedChanged

        Dim CHK As CheckBox = CType(sender, CheckBox)

        ' The sender's Name picks the partner, so it must match the designer name exactly. A
        ' renamed control falls through every case and leaves its partner unchanged.
        Select Case CHK.Name
            Case "CHK_STOCK1"
                If CHK.Checked Then
                    CHK_STOCK2.Checked = False
                Else
                    CHK_STOCK2.Checked = True
                End If
            Case "CHK_STOCK2"
                If CHK.Checked Then
                    CHK_STOCK1.Checked = False
                Else
                    CHK_STOCK1.Checked = True
                End If
            Case "CHK_REFERENCIAS1"
                If CHK.Checked Then
                    CHK_REFERENCIAS2.Checked = False
                Else
                    CHK_REFERENCIAS2.Checked = True
                End If
            Case "CHK_REFERENCIAS2"
                If CHK.Checked Then
                    CHK_REFERENCIAS1.Checked = False
                Else
                    CHK_REFERENCIAS1.Checked = True
                End If
            Case "CHK_PROVEEDORES1"
                If CHK.Checked Then
                    CHK_PROVEEDORES2.Checked = False
                Else
                    CHK_PROVEEDORES2.Checked = True
                End If
            Case "CHK_PROVEEDORES2"
                If CHK.Checked Then
                    CHK_PROVEEDORES1.Checked = False
                Else
                    CHK_PROVEEDORES1.Checked = True
                End If
            Case "CHK_DIETARIO1"
                If CHK.Checked Then
                    CHK_DIETARIO2.Checked = False
                Else
                    CHK_DIETARIO2.Checked = True
                End If
            Case "CHK_DIETARIO2"
                If CHK.Checked Then
                    CHK_DIETARIO1.Checked = False
                Else
                    CHK_DIETARIO1.Checked = True
                End If
            Case "CHK_CLIENTES1"
                If CHK.Checked Then
                    CHK_CLIENTES2.Checked = False
                Else
                    CHK_CLIENTES2.Checked = True
                End If
            Case "CHK_CLIENTES2"
                If CHK.Checked Then
                    CHK_CLIENTES1.Checked = False
                Else
                    CHK_CLIENTES1.Checked = True
                End If
            Case "CHK_AUXILIARES1"
                If CHK.Checked Then
                    CHK_AUXILIARES2.Checked = False
                Else
                    CHK_AUXILIARES2.Checked = True
                End If
            Case "CHK_AUXILIARES2"
                If CHK.Checked Then
                    CHK_AUXILIARES1.Checked = False
                Else
                    CHK_AUXILIARES1.Checked = True
                End If
        End Select
    End Sub


    ''' <summary>
    ''' Applies the same pairing rule to the VENCIMIENTOS, PEDIDOS and FACPROVEEDOR boxes.
    ''' </summary>
    Private Sub CHK_VENCIMIENTOS2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHK_VENCIMIENTOS1.CheckedChanged,
                                                                                            CHK_VENCIMIENTOS2.CheckedChanged,
                                                                                            CHK_PEDIDOS1.CheckedChanged,
                                                                                            CHK_PEDIDOS2.CheckedChanged,
                                                                                            CHK_FACPROVEEDOR2.CheckedChanged,
                                                                                            CHK_FACPROVEEDOR1.CheckedChanged
        Dim CHK As CheckBox = CType(sender, CheckBox)
        Select Case CHK.Name
            Case "CHK_VENCIMIENTOS1"
                If CHK.Checked Then
                    CHK_VENCIMIENTOS2.Checked = False
                Else
                    CHK_VENCIMIENTOS2.Checked = True
                End If
            Case "CHK_VENCIMIENTOS2"
                If CHK.Checked Then
                    CHK_VENCIMIENTOS1.Checked = False
                Else
                    CHK_VENCIMIENTOS1.Checked = True
                End If
            Case "CHK_PEDIDOS1"
                If CHK.Checked Then
                    CHK_PEDIDOS2.Checked = False
                Else
                    CHK_PEDIDOS2.Checked = True
                End If
            Case "CHK_PEDIDOS2"
                If CHK.Checked Then
                    CHK_PEDIDOS1.Checked = False
                Else
                    CHK_PEDIDOS1.Checked = True
                End If
            Case "CHK_FACPROVEEDOR1"
                If CHK.Checked Then
                    CHK_FACPROVEEDOR2.Checked = False
                Else
                    CHK_FACPROVEEDOR2.Checked = True
                End If
            Case "CHK_FACPROVEEDOR2"
                If CHK.Checked Then
                    CHK_FACPROVEEDOR1.Checked = False
                Else
                    CHK_FACPROVEEDOR1.Checked = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Applies the same pairing rule to the DATOSEMPRESA and CONFIGIMPRESORA boxes.
    ''' </summary>
    Private Sub CHK_PARAMETROS2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                                                                                        CHK_DATOSEMPRESA1.CheckedChanged,
                                                                                        CHK_DATOSEMPRESA2.CheckedChanged,
                                                                                        CHK_CONFIGIMPRESORA2.CheckedChanged,
                                                                                        CHK_CONFIGIMPRESORA1.CheckedChanged
        Dim CHK As CheckBox = CType(sender, CheckBox)
        Select Case CHK.Name
            Case "CHK_DATOSEMPRESA1"
                If CHK.Checked Then
                    CHK_DATOSEMPRESA2.Checked = False
                Else
                    CHK_DATOSEMPRESA2.Checked = True
                End If
            Case "CHK_DATOSEMPRESA2"
                If CHK.Checked Then
                    CHK_DATOSEMPRESA1.Checked = False
                Else
                    CHK_DATOSEMPRESA1.Checked = True
                End If
            Case "CHK_CONFIGIMPRESORA1"
                If CHK.Checked Then
                    CHK_CONFIGIMPRESORA2.Checked = False
                Else
                    CHK_CONFIGIMPRESORA2.Checked = True
                End If

            Case "CHK_CONFIGIMPRESORA2"
                If CHK.Checked Then
                    CHK_CONFIGIMPRESORA1.Checked = False
                Else
                    CHK_CONFIGIMPRESORA1.Checked = True
                End If

        End Select

    End Sub


    ''' <summary>
    ''' Enter in the confirmation box saves as the button would, but only while the button is
    ''' enabled, so a failed load still blocks saving.
    ''' </summary>
    Private Sub TXT_CONFIRMAR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TXT_CONFIRMAR.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' The KeyEventArgs is passed on as the click's EventArgs, and the click handler
                ' does not read it.
                If CMD_GUARDAR.Enabled Then CMD_GUARDAR_Click(sender, e)
        End Select
    End Sub

End Class
