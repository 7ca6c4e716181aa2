' Keeps each permission option, shown as a pair of check boxes with suffixes 1 and 2, in opposite
' states, so toggling either side flips its partner. Four handlers split the pairs by group. Each
' casts the sender, finds the partner through the sender's Name, and sets the partner to the
' negation of the sender's state. Setting the partner raises the partner's own CheckedChanged,
' which re-enters the same handler; the reverse assignment then equals the value the sender
' already holds, so no further event fires and the chain ends after one bounce.
Partial Public Class FRM_SEGURIDAD_DETALLE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Serves six pairs: TOTALCAJA, GASTOS, DEUDAS, FACTURAS, TICKETS and PRESUPUESTOS. For
    ''' example, checking CHK_GASTOS1 sets CHK_GASTOS2 to False. That change re-enters here under
    ''' the GASTOS2 case with Checked False, which sets CHK_GASTOS1 to True; it already is True, so
    ''' no event is raised and the cascade stops.
    ''' </summary>
    Private Sub CHK_TOTALCAJA2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHK_TOTALCAJA2.CheckedChanged, CHK_TOTALCAJA1.CheckedChanged, CHK_GASTOS2.CheckedChanged, CHK_GASTOS1.CheckedChanged, CHK_DEUDAS2.CheckedChanged, CHK_DEUDAS1.CheckedChanged, CHK_FACTURAS2.CheckedChanged, CHK_FACTURAS1.CheckedChanged, CHK_TICKETS2.CheckedChanged, CHK_TICKETS1.CheckedChanged, CHK_PRESUPUESTOS2.CheckedChanged, CHK_PRESUPUESTOS1.CheckedChanged
        Dim CHK = CType(sender, CheckBox)
        ' Dispatch compares the control's Name against literal strings, so a renamed control stays
        ' wired through Handles but matches no Case. With no Case Else, its changes then silently
        ' stop affecting the partner.
        Select Case CHK.Name
            ' The If/Else always assigns the partner, in both directions. Unchecking one side
            ' checks the other, so a change made through these boxes never leaves a pair both on
            ' or both off. A pair whose initial state is not opposite is only corrected once one
            ' of its boxes changes.
            Case Is = "CHK_TOTALCAJA1" : If CHK.Checked = True Then CHK_TOTALCAJA2.Checked = False Else CHK_TOTALCAJA2.Checked = True
            Case Is = "CHK_TOTALCAJA2" : If CHK.Checked = True Then CHK_TOTALCAJA1.Checked = False Else CHK_TOTALCAJA1.Checked = True
            Case Is = "CHK_TICKETS1" : If CHK.Checked = True Then CHK_TICKETS2.Checked = False Else CHK_TICKETS2.Checked = True
            Case Is = "CHK_TICKETS2" : If CHK.Checked = True Then CHK_TICKETS1.Checked = False Else CHK_TICKETS1.Checked = True
            Case Is = "CHK_PRESUPUESTOS1" : If CHK.Checked = True Then CHK_PRESUPUESTOS2.Checked = False Else CHK_PRESUPUESTOS2.Checked = True
            Case Is = "CHK_PRESUPUESTOS2" : If CHK.Checked = True Then CHK_PRESUPUESTOS1.Checked = False Else CHK_PRESUPUESTOS1.Checked = True
            Case Is = "CHK_GASTOS1" : If CHK.Checked = True Then CHK_GASTOS2.Checked = False Else CHK_GASTOS2.Checked = True
            Case Is = "CHK_GASTOS2" : If CHK.Checked = True Then CHK_GASTOS1.Checked = False Else CHK_GASTOS1.Checked = True
            Case Is = "CHK_FACTURAS1" : If CHK.Checked = True Then CHK_FACTURAS2.Checked = False Else CHK_FACTURAS2.Checked = True
            Case Is = "CHK_FACTURAS2" : If CHK.Checked = True Then CHK_FACTURAS1.Checked = False Else CHK_FACTURAS1.Checked = True
            Case Is = "CHK_DEUDAS1" : If CHK.Checked = True Then CHK_DEUDAS2.Checked = False Else CHK_DEUDAS2.Checked = True
            Case Is = "CHK_DEUDAS2" : If CHK.Checked = True Then CHK_DEUDAS1.Checked = False Else CHK_DEUDAS1.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern for the RENDIMIENTO, LISTADOS and ANALISIS pairs. Exactly one Case matches any
    ''' sender, so the order of the Case lines does not matter.
    ''' </summary>
    Private Sub CHK_ANALISIS2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHK_ANALISIS2.CheckedChanged, CHK_ANALISIS1.CheckedChanged, CHK_RENDIMIENTO2.CheckedChanged, CHK_RENDIMIENTO1.CheckedChanged, CHK_LISTADOS2.CheckedChanged, CHK_LISTADOS1.CheckedChanged
        Dim CHK = CType(sender, CheckBox)
        Select Case CHK.Name
            Case Is = "CHK_RENDIMIENTO1" : If CHK.Checked = True Then CHK_RENDIMIENTO2.Checked = False Else CHK_RENDIMIENTO2.Checked = True
            Case Is = "CHK_RENDIMIENTO2" : If CHK.Checked = True Then CHK_RENDIMIENTO1.Checked = False Else CHK_RENDIMIENTO1.Checked = True
            Case Is = "CHK_LISTADOS1" : If CHK.Checked = True Then CHK_LISTADOS2.Checked = False Else CHK_LISTADOS2.Checked = True
            Case Is = "CHK_LISTADOS2" : If CHK.Checked = True Then CHK_LISTADOS1.Checked = False Else CHK_LISTADOS1.Checked = True
            Case Is = "CHK_ANALISIS1" : If CHK.Checked = True Then CHK_ANALISIS2.Checked = False Else CHK_ANALISIS2.Checked = True
            Case Is = "CHK_ANALISIS2" : If CHK.Checked = True Then CHK_ANALISIS1.Checked = False Else CHK_ANALISIS1.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Covers the CONFIGSMS, ENVIARCITAS, ENVIARCUMPLE, PUNTOS, VENTACRUZADA and ENVIARPROMO pairs.
    ''' Both boxes of each pair are in this Handles list, so the re-entrant event for the partner
    ''' lands back in this method.
    ''' </summary>
    Private Sub CHK_VENTACRUZADA2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHK_VENTACRUZADA2.CheckedChanged, CHK_VENTACRUZADA1.CheckedChanged, CHK_PUNTOS2.CheckedChanged, CHK_PUNTOS1.CheckedChanged, CHK_ENVIARCITAS2.CheckedChanged, CHK_ENVIARCITAS1.CheckedChanged, CHK_ENVIARCUMPLE2.CheckedChanged, CHK_ENVIARCUMPLE1.CheckedChanged, CHK_CONFIGSMS2.CheckedChanged, CHK_CONFIGSMS1.CheckedChanged, CHK_ENVIARPROMO2.CheckedChanged, CHK_ENVIARPROMO1.CheckedChanged
        Dim CHK = CType(sender, CheckBox)
        Select Case CHK.Name
            Case Is = "CHK_CONFIGSMS1" : If CHK.Checked = True Then CHK_CONFIGSMS2.Checked = False Else CHK_CONFIGSMS2.Checked = True
            Case Is = "CHK_CONFIGSMS2" : If CHK.Checked = True Then CHK_CONFIGSMS1.Checked = False Else CHK_CONFIGSMS1.Checked = True
            Case Is = "CHK_ENVIARCITAS1" : If CHK.Checked = True Then CHK_ENVIARCITAS2.Checked = False Else CHK_ENVIARCITAS2.Checked = True
            Case Is = "CHK_ENVIARCITAS2" : If CHK.Checked = True Then CHK_ENVIARCITAS1.Checked = False Else CHK_ENVIARCITAS1.Checked = True
            Case Is = "CHK_ENVIARCUMPLE1" : If CHK.Checked = True Then CHK_ENVIARCUMPLE2.Checked = False Else CHK_ENVIARCUMPLE2.Checked = True
            Case Is = "CHK_ENVIARCUMPLE2" : If CHK.Checked = True Then CHK_ENVIARCUMPLE1.Checked = False Else CHK_ENVIARCUMPLE1.Checked = True
            Case Is = "CHK_PUNTOS1" : If CHK.Checked = True Then CHK_PUNTOS2.Checked = False Else CHK_PUNTOS2.Checked = True
            Case Is = "CHK_PUNTOS2" : If CHK.Checked = True Then CHK_PUNTOS1.Checked = False Else CHK_PUNTOS1.Checked = True
            Case Is = "CHK_VENTACRUZADA1" : If CHK.Checked = True Then CHK_VENTACRUZADA2.Checked = False Else CHK_VENTACRUZADA2.Checked = True
            Case Is = "CHK_VENTACRUZADA2" : If CHK.Checked = True Then CHK_VENTACRUZADA1.Checked = False Else CHK_VENTACRUZADA1.Checked = True
            Case Is = "CHK_ENVIARPROMO1" : If CHK.Checked = True Then CHK_ENVIARPROMO2.Checked = False Else CHK_ENVIARPROMO2.Checked = True
            Case Is = "CHK_ENVIARPROMO2" : If CHK.Checked = True Then CHK_ENVIARPROMO1.Checked = False Else CHK_ENVIARPROMO1.Checked = True
        End Select

    End Sub

    ''' <summary>
    ''' The method name refers to one box, but the Handles list decides what runs here: six pairs,
    ''' from VERSOLOHOY to CAJA2FECHAS.
    ''' </summary>
    Private Sub CHK_DATOSCLIENTES2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHK_VERSOLOHOY2.CheckedChanged, CHK_VERSOLOHOY1.CheckedChanged, CHK_CAJA2FECHAS2.CheckedChanged, CHK_CAJA2FECHAS1.CheckedChanged, CHK_ELIMINARADMIN2.CheckedChanged, CHK_ELIMINARADMIN1.CheckedChanged, CHK_SOLOLECTURA2.CheckedChanged, CHK_SOLOLECTURA1.CheckedChanged, CHK_OCULTARPVC2.CheckedChanged, CHK_OCULTARPVC1.CheckedChanged, CHK_DATOSCLIENTES2.CheckedChanged, CHK_DATOSCLIENTES1.CheckedChanged
        Dim CHK = CType(sender, CheckBox)
        Select Case CHK.Name
            Case Is = "CHK_VERSOLOHOY1" : If CHK.Checked = True Then CHK_VERSOLOHOY2.Checked = False Else CHK_VERSOLOHOY2.Checked = True
            Case Is = "CHK_VERSOLOHOY2" : If CHK.Checked = True Then CHK_VERSOLOHOY1.Checked = False Else CHK_VERSOLOHOY1.Checked = True
            Case Is = "CHK_SOLOLECTURA1" : If CHK.Checked = True Then CHK_SOLOLECTURA2.Checked = False Else CHK_SOLOLECTURA2.Checked = True
            Case Is = "CHK_SOLOLECTURA2" : If CHK.Checked = True Then CHK_SOLOLECTURA1.Checked = False Else CHK_SOLOLECTURA1.Checked = True
            Case Is = "CHK_OCULTARPVC1" : If CHK.Checked = True Then CHK_OCULTARPVC2.Checked = False Else CHK_OCULTARPVC2.Checked = True
            Case Is = "CHK_OCULTARPVC2" : If CHK.Checked = True Then CHK_OCULTARPVC1.Checked = False Else CHK_OCULTARPVC1.Checked = True
            Case Is = "CHK_ELIMINARADMIN1" : If CHK.Checked = True Then CHK_ELIMINARADMIN2.Checked = False Else CHK_ELIMINARADMIN2.Checked = True
            Case Is = "CHK_ELIMINARADMIN2" : If CHK.Checked = True Then CHK_ELIMINARADMIN1.Checked = False Else CHK_ELIMINARADMIN1.Checked = True
            Case Is = "CHK_DATOSCLIENTES1" : If CHK.Checked = True Then CHK_DATOSCLIENTES2.Checked = False Else CHK_DATOSCLIENTES2.Checked = True
            Case Is = "CHK_DATOSCLIENTES2" : If CHK.Checked = True Then CHK_DATOSCLIENTES1.Checked = False Else CHK_DATOSCLIENTES1.Checked = True
            Case Is = "CHK_CAJA2FECHAS1" : If CHK.Checked = True Then CHK_CAJA2FECHAS2.Checked = False Else CHK_CAJA2FECHAS2.Checked = True
            Case Is = "CHK_CAJA2FECHAS2" : If CHK.Checked = True Then CHK_CAJA2FECHAS1.Checked = False Else CHK_CAJA2FECHAS1.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Passes True to MARCAR_CHECKS. Any box it changes that appears in the Handles lists above
    ''' also flips its partner. If it sets both boxes of a pair to True, the second assignment
    ''' unchecks the first, so the box set last is the one that ends checked.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        MARCAR_CHECKS(True)
    End Sub
    ''' <summary>
    ''' Passes False to MARCAR_CHECKS. Through the same handlers, clearing one box of a pair checks
    ''' its partner. If both boxes of a pair are set to False in turn, the box set last ends
    ''' unchecked and its partner ends checked.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        MARCAR_CHECKS(False)
    End Sub

End Class
