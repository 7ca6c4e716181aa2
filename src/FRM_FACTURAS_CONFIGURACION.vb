''' <summary>
''' Lets the user view and change how invoices and tickets print, along with the footer texts, logo
''' and label choice kept in the TBL_DATOS_CONTROL row of the logged-in user. Load checks
''' permissions, fills the printer list and the label combo, and then calls CARGAR, which copies the
''' shared STR_ settings into the controls and reads the control row through the web service.
''' GUARDAR writes each print setting both to the registry, through SaveSetting under "ZALVORIO",
''' "CONFIG", and to the shared STR_ variables, and then sends an UPDATE for the control row. Saving
''' and the test print both run GUARDAR first and stop if it reports failure.
''' </summary>
Public Class FRM_FACTURAS_CONFIGURACION


    ''' <summary>
    ''' Closes the form without saving anything.
    ''' </summary>
    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub FRM_FACTURAS_CONFIGURACION_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call ASIGNAR_COLOR_FORM(Me)
        ' Access is checked before anything loads; Exit Sub after Dispose keeps the rest of Load
        ' from filling controls on a form already being torn down.
        If BLN_SEG(INT_BLNSEG.CONFIGIMPRESORA) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If
        ' Read-only users can still open and view the settings, but the save button is disabled.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then
            CMD_GUARDAR.Enabled = False
        End If

        Dim CONFIG As New Printing.PrinterSettings
        For Each PRN As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            CMB_IMPRESORAS.Items.Add(PRN)
        Next

        ' The label combo is filled before CARGAR so that CARGAR's SelectedValue assignment can
        ' find the stored ID among the items.
        Call LLENAR_COMBO(CMB_ETIQUETAS, "SELECT * FROM TBL_AUX_ETIQUETAS WHERE ELIMINADO = 0", "NOMBRE", "ID")
        Call CARGAR()

    End Sub
    Private Sub CARGAR()
        CMB_IMPRESORAS.Text = STR_IMPRESORA
        ' Only "0" and "1" are recognised; any other stored value leaves both radio buttons as the
        ' designer set them.
        If STR_TICKET_A4 = "0" Then
            RB_A4.Checked = True
        ElseIf STR_TICKET_A4 = "1" Then
            RB_TIKETS.Checked = True
        End If

        TXT_COPIAS.Text = STR_COPIAS
        TXT_LINEAS.Text = STR_LINEAS
        ' Each checkbox is only ever switched on here, so a value other than "1" leaves the
        ' designer's default in place.
        If STR_CAJON = "1" Then
            CHK_CAJON.Checked = True
        End If
        If STR_IMPRIMIR_TICKET = "1" Then
            CHK_TICKET.Checked = True
        End If
        If STR_CORTAR = "1" Then
            CHK_CORTAR.Checked = True
        End If
        If STR_MOSTRAR = "1" Then
            CHK_MOSTRAR.Checked = True
        End If


        Dim WS As SoldaVioWs.Services = Nothing
        Try
            Dim SQL As String
            ' The row is keyed by LID_LOGIN, the same key GUARDAR uses in its UPDATE.
            SQL = "SELECT * FROM TBL_DATOS_CONTROL WHERE ID = " & LID_LOGIN
            Dim Table As DataTable
            WS = New SoldaVioWs.Services
            WS.Url = STR_SERVIDOR & "/Services.asmx"
            Table = WS.DB_DATATABLE(SQL, STR_TOKEN, STR_BD)
            Dim Reader As DataTableReader

            Reader = Table.CreateDataReader
            ' If several rows come back, the last one's values remain; with no rows the fields
            ' keep their designer contents.
            While Reader.Read
                TXT_PIE1.Text = Reader("TEXTOPIE1").ToString.Trim
                TXT_PIE2.Text = Reader("TEXTOPIE2").ToString.Trim
                TXT_PIE3.Text = Reader("TEXTOPIE3").ToString.Trim
                ' The placeholder registry footer is supplied only for LID_ACTIVIDAD 3, while
                ' footer 2 gets the data-protection text whenever it is empty; either default is
                ' stored in the database on the next save.
                If TXT_PIE1.Text.Trim = "" And LID_ACTIVIDAD = 3 Then
                    TXT_PIE1.Text = "Registro Mercantil de XXXXX Inscrito en el Libro X Tomo XXXX Folio XXX, Hoja XX-XX.063 Inscripción " _
                & "Xª. CIF XXXXXXXXXX. Inscrita en Sanidad con el nº Registro Sanitario XXXXXXXX."
                End If

                If TXT_PIE2.Text.Trim = "" Then
                    TXT_PIE2.Text = "En cumplimiento por lo establecido en la ley orgánica 15/1999 sobre protección de datos de " _
                & "carácter personal le informamos de que sus datos personales están incorporados en un fichero cuyo titular es " _
                & "XXXXXXXXXX, S.L.para la correcta gestión de la relación comercial."
                End If

                ' LNG_FILTRO turns the stored text into the numeric ID the combo's values use.
                CMB_ETIQUETAS.SelectedValue = LNG_FILTRO(Reader("ETIQUETAS").ToString.Trim)
                Dim image As String = Reader("IMAGEN").ToString.Trim
                ' DLG_IMAGEN.FileName carries the logo path to GUARDAR, so it is kept only when
                ' the file exists; otherwise it is cleared and the next save stores an empty
                ' IMAGEN.
                If System.IO.File.Exists(image) Then
                    PIC_LOGO.Image = System.Drawing.Image.FromFile(image)
                    DLG_IMAGEN.FileName = image
                Else
                    If System.IO.File.Exists(Application.StartupPath & "\Logo.png") Then
                        PIC_LOGO.Image = System.Drawing.Image.FromFile(Application.StartupPath & "\logo.png")
                    Else
                        PIC_LOGO.Image = My.Resources.Iconos.Mirotix
                    End If
                    DLG_IMAGEN.FileName = ""
                End If
            End While
            WS.Dispose()
            WS = Nothing
        Catch ex As Exception
            MsgBox("ERROR CARGANDO LOS DATOS DE CONTROL")
            CMD_GUARDAR.Enabled = False
            CMD_PROBAR.Enabled = False
        Finally
            ' On success WS was already disposed and set to Nothing, so this runs only when an
            ' exception left it open.
            If WS IsNot Nothing Then WS.Dispose()
        End Try

    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        ' The form closes only when the save succeeded.
        If GUARDAR() = True Then Me.Dispose()
    End Sub
    ''' <summary>
    ''' The registry and shared variables are updated before the UPDATE runs, so a False result
    ''' still leaves the new print settings in effect locally.
    ''' </summary>
    Private Function GUARDAR() As Boolean
        Dim STR_SQL As String = ""
        ' A new PrinterSettings names the system default printer, which is used when no printer is
        ' chosen.
        If CMB_IMPRESORAS.Text = "" Then
            Dim CONFIG As New Printing.PrinterSettings
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_PRINTER", CONFIG.PrinterName)
            STR_IMPRESORA = CONFIG.PrinterName
        Else
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_PRINTER", CMB_IMPRESORAS.Text)
            STR_IMPRESORA = CMB_IMPRESORAS.Text
        End If

        ' If neither radio button is checked, the ticket/A4 setting is left unchanged.
        If RB_TIKETS.Checked = True Then
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_TICKET_A4", 1)
            STR_TICKET_A4 = "1"
        ElseIf RB_A4.Checked = True Then
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_TICKET_A4", 0)
            STR_TICKET_A4 = "0"
        End If

        ' Empty boxes fall back to 1 copy and 41 characters per line; non-empty text is stored as
        ' typed.
        If TXT_COPIAS.Text = "" Then
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_COPIAS", 1)
            STR_COPIAS = 1
        Else
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_COPIAS", TXT_COPIAS.Text)
            STR_COPIAS = TXT_COPIAS.Text
        End If

        If TXT_LINEAS.Text = "" Then
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_LINEAS", 41)
            STR_LINEAS = 41
        Else
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_LINEAS", TXT_LINEAS.Text)
            STR_LINEAS = TXT_LINEAS.Text
        End If


        If CHK_CAJON.Checked = True Then
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_CAJON", 1)
            STR_CAJON = 1
        Else
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_CAJON", 0)
            STR_CAJON = 0
        End If

        If CHK_TICKET.Checked = True Then
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_TICKET", 1)
            STR_IMPRIMIR_TICKET = 1
        Else
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_TICKET", 0)
            STR_IMPRIMIR_TICKET = 0
        End If

        If CHK_CORTAR.Checked = True Then
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_CORTAR", 1)
            STR_CORTAR = 1
        Else
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_CORTAR", 0)
            STR_CORTAR = 0
        End If

        If CHK_MOSTRAR.Checked = True Then
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_MOSTRAR", 1)
            STR_MOSTRAR = 1
        Else
            SaveSetting("ZALVORIO", "CONFIG", "IMPRESION_MOSTRAR", 0)
            STR_MOSTRAR = 0
        End If

        STR_SQL = "UPDATE TBL_DATOS_CONTROL"
        ' The WHERE key matches the one CARGAR read; each value passes through SQL_FORMATO or
        ' COMBO_FORMATO before it is concatenated.
        STR_SQL = STR_SQL & " SET IMAGEN = " & SQL_FORMATO(DLG_IMAGEN.FileName, 6, 2) & ","
        STR_SQL = STR_SQL & " TEXTOPIE1 = " & SQL_FORMATO(TXT_PIE1.Text, 6, 2) & ","
        STR_SQL = STR_SQL & " TEXTOPIE2 = " & SQL_FORMATO(TXT_PIE2.Text, 6, 2) & ","
        STR_SQL = STR_SQL & " TEXTOPIE3 = " & SQL_FORMATO(TXT_PIE3.Text, 6, 2) & ","
        STR_SQL = STR_SQL & " ETIQUETAS = " & COMBO_FORMATO(CMB_ETIQUETAS)
        STR_SQL = STR_SQL & " WHERE ID = " & LID_LOGIN
        ' SQL_QUERY reporting False is the only failure this function returns.
        If SQL_QUERY(STR_SQL, "", "") = False Then
            MsgBox("ERROR GUARDANDO LOS DATOS DE CONTROL")
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub CMD_BUSCAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_BUSCAR.Click
        DLG_IMAGEN.Filter = "Imagenes (*.png,*.bmp,*.jpeg,*.jpg,*.gif)|*.png;*.bmp;*.jpeg;*.jpg;*.gif"
        If DLG_IMAGEN.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The previous image is disposed only after the box shows the new one, releasing the
            ' bitmap and the file it was loaded from.
            Dim OLD_IMAGE As System.Drawing.Image = PIC_LOGO.Image
            PIC_LOGO.Image = System.Drawing.Image.FromFile(DLG_IMAGEN.FileName)
            If OLD_IMAGE IsNot Nothing Then OLD_IMAGE.Dispose()
        Else
            ' Cancelling the dialog resets to the fallback logo and clears the path, so the next
            ' save removes any stored logo.
            If System.IO.File.Exists(Application.StartupPath & "\Logo.png") Then
                PIC_LOGO.Image = System.Drawing.Image.FromFile(Application.StartupPath & "\logo.png")
            Else
                PIC_LOGO.Image = My.Resources.Iconos.Mirotix
            End If
            DLG_IMAGEN.FileName = ""
        End If
    End Sub
    Private Sub CMD_PROBAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_PROBAR.Click
        ' Saving first makes the test print use exactly what is on screen; if the save fails,
        ' nothing is printed.
        If GUARDAR() = False Then
            Exit Sub
        End If

        If LNG_FILTRO(STR_IMPRIMIR_LOGO) = 1 Then
            RawPrinterHelper.ImprimeLogo(STR_IMPRESORA)
        End If

        ' The comparison ignores case through ToUpper, so a printer named "Generic / Text Only"
        ' gets the 10cpi device font at size 10, while the others get Lucida Console at size 8.
        If STR_IMPRESORA.ToUpper.Contains("GENERIC") = True Or STR_IMPRESORA.ToUpper.Contains("TICKETS") = True Or STR_IMPRESORA.ToUpper.Contains("POS400") = True Then
            NombreDeLaFuente = "Device font 10cpi"
            TamanoDeLaFuente = 10
        Else
            NombreDeLaFuente = "Lucida Console"
            TamanoDeLaFuente = 8
        End If

        Dim nTicket As New ticket
        ' The line width comes from the saved STR_LINEAS, for example 41 when the box was left
        ' empty.
        nTicket.MaximoCaracter = CInt(LNG_FILTRO(STR_LINEAS))

        nTicket.AnadirLineaCabeza("TIENDA DE PRUEBAS")
        nTicket.AnadirLineaCabeza("EXPEDIDO EN:")
        nTicket.AnadirLineaCabeza("DIRECCION DE PRUEBAS")
        nTicket.AnadirLineaCabeza("POBLACION Y PROVINCIA DE PRUEBAS")
        nTicket.AnadirLineaCabeza("NIF: 12345678Y")

        nTicket.AnadirLineaSubcabeza("Caja # 1 - Ticket # 1")
        nTicket.AnadirLineaSubcabeza("Le atendió: Prueba")
        nTicket.AnadirLineaSubcabeza(Date.Now.ToShortDateString & " " & Date.Now.ToShortTimeString)

        ' The sample amounts are consistent: 15 + 25 = 40 subtotal, plus 5 IVA gives 45, and 50
        ' received leaves 5 change.
        nTicket.AnadirElemento("1", "Articulo Prueba 1", "15.00")
        nTicket.AnadirElemento("2", "Articulo Prueba 2", "25.00")

        nTicket.AnadirTotal("SUBTOTAL", "40.00")
        nTicket.AnadirTotal("IVA", "5.00")
        nTicket.AnadirTotal("TOTAL", "45.00")
        nTicket.AnadirTotal("RECIBIDO", "50.00")
        nTicket.AnadirTotal("CAMBIO", "5.00")
        nTicket.AnadeLineaAlPie("LA INFORMATICA ES NUESTRA PASION...")
        nTicket.AnadeLineaAlPie("VIVE LA EXPERIENCIA EN PRUEBAS")
        nTicket.AnadeLineaAlPie("GRACIAS POR TU VISITA")

        nTicket.ImprimeTicket(STR_IMPRESORA)
        ' The paper is cut only after the ticket has been sent, and only when cutting is enabled.
        If LNG_FILTRO(STR_CORTAR) = 1 Then
            RawPrinterHelper.FullCut(STR_IMPRESORA)
        End If
    End Sub

    Private Sub TXT_COPIAS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_COPIAS.KeyPress
        ' Only digits, Backspace and the character for Keys.Cancel pass through; every other key
        ' is blanked.
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> ChrW(Keys.Back) And e.KeyChar <> ChrW(Keys.Cancel) Then
            e.KeyChar = ""
        End If
    End Sub
End Class
