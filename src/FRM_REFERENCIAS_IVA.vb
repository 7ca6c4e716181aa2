''' <summary>
''' Lets the user move all non-deleted references from one VAT type to another in a single bulk
''' change. On load it checks permissions. It then fills the origin combo with the VAT types that
''' the scope's references actually use, and the destination combo with the VAT types available to
''' that scope. The scope is the group when LID_GRUPO &gt; 0 and BLN_REFERENCIAS is True, otherwise
''' the logged-in user, and the same test picks the filter for the load, count and update queries.
''' Applying validates both combos, counts the matching references, asks for confirmation, then runs
''' one UPDATE.
''' </summary>
Public Class FRM_REFERENCIAS_IVA

    Private Sub FRM_REFERENCIAS_IVA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim STR_SQL As String = ""

        ASIGNAR_COLOR_FORM(Me)
        ' Lacking either permission closes the form before any query runs.
        If BLN_SEG(INT_BLNSEG.REFERENCIAS) = False Or BLN_SEG(INT_BLNSEG.AUXILIARES) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        ' With BLN_SEG(INT_BLNSEG.SOLOLECTURA) set, both buttons that change data are disabled and the screen only
        ' shows rates.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then
            CMD_APLICAR_CAMBIOS.Enabled = False
            Button3.Enabled = False
        End If
        ' In group scope the button that opens FRM_AUX_IVA stays disabled even for users with
        ' write access.
        If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then Button3.Enabled = False
        STR_SQL = "SELECT * FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 "
        STR_SQL += " AND ID IN ("
        STR_SQL += " SELECT DISTINCT IVA FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 "
        If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
            STR_SQL += " AND ID_GRUPO = " & LID_GRUPO & ")"
        Else
            STR_SQL += " AND ID_USUARIO = " & LID_LOGIN & ")"
        End If
        LLENAR_COMBO(CMB_IVA_ORIGINAL, STR_SQL, "DESCRIPCION", "ID")
        STR_SQL = "SELECT * FROM TBL_AUX_TIPO_IVA WHERE ELIMINADO = 0 "
        If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
            ' In group scope the destination list only offers VAT types whose ID_USUARIO is 0, not
            ' types owned by any single user.
            STR_SQL += " AND ID_USUARIO = 0 "
        Else
            STR_SQL += " AND ID_USUARIO = " & LID_LOGIN
        End If
        LLENAR_COMBO(CMB_IVA_DESTINO, STR_SQL, "DESCRIPCION", "ID")
    End Sub

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub CMD_APLICAR_CAMBIOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_APLICAR_CAMBIOS.Click
        Dim LNG_REGISTROS As Long
        Dim STR_SQL As String = ""

        If Me.VALIDAR_CONTROLES = False Then Exit Sub
        ' The count uses the same filter as the later UPDATE, so the number shown in the
        ' confirmation (for example 12) is the number of rows the update targets.
        STR_SQL = "SELECT COUNT(*) FROM TBL_REFERENCIAS WHERE ELIMINADO = 0 AND IVA = " & COMBO_FORMATO(CMB_IVA_ORIGINAL)
        If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
            STR_SQL += " AND ID_GRUPO = " & LID_GRUPO
        Else
            STR_SQL += " AND ID_USUARIO = " & LID_LOGIN
        End If
        LNG_REGISTROS = LNG_SCALAR(STR_SQL, "", "")
        ' A count of zero ends here with a message and no update is attempted.
        If LNG_REGISTROS = 0 Then
            MsgBox("NO SE HAN ENCONTRADO REFERENCIAS CON EL IVA ORIGEN SELECCIONADO")
        Else
            If MsgBox("SE HAN ENCONTRADO " & LNG_REGISTROS & " REFERENCIAS CON EL IVA " & CMB_IVA_ORIGINAL.Text & ". ¿ESTA COMPLETAMENTE SEGURO DE APLICAR LOS CAMBIOS?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                STR_SQL = "UPDATE TBL_REFERENCIAS SET IVA = " & COMBO_FORMATO(CMB_IVA_DESTINO) & " WHERE ELIMINADO = 0  AND IVA = " & COMBO_FORMATO(CMB_IVA_ORIGINAL)
                If LID_GRUPO > 0 And BLN_REFERENCIAS = True Then
                    STR_SQL += " AND ID_GRUPO = " & LID_GRUPO
                Else
                    STR_SQL += " AND ID_USUARIO = " & LID_LOGIN
                End If
                If SQL_QUERY(STR_SQL, "", "") = True Then
                    ' The form closes only when the update succeeds; on failure it stays open with
                    ' both selections kept.
                    Me.Dispose()
                Else
                    MsgBox("ERROR APLICANDO LOS CAMBIOS")
                End If
            End If
        End If

    End Sub


    Private Function VALIDAR_CONTROLES() As Boolean

        ' A COMBO_FORMATO value of 0 is treated as no selection.
        If COMBO_FORMATO(CMB_IVA_ORIGINAL) = 0 Then
            MsgBox("SELECCIONE UN TIPO DE IVA DE ORIGEN ANTES DE CONTINUAR")
            CMB_IVA_ORIGINAL.Focus()
            Return False
        End If
        If COMBO_FORMATO(CMB_IVA_DESTINO) = 0 Then
            MsgBox("SELECCIONE UN TIPO DE IVA DE DESTINO ANTES DE CONTINUAR")
            CMB_IVA_DESTINO.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The dialog is modal, and the combos here keep the lists loaded when the form opened.
        FRM_AUX_IVA.ShowDialog()
    End Sub
End Class
