' The two analysis screens of FRM_MAIN's menu, opened the way the menu opens them
' (CARGAR_PANTALLA, as MDI children of FRM_MAIN), on data saved first: two employees, two months.
Public Class AnalisisTests
    ''' <summary>
    ''' Every fixture is dated in this year, and the tests pick this year in CMB_AÑO so the screens
    ''' show these rows.
    ''' </summary>
    Private Const AÑO As Integer = 2023

    ''' <summary>
    ''' The short date text goes through SQL_FORMATO(…, 1, 2) and is pasted into the INSERTs with no
    ''' quotes around it, so the result must already be a complete SQL date value.
    ''' </summary>
    Private Shared Function Fecha(mes As Integer, dia As Integer) As String
        Return SQL_FORMATO(New Date(AÑO, mes, dia).ToShortDateString, 1, 2)
    End Function

    ''' <summary>
    ''' SQL_QUERY's result is asserted with the statement as the message, so a rejected fixture
    ''' stops the test at once instead of showing up later as a wrong total.
    ''' </summary>
    Private Shared Sub Guardar(sql As String)
        Assert.True(SQL_QUERY(sql), sql)
    End Sub

    ''' <summary>Saves a ticket (or invoice) with its total and one line per (employee, amount).</summary>
    Private Shared Function GuardarFactura(tipo As Integer, mes As Integer, total As Double, Optional idTicket As Long = 0, Optional lineas As Double(,) = Nothing) As Long
        ' NUMERO is '0000000' followed by the month, so month 3 gives '00000003'. ID_TICKET 0
        ' marks a standalone document, and a non-zero one ties an invoice to the ticket it came
        ' from.
        Guardar("INSERT INTO TBL_FACTURAS_CABECERAS (ID_USUARIO, NUMERO, FECHA, HORA, CLIENTE, TIPO, FPAGO, DEUDA, ID_TICKET, ELIMINADO) VALUES (" &
                LID_LOGIN & ",'0000000" & mes & "'," & Fecha(mes, 10) & "," & SQL_FORMATO("10:00", 5, 2) & ",0," & tipo & ",1,0," & idTicket & ",0)")
        ' The new header's ID is read back as this user's highest ID, which assumes the insert
        ' just made got the largest one.
        Dim id = LNG_SCALAR("SELECT MAX(ID) FROM TBL_FACTURAS_CABECERAS WHERE ID_USUARIO = " & LID_LOGIN)
        ' SUMA, BASE_IMP and TOTAL all take the total, with no discount or tax. The totals here
        ' are whole numbers, so their text in the SQL has no decimal separator.
        Guardar("INSERT INTO TBL_FACTURAS_TOTALES (ID_USUARIO, ID_FACTURA, SUMA, DTO, BASE_IMP, IVA, TOTAL) VALUES (" &
                LID_LOGIN & "," & id & "," & total & ",0," & total & ",0," & total & ")")
        If lineas IsNot Nothing Then
            ' Each row of lineas is (employee code, amount). For example, {{1, 50}, {2, 30}} adds
            ' a line of 50 for employee 1 and a line of 30 for employee 2, each of quantity 1.
            For i = 0 To lineas.GetLength(0) - 1
                Guardar("INSERT INTO TBL_FACTURAS_LINEAS (ID_USUARIO, ID_FACTURA, ID_REFERENCIA, COD_REFERENCIA, DESCRIPCION, CANTIDAD, PRECIO, IVA, DESCUENTO, EMPLEADO, ELIMINADO) VALUES (" &
                        LID_LOGIN & "," & id & ",0,'','SERVICIO',1," & lineas(i, 1) & ",0,0," & lineas(i, 0) & ",0)")
            Next
        End If
        Return id
    End Function

    Private Shared Sub Elegir(combo As ComboBox, texto As String)
        ' FindStringExact gives -1 for a missing entry, which clears the selection, so the check
        ' then fails and names the text the combo lacked.
        combo.SelectedIndex = combo.FindStringExact(texto)
        Assert.Equal(texto, combo.Text)
    End Sub

    Private Shared Function Fila(grid As DataGridView, columna As String, valor As String) As DataGridViewRow
        ' Single fails when no row, or more than one row, holds the value, so a missing or doubled
        ' employee or month is caught here.
        Return grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells(columna).Value.ToString = valor)
    End Function

    <Fact>
    Public Sub RendimientoDeLosEmpleadosSumaCitasYFacturadoPorEmpleadoYMes()
        TestSession.Login()
        Guardar("INSERT INTO TBL_DIETARIO_EMPLEADOS (ID_USUARIO, CODIGO, NOMBRE) VALUES (" & LID_LOGIN & ",1,'ANA')")
        Guardar("INSERT INTO TBL_DIETARIO_EMPLEADOS (ID_USUARIO, CODIGO, NOMBRE) VALUES (" & LID_LOGIN & ",2,'LUIS')")
        ' March: ANA two appointments (and a deleted one), LUIS one; April: ANA one.
        Dim citas = New Integer(,) {{3, 1, 0}, {3, 1, 0}, {3, 1, 1}, {3, 2, 0}, {4, 1, 0}}
        For i = 0 To citas.GetLength(0) - 1
            Guardar("INSERT INTO TBL_DIETARIO (ID_USUARIO, FECHA, HORA, TIEMPO, DESCRIPCION, EMPLEADO, CLIENTE, ID_BONO, UBICACION, AVISO, ELIMINADO) VALUES (" &
                    LID_LOGIN & "," & Fecha(citas(i, 0), 6) & ",'10:00',30,'CITA'," & citas(i, 1) & ",0,0,0,0," & citas(i, 2) & ")")
        Next
        ' March is 80, split as 50 for ANA and 30 for LUIS. April is 40, all of it ANA's.
        GuardarFactura(2, 3, 80, lineas:={{1, 50}, {2, 30}})
        GuardarFactura(2, 4, 40, lineas:={{1, 40}})

        Ui.Run(Sub()
                   Dim main = Principal()
                   ' The menu item is clicked as a user would click it, and the screen is then
                   ' reached through its default instance.
                   main.RendimientoDeLosEmpleadosToolStripMenuItem.PerformClick()
                   Dim f = ZALVORIO.My.MyProject.Forms.FRM_DIETARIO_FACTURACION
                   Assert.Same(main, f.MdiParent)
                   Elegir(f.CMB_AÑO, AÑO.ToString)
                   Elegir(f.CMB_MES, "MARZO")
                   Dim ana = Fila(f.GRID_EMPLEADOS, "EMPLEADO", "ANA")
                   Dim luis = Fila(f.GRID_EMPLEADOS, "EMPLEADO", "LUIS")
                   Assert.Equal(2, CInt(ana.Cells("CITAS").Value))
                   Assert.Equal(50.0, CDbl(ana.Cells("TOTAL").Value))
                   Assert.Equal(1, CInt(luis.Cells("CITAS").Value))
                   Assert.Equal(30.0, CDbl(luis.Cells("TOTAL").Value))
                   ' The month's total is the sum of the employee rows: 50 + 30 = 80.
                   Assert.Equal(80.0, DBL_FILTRO(f.TXT_IMPORTE.Text))

                   Elegir(f.CMB_MES, "ABRIL")
                   ana = Fila(f.GRID_EMPLEADOS, "EMPLEADO", "ANA")
                   luis = Fila(f.GRID_EMPLEADOS, "EMPLEADO", "LUIS")
                   Assert.Equal(1, CInt(ana.Cells("CITAS").Value))
                   Assert.Equal(40.0, CDbl(ana.Cells("TOTAL").Value))
                   ' LUIS still has a row in April, filled with zeros, even though he has no
                   ' appointment or line that month.
                   Assert.Equal(0, CInt(luis.Cells("CITAS").Value))
                   Assert.Equal(0.0, CDbl(luis.Cells("TOTAL").Value))
                   f.CMD_SALIR.PerformClick()
                   main.Dispose()
               End Sub)
    End Sub

    <Fact>
    Public Sub AnalisisDeNegocioDaVentasGastosProveedoresYDiferenciaPorMes()
        TestSession.Login()
        ' Sales: a March ticket of 80 and the invoice made from it (not counted twice), an April
        ' ticket of 40.
        Dim ticket = GuardarFactura(2, 3, 80)
        ' The invoice carries the ticket's ID and the same 80, and March sales are expected to
        ' stay 80, not become 160.
        GuardarFactura(1, 3, 80, idTicket:=ticket)
        GuardarFactura(2, 4, 40)
        ' Expenses 20 in March and 5 in April; the income entry is not an expense.
        Dim gastos = New Integer(,) {{3, 2, 20}, {3, 1, 100}, {4, 2, 5}}
        For i = 0 To gastos.GetLength(0) - 1
            Guardar("INSERT INTO TBL_GASTOS (ID_USUARIO, FECHA, TIPO, FPAGO, IMPORTE, DESCRIPCION, IMPAGO, ELIMINADO) VALUES (" &
                    LID_LOGIN & "," & Fecha(gastos(i, 0), 15) & "," & gastos(i, 1) & ",1," & gastos(i, 2) & ",'GASTO',0,0)")
        Next
        ' A supplier invoice of March, due in two instalments of 15 in April and May.
        Guardar("INSERT INTO TBL_VENCIMIENTOS_CABECERAS (ID_USUARIO, NUMERO, FECHA, HORA, PROVEEDOR, PAGADO, ELIMINADO) VALUES (" &
                LID_LOGIN & ",'1'," & Fecha(3, 20) & "," & SQL_FORMATO("10:00", 5, 2) & ",0,0,0)")
        ' The expected rows put each instalment in the month it falls due, not in the invoice's
        ' March, so March shows 0 for suppliers.
        Dim vencimiento = LNG_SCALAR("SELECT MAX(ID) FROM TBL_VENCIMIENTOS_CABECERAS WHERE ID_USUARIO = " & LID_LOGIN)
        For Each mes In {4, 5}
            Guardar("INSERT INTO TBL_VENCIMIENTOS_VTO (ID_USUARIO, ID_VENCIMIENTO, FECHA, IMPORTE, PAGADO, ELIMINADO) VALUES (" &
                    LID_LOGIN & "," & vencimiento & "," & Fecha(mes, 20) & ",15,0,0)")
        Next

        Ui.Run(Sub()
                   Dim main = Principal()
                   main.AnalisisDeNegocioToolStripMenuItem.PerformClick()
                   Dim f = ZALVORIO.My.MyProject.Forms.FRM_INFORMES_EMPRESARIALES
                   Assert.Same(main, f.MdiParent)
                   Elegir(f.CMB_AÑO, AÑO.ToString)
                   ' There is one row per month, with empty months included.
                   Assert.Equal(12, f.GRID_INFORMES.RowCount)
                   ' Each row is (month, sales, expenses, suppliers, difference), where difference
                   ' is sales minus expenses minus suppliers. March gives 80 − 20 − 0 = 60, April
                   ' 40 − 5 − 15 = 20 and May 0 − 0 − 15 = −15.
                   Dim esperado = New Double(,) {{3, 80, 20, 0, 60}, {4, 40, 5, 15, 20}, {5, 0, 0, 15, -15}, {6, 0, 0, 0, 0}}
                   For i = 0 To esperado.GetLength(0) - 1
                       ' The ID column holds the month number, matched against the Double's text,
                       ' so 3 gives "3".
                       Dim r = Fila(f.GRID_INFORMES, "ID", esperado(i, 0).ToString)
                       Assert.Equal({esperado(i, 1), esperado(i, 2), esperado(i, 3), esperado(i, 4)},
                                    {"VENTAS", "GASTOS", "PROVEEDORES", "DIFERENCIA"}.Select(Function(c) CDbl(r.Cells(c).Value)).ToArray())
                   Next
                   ' The year's figure is the sum of the monthly differences: 60 + 20 − 15 = 65.
                   Assert.Equal(65.0, DBL_FILTRO(f.TXT_IMPORTE.Text))
                   f.CMD_SALIR.PerformClick()
                   main.Dispose()
               End Sub)
    End Sub
End Class
