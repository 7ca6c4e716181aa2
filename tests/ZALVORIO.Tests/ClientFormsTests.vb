' The client screens' colour and exploration sheets, bono sessions and the points set-up: each form
' driven as its caller opens it, its record then read back through the caller's own query.
Public Class ClientFormsTests
    ''' <summary>
    ''' All these tests use a fixed client ID. No client row is inserted; the forms and the queries
    ''' only filter by this ID.
    ''' </summary>
    Private Const CLIENTE As Long = 7

    ' The program's default form instances, as its callers use them.
    Private Shared ReadOnly Property Forms As Global.ZALVORIO.My.MyProject.MyForms
        Get
            Return Global.ZALVORIO.My.MyProject.Forms
        End Get
    End Property

    ' Rows of a query, read on the UI thread through the program's web service client.
    Private Shared Function Filas(consulta As String) As DataTable
        ' The table is filled inside Ui.Run and returned after it, so this relies on Ui.Run
        ' finishing the action before it returns.
        Dim dt As DataTable = Nothing
        Ui.Run(Sub()
                   Dim ws As New SoldaVioWs.Services
                   ws.Url = STR_SERVIDOR & "/Services.asmx"
                   dt = ws.DB_DATATABLE(consulta, STR_TOKEN, STR_BD)
               End Sub)
        Return dt
    End Function

    <Fact>
    Public Sub ColourSheetIsRefusedWithoutTintThenSavedEditedAndSoftDeletedInTheClientGrid()
        TestSession.Login()
        Ui.Messages.Clear()
        ' the client card's GRID_COLOR query
        Dim consulta = "SELECT * FROM CS_CLIENTES_COLOR WHERE ID_CLIENTE = " & CLIENTE & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA"
        ' The first save, made with the tint still empty, must be refused. The second save, with
        ' the fields filled in, stores the sheet.
        Ui.OnShown(Of FRM_CLIENTES_COLOR)(Sub(f)
                                              f.CMD_GUARDAR.PerformClick()
                                              f.TXT_TINTE.Text = "7.34 + 6.0"
                                              f.TXT_OXIDANTE.Text = "20 VOL"
                                              f.TXT_TIEMPO.Text = "35"
                                              f.CMD_GUARDAR.PerformClick()
                                          End Sub)
        ' Mode 2 opens a blank sheet for the client, and the call returns once the form has
        ' closed.
        Ui.Run(Sub() Forms.FRM_CLIENTES_COLOR.Ficha(2, CLIENTE))
        Assert.Contains(Ui.Messages, Function(m) m.Contains("EL CAMPO TINTE NO PUEDE ESTAR VACÍO"))
        Dim grid = Filas(consulta)
        ' Exactly one row shows that the refused attempt saved nothing.
        Assert.Equal(1, grid.Rows.Count)
        Assert.Equal("7.34 + 6.0", grid.Rows(0)("TINTE").ToString)
        Dim id As Long = CLng(grid.Rows(0)("ID"))

        Dim cargado As String = ""
        Ui.OnShown(Of FRM_CLIENTES_COLOR)(Sub(f)
                                              ' The loaded values are captured to prove that mode
                                              ' 1 with the ID reloads the saved sheet.
                                              cargado = f.TXT_TINTE.Text & "|" & f.TXT_OXIDANTE.Text
                                              f.TXT_TIEMPO.Text = "40"
                                              f.CMD_GUARDAR.PerformClick()
                                          End Sub)
        Ui.Run(Sub() Forms.FRM_CLIENTES_COLOR.Ficha(1, CLIENTE, id))
        Assert.Equal("7.34 + 6.0|20 VOL", cargado)
        Assert.Equal(40L, CLng(Filas(consulta).Rows(0)("TIEMPO")))

        Ui.OnShown(Of FRM_CLIENTES_COLOR)(Sub(f) f.CMD_ELIMINAR.PerformClick())
        Ui.OnMessage(Function(t) DialogResult.Yes)
        Ui.Run(Sub() Forms.FRM_CLIENTES_COLOR.Ficha(1, CLIENTE, id))
        ' No row is left after deleting that one ID, so the earlier edit updated the same row
        ' instead of adding a second one.
        Assert.Equal(0, Filas(consulta).Rows.Count)
    End Sub

    <Fact>
    Public Sub ExplorationIsRefusedWithoutReasonThenSavedAndSoftDeletedInTheClientGrid()
        TestSession.Login()
        Ui.Messages.Clear()
        ' the client card's GRID_EXPLORACION query
        Dim consulta = "SELECT * FROM CS_CLIENTES_EXPLORACION WHERE ID_CLIENTE = " & CLIENTE & " AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA"
        Ui.OnShown(Of FRM_CLIENTES_EXPLORACION)(Sub(f)
                                                    f.TXT_ZONA.Text = "ABDOMEN"
                                                    ' Only the zone is filled at this point, so this
                                                    ' save is refused because the reason is missing.
                                                    f.CMD_GUARDAR.PerformClick()
                                                    f.TXT_MOTIVO.Text = "FLACIDEZ"
                                                    f.TXT_TRATAMIENTO.Text = "RADIOFRECUENCIA"
                                                    f.CMD_GUARDAR.PerformClick()
                                                End Sub)
        Ui.Run(Sub() Forms.FRM_CLIENTES_EXPLORACION.Ficha(2, CLIENTE))
        Assert.Contains(Ui.Messages, Function(m) m.Contains("EL CAMPO MOTIVO NO PUEDE ESTAR VACÍO"))
        Dim grid = Filas(consulta)
        Assert.Equal(1, grid.Rows.Count)
        ' The three fields are joined into one string, so a mismatch shows all of them at once.
        Assert.Equal("FLACIDEZ|ABDOMEN|RADIOFRECUENCIA", grid.Rows(0)("MOTIVO").ToString & "|" & grid.Rows(0)("ZONA").ToString & "|" & grid.Rows(0)("TRATAMIENTO").ToString)

        Dim cargado As String = ""
        Ui.OnShown(Of FRM_CLIENTES_EXPLORACION)(Sub(f)
                                                    cargado = f.TXT_MOTIVO.Text
                                                    f.CMD_ELIMINAR.PerformClick()
                                                End Sub)
        Ui.OnMessage(Function(t) DialogResult.Yes)
        ' The sheet is reopened by the ID found in the client grid's query.
        Ui.Run(Sub() Forms.FRM_CLIENTES_EXPLORACION.Ficha(1, CLIENTE, CLng(grid.Rows(0)("ID"))))
        Assert.Equal("FLACIDEZ", cargado)
        Assert.Equal(0, Filas(consulta).Rows.Count)
    End Sub

    <Fact>
    Public Sub SessionAddedFromTheBonoCountsAsAVisitAndKeepsTheBonoProducts()
        TestSession.Login()
        Ui.Messages.Clear()
        Dim referencia As Long
        Ui.Run(Sub()
                   SQL_QUERY("INSERT INTO TBL_REFERENCIAS (ID_USUARIO, CODIGO, DESCRIPCION, PVP, ELIMINADO) VALUES (" & LID_LOGIN & ",'CH01','CHAMPU KERATINA',12,0)")
                   referencia = LNG_SCALAR("SELECT ID FROM TBL_REFERENCIAS WHERE CODIGO = 'CH01' AND ID_USUARIO = " & LID_LOGIN)
                   ' The bono gives 5 visits for 60, and each session uses one unit of CH01, whose
                   ' price is 12.
                   SQL_QUERY("INSERT INTO TBL_AUX_BONOS (ID_USUARIO, NOMBRE, OBSERVACIONES, VISITAS, IMPORTE, ELIMINADO) VALUES (" & LID_LOGIN & ",'BONO 5 LAVADOS','',5,60,0)")
                   Dim tipo As Long = LNG_SCALAR("SELECT ID FROM TBL_AUX_BONOS WHERE NOMBRE = 'BONO 5 LAVADOS' AND ID_USUARIO = " & LID_LOGIN)
                   SQL_QUERY("INSERT INTO TBL_AUX_BONOS_REF (ID_USUARIO, ID_BONO, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, ELIMINADO) VALUES (" & LID_LOGIN & "," & tipo & "," & referencia & ",'CH01','CHAMPU KERATINA',1,0)")
               End Sub)

        Dim visitas As Integer = -1
        Dim pendientes As String = ""
        Dim propuestas As String = ""
        Dim activa As Boolean = False
        Ui.OnShown(Of FRM_CLIENTES_BONOS)(Sub(f)
                                              f.CMB_BONO.SelectedIndex = f.CMB_BONO.FindStringExact("BONO 5 LAVADOS")
                                              ' CMD_AÑADIR opens the session form, and the lines
                                              ' after it run only once that form has closed.
                                              f.CMD_AÑADIR.PerformClick()
                                              ' the session closes with Dispose: the bono screen is usable again
                                              activa = f.Enabled
                                              visitas = f.GRID_VISITAS.Rows.Count
                                              pendientes = f.TXT_PENDIENTES.Text
                                              f.CMD_SALIR.PerformClick()
                                          End Sub)
        ' This handler is registered before Ficha is called, so it is already in place when
        ' CMD_AÑADIR opens the session form.
        Ui.OnShown(Of FRM_CLIENTES_SESIONES)(Sub(s)
                                                 ' The proposed first line and its valued price come
                                                 ' from the bono's product, CH01 at 12.
                                                 propuestas = s.GRID_LINEAS.Item("Referencia", 0).Value & "|" & s.TXT_PRECIO_VALORADO.Text
                                                 ' This first save is refused because the
                                                 ' observations are still empty.
                                                 s.CMD_GUARDAR.PerformClick()
                                                 s.TXT_OBSERVACIONES.Text = "LAVADO Y MASCARILLA"
                                                 s.CMD_GUARDAR.PerformClick()
                                             End Sub)
        Ui.Run(Sub() Forms.FRM_CLIENTES_BONOS.Ficha(2, CLIENTE))

        Assert.Contains(Ui.Messages, Function(m) m.Contains("EL CAMPO OBSERVACIONES NO PUEDE ESTAR VACÍO"))
        ' The price is formatted with the program's own STR_FORMATO, so the comparison does not
        ' depend on the number format.
        Assert.Equal("CH01|" & STR_FORMATO("12", 3, 2), propuestas)
        Assert.True(activa)
        Assert.Equal(1, visitas)
        ' One visit is recorded, so 5 − 1 = 4 visits remain pending.
        Assert.Equal("4", pendientes)
        ' The bono's product line is tied to the new visit through ID_VISITA, which joins it to
        ' TBL_CLIENTES_BONOS_VISITAS.
        Dim linea = Filas("SELECT A.ID_VISITA, A.CANTIDAD, B.ID_BONO FROM TBL_REFERENCIAS_SESIONES A INNER JOIN TBL_CLIENTES_BONOS_VISITAS B ON A.ID_VISITA = B.ID WHERE A.ELIMINADO = 0 AND B.ELIMINADO = 0 AND A.ID_REFERENCIA = " & referencia & " AND A.ID_USUARIO = " & LID_LOGIN)
        Assert.Equal(1, linea.Rows.Count)
        Assert.Equal(1L, CLng(linea.Rows(0)("CANTIDAD")))

        ' opened again from the product's consumption list and deleted: the visit and its products go
        Ui.OnShown(Of FRM_CLIENTES_SESIONES)(Sub(s) s.CMD_ELIMINAR.PerformClick())
        Ui.OnMessage(Function(t) DialogResult.Yes)
        ' The session is reopened with mode 1, the bono ID and the visit ID, as the product's
        ' consumption list opens it.
        Ui.Run(Sub() Forms.FRM_CLIENTES_SESIONES.Ficha(1, CLng(linea.Rows(0)("ID_BONO")), CLng(linea.Rows(0)("ID_VISITA"))))
        Ui.Run(Sub()
                   ' Deleting the visit also deletes its product lines, so both live counts are 0.
                   Assert.Equal(0L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_CLIENTES_BONOS_VISITAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN))
                   Assert.Equal(0L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_REFERENCIAS_SESIONES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN))
               End Sub)
    End Sub

    <Fact>
    Public Sub PointsSetUpIsRefusedWithoutPointsThenSavedAppliedAndKeepsCrossSelling()
        TestSession.Login()
        Ui.Messages.Clear()
        ' The globals are reset first, so the asserts at the end prove that the save itself set
        ' them.
        BLN_PUNTOS = False : BLN_IMPRIMIR_PUNTOS = False : LNG_VALIDEZ = 0
        ' the cross-selling screen has already saved its flag in the same row
        Ui.Run(Sub() SQL_QUERY("INSERT INTO TBL_MARKETING_PUNTOS (ID_USUARIO, VC) VALUES (" & LID_LOGIN & ",1)"))
        Ui.OnShown(Of FRM_MARKETING_PUNTOS)(Sub(f)
                                                f.CHK_ACTIVAR.Checked = True
                                                f.CHK_IMPRIMIR.Checked = True
                                                f.TXT_EUROS.Text = "10"
                                                ' This save is refused because the points field is
                                                ' still empty.
                                                f.CMD_GUARDAR.PerformClick()
                                                f.TXT_PUNTOS.Text = "2"
                                                f.TXT_VALIDEZ.Text = "365"
                                                f.CMD_GUARDAR.PerformClick()
                                            End Sub)
        Ui.Run(Sub() Forms.FRM_MARKETING_PUNTOS.ShowDialog())

        Assert.Contains(Ui.Messages, Function(m) m.Contains("EL CAMPO PUNTOS NO PUEDE ESTAR VACÍO"))
        Dim fila = Filas("SELECT * FROM TBL_MARKETING_PUNTOS WHERE ID_USUARIO = " & LID_LOGIN)
        Assert.Equal(1, fila.Rows.Count)
        ' EUROS is read through CDbl, so the expected text is "10" whatever decimal format the
        ' database returns.
        Assert.Equal("10|2|1", CDbl(fila.Rows(0)("EUROS")) & "|" & fila.Rows(0)("PUNTOS").ToString & "|" & LNG_FILTRO(fila.Rows(0)("VC").ToString))
        ' applied at once, as the sales screens read it
        Assert.True(BLN_PUNTOS)
        Assert.True(BLN_IMPRIMIR_PUNTOS)
        Assert.Equal(365L, CLng(LNG_VALIDEZ))
    End Sub
End Class
