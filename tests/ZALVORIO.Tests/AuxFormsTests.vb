' Towns, provinces, agenda rooms and stock count lines: each form driven as its caller opens it,
' its record then read back through the caller's own query.
Imports System.Drawing
Imports System.Reflection

Public Class AuxFormsTests
    ' The program's default form instances, as its callers use them.
    Private Shared ReadOnly Property Forms As Global.ZALVORIO.My.MyProject.MyForms
        Get
            ' These are the same default instances the program's callers show, so each test drives
            ' the very form object a user would get.
            Return Global.ZALVORIO.My.MyProject.Forms
        End Get
    End Property

    ' Drives the form once shown, from its own message loop, so that its message boxes get answered.
    Private Shared Sub Cuando(Of T As Form)(accion As Action(Of T))
        ' The handler only posts the action to the form's message queue, so the action runs after
        ' Shown has returned, inside the modal loop. This lets the message boxes it raises be
        ' answered through Ui.OnMessage. It must be registered before the ShowDialog or Ficha
        ' call, because that call returns only once the form has closed.
        Ui.OnShown(Of T)(Sub(f) f.BeginInvoke(New Action(Sub() accion(f))))
    End Sub

    ' A click on a grid row, as the user makes it (the forms load the row on the grid's Click).
    Private Shared Sub ClickRow(grid As DataGridView, columna As String, valor As String)
        ' Every row is checked, so if several rows match, the last one becomes current. If none
        ' matches, the current row is left as it was, and the click loads that row instead.
        For Each row As DataGridViewRow In grid.Rows
            If row.Cells(columna).Value.ToString = valor Then
                ' CurrentCell only accepts a visible cell, and the ID column may be hidden, so the
                ' first visible cell of the row is used.
                grid.CurrentCell = row.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
            End If
        Next
        ' DataGridView has no PerformClick, so the protected OnClick is called through reflection
        ' to raise Click exactly as a user's click does.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub ProvinceSavedFromTheMenuFillsTheHolidayProvinceComboAndIsSoftDeleted()
        TestSession.Login()
        ' This is the caller's query for live provinces. The deleted row must drop out of it while
        ' staying in the table.
        Dim consulta = "SELECT * FROM TBL_AUX_PROVINCIAS WHERE ELIMINADO = 0  AND ID_USUARIO = " & LID_LOGIN
        Cuando(Of FRM_AUX_PROVINCIAS)(Sub(f)
                                              f.CMD_NUEVO.PerformClick()
                                              f.TXT_PROVINCIA.Text = "ALICANTE"
                                              f.CMD_GUARDAR.PerformClick()
                                              f.CMD_SALIR.PerformClick()
                                          End Sub)
        Ui.Run(Sub() Forms.FRM_AUX_PROVINCIAS.ShowDialog())
        Dim id As Long = 0
        ' The ID is read back through the program's own query helper so it can be used for the
        ' delete that follows.
        Ui.Run(Sub() id = LNG_SCALAR("SELECT ID FROM TBL_AUX_PROVINCIAS WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND PROVINCIA = 'ALICANTE'"))
        Assert.True(id > 0)

        Cuando(Of FRM_AUX_PROVINCIAS)(Sub(f)
                                              ClickRow(f.GRID_PROVINCIAS, "ID", id.ToString)
                                              f.CMD_ELIMINAR.PerformClick()
                                              f.CMD_SALIR.PerformClick()
                                          End Sub)
        ' This answers Yes to the delete confirmation, which the form asks before it deletes
        ' anything.
        Ui.OnMessage(Function(t) DialogResult.Yes)
        Ui.Run(Sub() Forms.FRM_AUX_PROVINCIAS.ShowDialog())
        Ui.Run(Sub() Assert.Equal(0L, LNG_SCALAR("SELECT COUNT(*) FROM (" & consulta & ") A WHERE ID = " & id)))
        ' The row still exists, so the delete only marked it with ELIMINADO and did not remove it.
        Ui.Run(Sub() Assert.Equal(1L, LNG_SCALAR("SELECT COUNT(*) FROM TBL_AUX_PROVINCIAS WHERE ID = " & id)))
    End Sub

    <Fact>
    Public Sub TownSavedIsFoundByItsPostcodeInTheSupplierScreen()
        TestSession.Login()
        ' The province is inserted directly so that the town's province combo has MURCIA to offer.
        Ui.Run(Sub() SQL_QUERY("INSERT INTO TBL_AUX_PROVINCIAS (ID_USUARIO, PROVINCIA, ELIMINADO) VALUES (" & LID_LOGIN & ",'MURCIA',0)"))
        Cuando(Of FRM_AUX_POBLACIONES)(Sub(f)
                                               f.CMD_NUEVO.PerformClick()
                                               f.TXT_CODIGO_POSTAL.Text = "30500"
                                               f.TXT_POBLACION.Text = "MOLINA DE SEGURA"
                                               f.CMB_ID_PROVINCIA.SelectedIndex = f.CMB_ID_PROVINCIA.FindStringExact("MURCIA")
                                               f.CMD_GUARDAR.PerformClick()
                                               f.CMD_SALIR.PerformClick()
                                           End Sub)
        Ui.Run(Sub() Forms.FRM_AUX_POBLACIONES.ShowDialog())
        Ui.Run(Sub()
                   Dim proveedor As New FRM_PROVEEDORES_DETALLE
                   ' the supplier screen looks the town up when the postcode is left
                   proveedor.TXT_CODIGO_POSTAL.Text = "30500"
                   ' The Leave handler is private, so it is invoked through reflection with the
                   ' text box as sender. The lookup then runs without any real change of focus.
                   GetType(FRM_PROVEEDORES_DETALLE).GetMethod("TXT_CODIGO_POSTAL_Leave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(proveedor, {proveedor.TXT_CODIGO_POSTAL, EventArgs.Empty})
                   Assert.Equal("MOLINA DE SEGURA", proveedor.TXT_POBLACION.Text)
                   Assert.Equal("MURCIA", proveedor.TXT_PROVINCIA.Text)
                   proveedor.Dispose()
               End Sub)

        ' deleted, the postcode no longer finds it
        Dim consulta = "SELECT TOP 1 ID FROM TBL_AUX_POBLACIONES WHERE ELIMINADO = 0  AND ID_USUARIO = " & LID_LOGIN & " AND CODIGO_POSTAL = '30500' ORDER BY ID DESC"
        Dim id As Long = 0
        Ui.Run(Sub() id = LNG_SCALAR(consulta))
        Cuando(Of FRM_AUX_POBLACIONES)(Sub(f)
                                               ClickRow(f.GRID_POBLACIONES, "ID", id.ToString)
                                               f.CMD_ELIMINAR.PerformClick()
                                               f.CMD_SALIR.PerformClick()
                                           End Sub)
        Ui.OnMessage(Function(t) DialogResult.Yes)
        Ui.Run(Sub() Forms.FRM_AUX_POBLACIONES.ShowDialog())
        ' Once the town is deleted, the query finds no row, and the test expects LNG_SCALAR to
        ' give 0 in that case.
        Ui.Run(Sub() Assert.Equal(0L, LNG_SCALAR(consulta)))
    End Sub

    <Fact>
    Public Sub RoomAddedFromTheAgendaKeepsItsColourAndIsSoftDeleted()
        TestSession.Login()
        Dim consulta = "SELECT * FROM TBL_DIETARIO_UBICACIONES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " ORDER BY ID "
        Cuando(Of FRM_DIETARIO_UBICACIONES)(Sub(f)
                                                    f.TXT_UBICACION.Text = "CABINA 2"
                                                    ' The colour is set on the label's BackColor, which
                                                    ' is where the form reads it from when saving.
                                                    f.LBL_COLOR.BackColor = Color.LightGreen
                                                    f.CMD_GUARDAR.PerformClick()
                                                End Sub)
        ' Mode 2 with ID 0 opens a blank room. Later, mode 1 with the room's ID opens the saved
        ' room.
        Ui.Run(Sub() Forms.FRM_DIETARIO_UBICACIONES.Ficha(2, 0))
        Dim dt As DataTable = Nothing
        Ui.Run(Sub() dt = DB(consulta))
        Dim fila = dt.Select("UBICACION = 'CABINA 2'").Single()
        ' the agenda paints the room with Color.FromArgb(CInt(COLOR))
        Assert.Equal(Color.LightGreen.ToArgb, Color.FromArgb(CInt(fila("COLOR").ToString)).ToArgb)

        Cuando(Of FRM_DIETARIO_UBICACIONES)(Sub(f)
                                                    ' This checks that the form loaded the saved room
                                                    ' before deleting it.
                                                    Assert.Equal("CABINA 2", f.TXT_UBICACION.Text)
                                                    f.CMD_ELIMINAR.PerformClick()
                                                End Sub)
        Ui.OnMessage(Function(t) DialogResult.Yes)
        Ui.Run(Sub() Forms.FRM_DIETARIO_UBICACIONES.Ficha(1, CLng(fila("ID"))))
        Ui.Run(Sub() dt = DB(consulta))
        Assert.Empty(dt.Select("UBICACION = 'CABINA 2'"))
    End Sub

    <Fact>
    Public Sub StockCountLineChangesTheReferenceStock()
        TestSession.Login()
        Dim idRef As Long = 0
        ' The stock is read through the program's stock view. The expected values go 7, then −2,
        ' then 0, which shows that an edited line replaces its old quantity (−2, not 7 − 2 = 5).
        Dim stock = Function() LNG_SCALAR("SELECT CANTIDAD FROM CS_REFERENCIAS_STOCK WHERE ID_REFERENCIA = " & idRef & " AND ID_USUARIO = " & LID_LOGIN, "", "")
        Ui.Run(Sub()
                   SQL_QUERY("INSERT INTO TBL_REFERENCIAS (ID_USUARIO, ID_GRUPO, CODIGO, DESCRIPCION, ELIMINADO) VALUES (" & LID_LOGIN & ",0,'0000001','CREMA',0)")
                   idRef = LNG_SCALAR("SELECT ID FROM TBL_REFERENCIAS WHERE CODIGO = '0000001' AND ID_USUARIO = " & LID_LOGIN)
               End Sub)
        Cuando(Of FRM_REFERENCIAS_INVENTARIO)(Sub(f)
                                                      ' A new line opened for idRef shows that reference's
                                                      ' name.
                                                      Assert.Equal("CREMA", f.TXT_NOMBRE.Text)
                                                      f.TXT_CANTIDAD.Text = "7"
                                                      f.CMD_GUARDAR.PerformClick()
                                                  End Sub)
        Ui.Run(Sub() Forms.FRM_REFERENCIAS_INVENTARIO.Ficha(2, idRef, 0))
        Ui.Run(Sub() Assert.Equal(7L, stock()))

        ' the line opened again and turned into an output
        Dim idMov As Long = 0
        ' This is the only inventory line of the reference, the one just saved.
        Ui.Run(Sub() idMov = LNG_SCALAR("SELECT ID FROM TBL_REFERENCIAS_INVENTARIO WHERE ID_REFERENCIA = " & idRef & " AND ID_USUARIO = " & LID_LOGIN))
        Cuando(Of FRM_REFERENCIAS_INVENTARIO)(Sub(f)
                                                      Assert.Equal("7", f.TXT_CANTIDAD.Text)
                                                      f.TXT_CANTIDAD.Text = "-2"
                                                      f.CMD_GUARDAR.PerformClick()
                                                  End Sub)
        Ui.Run(Sub() Forms.FRM_REFERENCIAS_INVENTARIO.Ficha(1, idRef, idMov))
        Ui.Run(Sub() Assert.Equal(-2L, stock()))

        Cuando(Of FRM_REFERENCIAS_INVENTARIO)(Sub(f) f.CMD_ELIMINAR.PerformClick())
        Ui.OnMessage(Function(t) DialogResult.Yes)
        Ui.Run(Sub() Forms.FRM_REFERENCIAS_INVENTARIO.Ficha(1, idRef, idMov))
        ' With its only line deleted, the reference's stock reads 0.
        Ui.Run(Sub() Assert.Equal(0L, stock()))
    End Sub

    <Fact>
    Public Sub EmptyRequiredFieldsAreRefused()
        TestSession.Login()
        ' The list is cleared so the asserts below see only the messages from this test.
        Ui.Messages.Clear()
        Dim tablas = {"TBL_AUX_PROVINCIAS", "TBL_AUX_POBLACIONES", "TBL_DIETARIO_UBICACIONES", "TBL_REFERENCIAS_INVENTARIO"}
        ' Every row of the four tables is counted, with no user filter and deleted rows included,
        ' and the counts are joined into one string. An unchanged string then means no form
        ' inserted anything.
        Dim cuenta = Function() String.Join(",", tablas.Select(Function(t) LNG_SCALAR("SELECT COUNT(*) FROM " & t)))
        Dim antes As String = Nothing
        Ui.Run(Sub() antes = cuenta())
        Cuando(Of FRM_AUX_PROVINCIAS)(Sub(f)
                                              f.CMD_NUEVO.PerformClick()
                                              ' This saves a new province with an empty name.
                                              f.CMD_GUARDAR.PerformClick()
                                              f.CMD_SALIR.PerformClick()
                                          End Sub)
        Ui.Run(Sub() Forms.FRM_AUX_PROVINCIAS.ShowDialog())
        Cuando(Of FRM_AUX_POBLACIONES)(Sub(f)
                                               f.CMD_NUEVO.PerformClick()
                                               ' This gives a town a name but no postcode.
                                               f.TXT_POBLACION.Text = "SIN CODIGO"
                                               f.CMD_GUARDAR.PerformClick()
                                               f.CMD_SALIR.PerformClick()
                                           End Sub)
        Ui.Run(Sub() Forms.FRM_AUX_POBLACIONES.ShowDialog())
        Cuando(Of FRM_DIETARIO_UBICACIONES)(Sub(f)
                                                    ' This saves a room with an empty name, since mode 2
                                                    ' opens it blank.
                                                    f.CMD_GUARDAR.PerformClick()
                                                    f.CMD_SALIR.PerformClick()
                                                End Sub)
        Ui.Run(Sub() Forms.FRM_DIETARIO_UBICACIONES.Ficha(2, 0))
        Cuando(Of FRM_REFERENCIAS_INVENTARIO)(Sub(f)
                                                      f.CMD_GUARDAR.PerformClick()
                                                      f.CMD_SALIR.PerformClick()
                                                  End Sub)
        ' This saves a stock line for reference 1 with no quantity.
        Ui.Run(Sub() Forms.FRM_REFERENCIAS_INVENTARIO.Ficha(2, 1, 0))

        Assert.Contains(Ui.Messages, Function(m) m.Contains("DEBE RELLENAR EL NOMBRE DE LA PROVINCIA"))
        Assert.Contains(Ui.Messages, Function(m) m.Contains("CODIGO POSTAL DEBE SER NUMERICO"))
        Assert.Contains(Ui.Messages, Function(m) m.Contains("NOMBRE PARA LA UBICACION"))
        Assert.Contains(Ui.Messages, Function(m) m.Contains("DEBE INTRODUCIR LA CANTIDAD"))
        ' Every save above was refused, so no table has grown.
        Ui.Run(Sub() Assert.Equal(antes, cuenta()))
    End Sub

    Private Shared Function DB(sql As String) As DataTable
        ' Rows are read straight from the web service, using the server, token and database of the
        ' logged-in session.
        Dim ws As New ZALVORIO.SoldaVioWs.Services With {.Url = STR_SERVIDOR & "/Services.asmx"}
        Return ws.DB_DATATABLE(sql, STR_TOKEN, STR_BD)
    End Function
End Class
