' Suppliers, their orders (received orders add stock), the supplier invoices made from them or by
' hand, their instalments, and the listings whose own code prepares the data (stock at a date,
' sold and bought by brand, invoices by postcode and by VAT), each opened as the program opens it.
Imports System.Reflection

Public Class JobsProveedoresTests
    Private Shared ReadOnly Property Forms As Global.ZALVORIO.My.MyProject.MyForms
        Get
            Return Global.ZALVORIO.My.MyProject.Forms
        End Get
    End Property

    ' Drives the form once shown, from its own message loop, so that its message boxes get answered.
    ' A failed check closes the form and fails the test once the UI action ends.
    Private Shared Fallo As Exception
    Private Shared Sub Cuando(Of T As Form)(accion As Action(Of T))
        Ui.OnShown(Of T)(Sub(f) f.BeginInvoke(New Action(Sub()
                                                             Try
                                                                 accion(f)
                                                             Catch ex As Exception
                                                                 Fallo = ex
                                                                 f.Dispose()
                                                             End Try
                                                         End Sub)))
    End Sub

    Private Shared Sub Revisar()
        If Fallo IsNot Nothing Then Throw New Exception(Fallo.Message, Fallo)
    End Sub

    Private Shared Sub Ejecutar(accion As Action)
        Fallo = Nothing
        Ui.Run(accion)
        Revisar()
    End Sub

    ' Answers the InputBox that asks for a date.
    Private Shared Sub Fecha(texto As String)
        Ui.OnShown(Of Form)(Sub(f)
                                f.Controls.OfType(Of TextBox)().First().Text = texto
                                CType(f.AcceptButton, Button).PerformClick()
                            End Sub)
    End Sub

    Private Shared Sub Guardar(sql As String)
        Assert.True(SQL_QUERY(sql), sql)
    End Sub

    Private Shared Function Ultimo(tabla As String) As Long
        Return LNG_SCALAR("SELECT MAX(ID) FROM " & tabla & " WHERE ID_USUARIO = " & LID_LOGIN)
    End Function

    ' The account's VAT and surcharge types, as FRM_AUX_IVA leaves them.
    Private Shared Sub Impuestos()
        Guardar("INSERT INTO TBL_AUX_TIPO_IVA (ID_USUARIO, VALOR, DESCRIPCION, DEFECTO, ELIMINADO) VALUES (" & LID_LOGIN & ", 21, '21 %', 1, 0)")
        Guardar("INSERT INTO TBL_AUX_RECARGO (ID_USUARIO, VALOR, DESCRIPCION, DEFECTO, ELIMINADO) VALUES (" & LID_LOGIN & ", 0, '0 %', 1, 0)")
    End Sub

    Private Shared Function Proveedor(nombre As String) As Long
        Guardar("INSERT INTO TBL_PROVEEDORES (ID_USUARIO, CODIGO, RAZON_SOCIAL, ELIMINADO) VALUES (" & LID_LOGIN & ", '00001', '" & nombre & "', 0)")
        Return Ultimo("TBL_PROVEEDORES")
    End Function

    Private Shared Function Referencia(codigo As String, marca As String) As Long
        Guardar("INSERT INTO TBL_REFERENCIAS (ID_USUARIO, ID_GRUPO, CODIGO, DESCRIPCION, MARCA, GRUPO, PVP, PVC, IVA, PRODUCTO, ELIMINADO) VALUES (" &
                LID_LOGIN & ", 0, '" & codigo & "', 'ARTICULO " & codigo & "', '" & marca & "', 'CABELLO', 20, 10, 0, 1, 0)")
        Return Ultimo("TBL_REFERENCIAS")
    End Function

    ' An order with one line, as FRM_PEDIDOS_DETALLE saves it.
    Private Shared Function Pedido(idProveedor As Long, codigo As String, idRef As Long, cantidad As Integer, entregado As Integer, fecha As String) As Long
        Guardar("INSERT INTO TBL_PEDIDOS_CABECERAS (ID_USUARIO, FECHA_PEDIDO, CODIGO, ALBARAN, ID_PROVEEDOR, FECHA_ULTIMA, ENTREGADO, DEVUELTO, SUMA, DTO, IVA, RECARGO, TOTAL, ELIMINADO) VALUES (" &
                LID_LOGIN & ", " & SQL_FORMATO(fecha, 1, 2) & ", '" & codigo & "', '', " & idProveedor & ", " & SQL_FORMATO(fecha, 1, 2) & ", " &
                If(cantidad = entregado, 1, 0) & ", 0, " & cantidad * 10 & ", 0, " & Str(cantidad * 2.1).Trim & ", 0, " & Str(cantidad * 12.1).Trim & ", 0)")
        Dim id = Ultimo("TBL_PEDIDOS_CABECERAS")
        Guardar("INSERT INTO TBL_PEDIDOS_LINEAS (ID_USUARIO, ID_PEDIDO, ID_REFERENCIA, CODIGO, DESCRIPCION, CANTIDAD, ENTREGADO, PRECIO, IVA, RECARGO, DESCUENTO, ELIMINADO) VALUES (" &
                LID_LOGIN & ", " & id & ", " & idRef & ", '', 'LINEA " & codigo & "', " & cantidad & ", " & entregado & ", 10, " &
                LNG_SCALAR("SELECT MAX(ID) FROM TBL_AUX_TIPO_IVA WHERE ID_USUARIO = " & LID_LOGIN) & ", 0, 0, 0)")
        Return id
    End Function

    ' What the user types in a cell of a grid of lines: the cell is edited and left.
    Private Shared Sub Escribir(grid As DataGridView, fila As Integer, columna As Integer, valor As String)
        grid.CurrentCell = grid.Rows(fila).Cells(columna)
        grid.BeginEdit(True)
        grid.EditingControl.Text = valor
        grid.EndEdit()
    End Sub

    Private Shared Function Fila(grid As DataGridView, columna As String, valor As String) As DataGridViewRow
        Return grid.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(columna).Value.ToString = valor)
    End Function

    ' A double click on the current row, as the user makes it.
    Private Shared Sub DobleClick(grid As DataGridView, fila As DataGridViewRow)
        grid.CurrentCell = fila.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        fila.Selected = True
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {EventArgs.Empty})
    End Sub

    Private Shared Function Stock(idRef As Long) As Long
        Return LNG_SCALAR("SELECT STOCK FROM CS_REFERENCIAS WHERE ID = " & idRef & " AND ID_USUARIO = " & LID_LOGIN, "", "")
    End Function

    <Fact>
    Public Sub UnProveedorNuevoSeGuardaConSuPoblacionYSaleEnLaLista()
        TestSession.Login()
        Ejecutar(Sub()
                   Dim main = Principal()
                   main.ProveedoresToolStripMenuItem.PerformClick()
                   Dim f = Forms.FRM_PROVEEDORES
                   Assert.Same(main, f.MdiParent)
                   Cuando(Of FRM_PROVEEDORES_DETALLE)(Sub(d)
                                                          Assert.Equal("00001", d.TXT_CODIGO.Text)
                                                          d.TXT_RAZON_SOCIAL.Text = "DISTRIBUCIONES SUR"
                                                          d.TXT_EMAIL.Text = "pedidos@sur.example"
                                                          d.TXT_CODIGO_POSTAL.Text = "30500"
                                                          d.TXT_PROVINCIA.Text = "MURCIA"
                                                          d.TXT_POBLACION.Text = "MOLINA"
                                                          d.CMD_GUARDAR.PerformClick()
                                                      End Sub)
                   f.CMD_NUEVO.PerformClick()
                   Dim fila = f.GRID_PROVEEDORES.Rows.Cast(Of DataGridViewRow).Single()
                   Assert.Equal("DISTRIBUCIONES SUR", fila.Cells("RAZON").Value.ToString)
                   Assert.Equal("00001", fila.Cells("CODIGO").Value.ToString)
                   f.CMD_SALIR.PerformClick()
                   main.Dispose()
               End Sub)
        Assert.Equal("MOLINA 30500 MURCIA", STR_SCALAR("SELECT B.POBLACION + ' ' + B.CODIGO_POSTAL + ' ' + C.PROVINCIA FROM TBL_PROVEEDORES A " &
                                                       "INNER JOIN TBL_AUX_POBLACIONES B ON A.ID_POBLACION = B.ID INNER JOIN TBL_AUX_PROVINCIAS C ON B.ID_PROVINCIA = C.ID " &
                                                       "WHERE A.ID_USUARIO = " & LID_LOGIN))
    End Sub

    <Fact>
    Public Sub UnProveedorSinRazonSocialOConUnEmailMaloNoSeGuarda()
        TestSession.Login()
        Dim antes = Ui.Messages.Count
        Dim abierto As Boolean
        Cuando(Of FRM_PROVEEDORES_DETALLE)(Sub(d)
                                               d.CMD_GUARDAR.PerformClick()
                                               d.TXT_RAZON_SOCIAL.Text = "PERFUMES NORTE"
                                               d.TXT_EMAIL.Text = "pedidos.norte"
                                               d.CMD_GUARDAR.PerformClick()
                                               abierto = Not d.IsDisposed
                                               d.CMD_SALIR.PerformClick()
                                           End Sub)
        Ejecutar(Sub() Forms.FRM_PROVEEDORES_DETALLE.Ficha(2, 0))

        Assert.True(abierto)
        Assert.Equal({"EL CAMPO RAZON SOCIAL DEL PROVEEDOR NO PUEDE ESTAR VACÍO ... ", "EL CAMPO EMAIL ES INCORRECTO"}, Ui.Messages.Skip(antes).ToArray())
        Assert.Equal(0, LNG_SCALAR("SELECT COUNT(*) FROM TBL_PROVEEDORES WHERE ID_USUARIO = " & LID_LOGIN))
    End Sub

    <Fact>
    Public Sub UnPedidoSeGuardaConSusTotalesYAlRecibirloSumaStock()
        TestSession.Login()
        Dim idRef, idProv As Long
        Ejecutar(Sub()
                   Impuestos()
                   idProv = Proveedor("COSMETICA LEVANTE")
                   idRef = Referencia("TINTE5", "COLORIS")
               End Sub)
        Ejecutar(Sub()
                   Dim main = Principal()
                   main.PedidosProveedorToolStripMenuItem.PerformClick()
                   Dim f = Forms.FRM_PEDIDOS
                   Assert.Same(main, f.MdiParent)
                   Cuando(Of FRM_PEDIDOS_DETALLE)(Sub(d)
                                                      ' The supplier and VAT lists are filled by a thread of their own.
                                                      Dim espera = Now.AddSeconds(20)
                                                      While (d.iva.Items.Count = 0 OrElse d.Recargo.Items.Count = 0) AndAlso Now < espera
                                                          Application.DoEvents()
                                                      End While
                                                      d.CMB_PROVEEDOR.SelectedValue = CInt(idProv)
                                                      d.GRID_LINEAS.Rows.Add(Nothing, idRef, "TINTE5", "ARTICULO TINTE5", "3", "0", "10,00 €", "21 %", "0 %", "0 %")
                                                      Escribir(d.GRID_LINEAS, 0, 4, "3")
                                                      IO.File.AppendAllText("/tmp/h15dbg.txt", "after escribir4" & vbLf)
                                                      Assert.Equal("36,30 €", d.TXT_TOTAL.Text)
                                                      Assert.False(d.CHK_ENTREGADO.Checked)
                                                      d.CMD_GUARDAR.PerformClick()
                                                      IO.File.AppendAllText("/tmp/h15dbg.txt", "after guardar1" & vbLf)
                                                  End Sub)
                   f.CMD_NUEVO.PerformClick()
                   Revisar()
                   Assert.Equal(1, f.GRID_PEDIDOS.RowCount)
                   Assert.Equal(36.3, DBL_FILTRO(f.TXT_IMPORTE.Text))
                   Assert.Equal(0, Stock(idRef))

                   ' The goods arrive: the order is opened again and its line marked as delivered.
                   Cuando(Of FRM_PEDIDOS_DETALLE)(Sub(d)
                                                      Escribir(d.GRID_LINEAS, 0, 5, "3")
                                                      IO.File.AppendAllText("/tmp/h15dbg.txt", "after escribir5" & vbLf)
                                                      Assert.True(d.CHK_ENTREGADO.Checked)
                                                      d.CMD_GUARDAR.PerformClick()
                                                      IO.File.AppendAllText("/tmp/h15dbg.txt", "after guardar2" & vbLf)
                                                  End Sub)
                   DobleClick(f.GRID_PEDIDOS, f.GRID_PEDIDOS.Rows(0))
                   IO.File.AppendAllText("/tmp/h15dbg.txt", "after dbl" & vbLf)
                   Revisar()
                   IO.File.WriteAllText("/tmp/h15dbg.txt", STR_SCALAR("SELECT CAST(ID AS NVARCHAR) + '/' + CAST(CANTIDAD AS NVARCHAR) + '/' + CAST(ENTREGADO AS NVARCHAR) + '/' + CAST(ELIMINADO AS NVARCHAR) FROM TBL_PEDIDOS_LINEAS") & "#" & STR_SCALAR("SELECT FECHA_ULTIMA FROM TBL_PEDIDOS_CABECERAS") & "#" & STR_SCALAR("SELECT COUNT(*) FROM CS_REFERENCIAS_CONSUMIDAS") & "#" & STR_SCALAR("SELECT ID_REFERENCIA FROM TBL_PEDIDOS_LINEAS"))
                   Assert.Equal(3, Stock(idRef))
                   f.PendienteToolStripMenuItem.PerformClick()
                   Assert.Equal(0, f.GRID_PEDIDOS.RowCount)
                   f.CompletadoToolStripMenuItem.PerformClick()
                   Assert.Equal(1, f.GRID_PEDIDOS.RowCount)
                   f.CMD_SALIR.PerformClick()
                   main.Dispose()
               End Sub)
        Assert.Equal(1, LNG_SCALAR("SELECT COUNT(*) FROM TBL_PEDIDOS_LINEAS WHERE ELIMINADO = 0 AND CANTIDAD = 3 AND ENTREGADO = 3 AND ID_USUARIO = " & LID_LOGIN))
    End Sub
End Class
