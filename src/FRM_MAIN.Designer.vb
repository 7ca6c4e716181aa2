Partial Class FRM_MAIN
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_MAIN))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DatosDeLaEmpresaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigurarImpresoraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SeguridadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigurarParametrosGeneralesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LISTADOSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListadoDePreciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListadoDePrecionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListadoDePreciosConStockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListadoDePreciosEntre2CodigosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.ListadoDePreciosPorMarcaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListadiDePreciosPorGrupoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.StockAUnaFechaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VentasYComprasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VentasYComprasPorMarcaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VentasYComprasPorFamiliaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.ListadoDeTicketsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListadoDeFacturasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.ListadoDeFacturasDeProveedorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListadoDeVencimientosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListadoDeGastosMovimientosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FacturacionPorEmpleadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.ListadoDePresupuestosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListadoDeDeudasEncargosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListadoPedidosProveedorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.RendimientoDeLosEmpleadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AnalisisDeNegocioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InformeAnualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ControlRemotoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContactaConNosotrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator
        Me.CanalDeVideosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GuiaRápidaIntactoRedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GuiaCompletaIntactoRedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.TXT_CREDITO_SMS = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.CMD_DIETARIO = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel12 = New System.Windows.Forms.ToolStripLabel
        Me.CMD_TABLAS = New System.Windows.Forms.ToolStripSplitButton
        Me.TablasAuxiliaresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProvinciasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PoblacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImpuestosIVAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DatosDeEmpresaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RecargoDeEquivalenciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.ClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProveedoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PreciosReferenciasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator
        Me.BonosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripLabel13 = New System.Windows.Forms.ToolStripLabel
        Me.CMD_VENTAS = New System.Windows.Forms.ToolStripSplitButton
        Me.PresupuestosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.TicketsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FacturasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.DeudasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GastosMovimientosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripLabel14 = New System.Windows.Forms.ToolStripLabel
        Me.CMD_COMPRAS = New System.Windows.Forms.ToolStripSplitButton
        Me.PedidosProveedorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.FacturasProveedorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VencimientosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripLabel15 = New System.Windows.Forms.ToolStripLabel
        Me.CMD_PRESUPUESTOS = New System.Windows.Forms.ToolStripButton
        Me.CMD_TOTAL_CAJA = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel20 = New System.Windows.Forms.ToolStripLabel
        Me.CMD_SMS = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel19 = New System.Windows.Forms.ToolStripLabel
        Me.LBL_VERSION = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.MenuStrip1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.LISTADOSToolStripMenuItem, Me.AyudaToolStripMenuItem, Me.ToolStripSeparator1, Me.ToolStripLabel4, Me.TXT_CREDITO_SMS})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.Size = New System.Drawing.Size(1008, 27)
        Me.MenuStrip1.TabIndex = 10
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatosDeLaEmpresaToolStripMenuItem, Me.ConfigurarImpresoraToolStripMenuItem, Me.SeguridadToolStripMenuItem, Me.ConfigurarParametrosGeneralesToolStripMenuItem, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.RightToLeftAutoMirrorImage = True
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(75, 23)
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'DatosDeLaEmpresaToolStripMenuItem
        '
        Me.DatosDeLaEmpresaToolStripMenuItem.Name = "DatosDeLaEmpresaToolStripMenuItem"
        Me.DatosDeLaEmpresaToolStripMenuItem.Size = New System.Drawing.Size(310, 24)
        Me.DatosDeLaEmpresaToolStripMenuItem.Text = "Datos de la empresa"
        '
        'ConfigurarImpresoraToolStripMenuItem
        '
        Me.ConfigurarImpresoraToolStripMenuItem.Name = "ConfigurarImpresoraToolStripMenuItem"
        Me.ConfigurarImpresoraToolStripMenuItem.Size = New System.Drawing.Size(310, 24)
        Me.ConfigurarImpresoraToolStripMenuItem.Text = "Configurar Impresora"
        '
        'SeguridadToolStripMenuItem
        '
        Me.SeguridadToolStripMenuItem.Name = "SeguridadToolStripMenuItem"
        Me.SeguridadToolStripMenuItem.Size = New System.Drawing.Size(310, 24)
        Me.SeguridadToolStripMenuItem.Text = "Seguridad"
        '
        'ConfigurarParametrosGeneralesToolStripMenuItem
        '
        Me.ConfigurarParametrosGeneralesToolStripMenuItem.Name = "ConfigurarParametrosGeneralesToolStripMenuItem"
        Me.ConfigurarParametrosGeneralesToolStripMenuItem.Size = New System.Drawing.Size(310, 24)
        Me.ConfigurarParametrosGeneralesToolStripMenuItem.Text = "Configurar Parametros generales"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(310, 24)
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'LISTADOSToolStripMenuItem
        '
        Me.LISTADOSToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListadoDePreciosToolStripMenuItem, Me.VentasYComprasToolStripMenuItem, Me.ToolStripMenuItem3, Me.ListadoDeTicketsToolStripMenuItem, Me.ListadoDeFacturasToolStripMenuItem, Me.ToolStripMenuItem4, Me.ListadoDeFacturasDeProveedorToolStripMenuItem, Me.ListadoDeVencimientosToolStripMenuItem, Me.ListadoDeGastosMovimientosToolStripMenuItem, Me.FacturacionPorEmpleadoToolStripMenuItem, Me.ToolStripMenuItem5, Me.ListadoDePresupuestosToolStripMenuItem, Me.ListadoDeDeudasEncargosToolStripMenuItem, Me.ListadoPedidosProveedorToolStripMenuItem, Me.ToolStripMenuItem11, Me.RendimientoDeLosEmpleadosToolStripMenuItem, Me.AnalisisDeNegocioToolStripMenuItem, Me.InformeAnualToolStripMenuItem})
        Me.LISTADOSToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.LISTADOSToolStripMenuItem.Name = "LISTADOSToolStripMenuItem"
        Me.LISTADOSToolStripMenuItem.Size = New System.Drawing.Size(78, 23)
        Me.LISTADOSToolStripMenuItem.Text = "Listados"
        '
        'ListadoDePreciosToolStripMenuItem
        '
        Me.ListadoDePreciosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListadoDePrecionsToolStripMenuItem, Me.ListadoDePreciosConStockToolStripMenuItem, Me.ListadoDePreciosEntre2CodigosToolStripMenuItem, Me.ToolStripMenuItem2, Me.ListadoDePreciosPorMarcaToolStripMenuItem, Me.ListadiDePreciosPorGrupoToolStripMenuItem, Me.ToolStripMenuItem1, Me.StockAUnaFechaToolStripMenuItem})
        Me.ListadoDePreciosToolStripMenuItem.Name = "ListadoDePreciosToolStripMenuItem"
        Me.ListadoDePreciosToolStripMenuItem.Size = New System.Drawing.Size(312, 24)
        Me.ListadoDePreciosToolStripMenuItem.Text = "Listado de Precios"
        '
        'ListadoDePrecionsToolStripMenuItem
        '
        Me.ListadoDePrecionsToolStripMenuItem.Name = "ListadoDePrecionsToolStripMenuItem"
        Me.ListadoDePrecionsToolStripMenuItem.Size = New System.Drawing.Size(319, 24)
        Me.ListadoDePrecionsToolStripMenuItem.Text = "Listado de precios (Completo)"
        '
        'ListadoDePreciosConStockToolStripMenuItem
        '
        Me.ListadoDePreciosConStockToolStripMenuItem.Name = "ListadoDePreciosConStockToolStripMenuItem"
        Me.ListadoDePreciosConStockToolStripMenuItem.Size = New System.Drawing.Size(319, 24)
        Me.ListadoDePreciosConStockToolStripMenuItem.Text = "Listado de precios con Stock"
        '
        'ListadoDePreciosEntre2CodigosToolStripMenuItem
        '
        Me.ListadoDePreciosEntre2CodigosToolStripMenuItem.Name = "ListadoDePreciosEntre2CodigosToolStripMenuItem"
        Me.ListadoDePreciosEntre2CodigosToolStripMenuItem.Size = New System.Drawing.Size(319, 24)
        Me.ListadoDePreciosEntre2CodigosToolStripMenuItem.Text = "Listado de precios entre 2 codigos"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(316, 6)
        '
        'ListadoDePreciosPorMarcaToolStripMenuItem
        '
        Me.ListadoDePreciosPorMarcaToolStripMenuItem.Name = "ListadoDePreciosPorMarcaToolStripMenuItem"
        Me.ListadoDePreciosPorMarcaToolStripMenuItem.Size = New System.Drawing.Size(319, 24)
        Me.ListadoDePreciosPorMarcaToolStripMenuItem.Text = "Listado de precios por Marca"
        '
        'ListadiDePreciosPorGrupoToolStripMenuItem
        '
        Me.ListadiDePreciosPorGrupoToolStripMenuItem.Name = "ListadiDePreciosPorGrupoToolStripMenuItem"
        Me.ListadiDePreciosPorGrupoToolStripMenuItem.Size = New System.Drawing.Size(319, 24)
        Me.ListadiDePreciosPorGrupoToolStripMenuItem.Text = "Listado de precios por Grupo"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(316, 6)
        '
        'StockAUnaFechaToolStripMenuItem
        '
        Me.StockAUnaFechaToolStripMenuItem.Name = "StockAUnaFechaToolStripMenuItem"
        Me.StockAUnaFechaToolStripMenuItem.Size = New System.Drawing.Size(319, 24)
        Me.StockAUnaFechaToolStripMenuItem.Text = "Stock a una fecha"
        '
        'VentasYComprasToolStripMenuItem
        '
        Me.VentasYComprasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VentasYComprasPorMarcaToolStripMenuItem, Me.VentasYComprasPorFamiliaToolStripMenuItem})
        Me.VentasYComprasToolStripMenuItem.Name = "VentasYComprasToolStripMenuItem"
        Me.VentasYComprasToolStripMenuItem.Size = New System.Drawing.Size(312, 24)
        Me.VentasYComprasToolStripMenuItem.Text = "Ventas y compras"
        '
        'VentasYComprasPorMarcaToolStripMenuItem
        '
        Me.VentasYComprasPorMarcaToolStripMenuItem.Name = "VentasYComprasPorMarcaToolStripMenuItem"
        Me.VentasYComprasPorMarcaToolStripMenuItem.Size = New System.Drawing.Size(287, 24)
        Me.VentasYComprasPorMarcaToolStripMenuItem.Text = "Ventas y compras por Marca"
        '
        'VentasYComprasPorFamiliaToolStripMenuItem
        '
        Me.VentasYComprasPorFamiliaToolStripMenuItem.Name = "VentasYComprasPorFamiliaToolStripMenuItem"
        Me.VentasYComprasPorFamiliaToolStripMenuItem.Size = New System.Drawing.Size(287, 24)
        Me.VentasYComprasPorFamiliaToolStripMenuItem.Text = "Ventas y compras por Familia"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(309, 6)
        '
        'ListadoDeTicketsToolStripMenuItem
        '
        Me.ListadoDeTicketsToolStripMenuItem.Name = "ListadoDeTicketsToolStripMenuItem"
        Me.ListadoDeTicketsToolStripMenuItem.Size = New System.Drawing.Size(312, 24)
        Me.ListadoDeTicketsToolStripMenuItem.Text = "Listado de tickets"
        '
        'ListadoDeFacturasToolStripMenuItem
        '
        Me.ListadoDeFacturasToolStripMenuItem.Name = "ListadoDeFacturasToolStripMenuItem"
        Me.ListadoDeFacturasToolStripMenuItem.Size = New System.Drawing.Size(312, 24)
        Me.ListadoDeFacturasToolStripMenuItem.Text = "Listado de Facturas"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(309, 6)
        '
        'ListadoDeFacturasDeProveedorToolStripMenuItem
        '
        Me.ListadoDeFacturasDeProveedorToolStripMenuItem.Name = "ListadoDeFacturasDeProveedorToolStripMenuItem"
        Me.ListadoDeFacturasDeProveedorToolStripMenuItem.Size = New System.Drawing.Size(312, 24)
        Me.ListadoDeFacturasDeProveedorToolStripMenuItem.Text = "Listado de Facturas de Proveedor"
        '
        'ListadoDeVencimientosToolStripMenuItem
        '
        Me.ListadoDeVencimientosToolStripMenuItem.Name = "ListadoDeVencimientosToolStripMenuItem"
        Me.ListadoDeVencimientosToolStripMenuItem.Size = New System.Drawing.Size(312, 24)
        Me.ListadoDeVencimientosToolStripMenuItem.Text = "Listado de Vencimientos"
        '
        'ListadoDeGastosMovimientosToolStripMenuItem
        '
        Me.ListadoDeGastosMovimientosToolStripMenuItem.Name = "ListadoDeGastosMovimientosToolStripMenuItem"
        Me.ListadoDeGastosMovimientosToolStripMenuItem.Size = New System.Drawing.Size(312, 24)
        Me.ListadoDeGastosMovimientosToolStripMenuItem.Text = "Listado de Gastos / Movimientos"
        '
        'FacturacionPorEmpleadoToolStripMenuItem
        '
        Me.FacturacionPorEmpleadoToolStripMenuItem.Name = "FacturacionPorEmpleadoToolStripMenuItem"
        Me.FacturacionPorEmpleadoToolStripMenuItem.Size = New System.Drawing.Size(312, 24)
        Me.FacturacionPorEmpleadoToolStripMenuItem.Text = "Facturacion por Empleado"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(309, 6)
        '
        'ListadoDePresupuestosToolStripMenuItem
        '
        Me.ListadoDePresupuestosToolStripMenuItem.Name = "ListadoDePresupuestosToolStripMenuItem"
        Me.ListadoDePresupuestosToolStripMenuItem.Size = New System.Drawing.Size(312, 24)
        Me.ListadoDePresupuestosToolStripMenuItem.Text = "Listado de presupuestos"
        '
        'ListadoDeDeudasEncargosToolStripMenuItem
        '
        Me.ListadoDeDeudasEncargosToolStripMenuItem.Name = "ListadoDeDeudasEncargosToolStripMenuItem"
        Me.ListadoDeDeudasEncargosToolStripMenuItem.Size = New System.Drawing.Size(312, 24)
        Me.ListadoDeDeudasEncargosToolStripMenuItem.Text = "Listado de Deudas / Encargos"
        '
        'ListadoPedidosProveedorToolStripMenuItem
        '
        Me.ListadoPedidosProveedorToolStripMenuItem.Name = "ListadoPedidosProveedorToolStripMenuItem"
        Me.ListadoPedidosProveedorToolStripMenuItem.Size = New System.Drawing.Size(312, 24)
        Me.ListadoPedidosProveedorToolStripMenuItem.Text = "Listado Pedidos Proveedor"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(309, 6)
        '
        'RendimientoDeLosEmpleadosToolStripMenuItem
        '
        Me.RendimientoDeLosEmpleadosToolStripMenuItem.Name = "RendimientoDeLosEmpleadosToolStripMenuItem"
        Me.RendimientoDeLosEmpleadosToolStripMenuItem.Size = New System.Drawing.Size(312, 24)
        Me.RendimientoDeLosEmpleadosToolStripMenuItem.Text = "Rendimiento de los empleados"
        '
        'AnalisisDeNegocioToolStripMenuItem
        '
        Me.AnalisisDeNegocioToolStripMenuItem.Name = "AnalisisDeNegocioToolStripMenuItem"
        Me.AnalisisDeNegocioToolStripMenuItem.Size = New System.Drawing.Size(312, 24)
        Me.AnalisisDeNegocioToolStripMenuItem.Text = "Analisis de negocio"
        '
        'InformeAnualToolStripMenuItem
        '
        Me.InformeAnualToolStripMenuItem.Name = "InformeAnualToolStripMenuItem"
        Me.InformeAnualToolStripMenuItem.Size = New System.Drawing.Size(312, 24)
        Me.InformeAnualToolStripMenuItem.Text = "Informe Anual"
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ControlRemotoToolStripMenuItem, Me.ContactaConNosotrosToolStripMenuItem, Me.ToolStripMenuItem12, Me.CanalDeVideosToolStripMenuItem, Me.GuiaRápidaIntactoRedToolStripMenuItem, Me.GuiaCompletaIntactoRedToolStripMenuItem})
        Me.AyudaToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        Me.AyudaToolStripMenuItem.Size = New System.Drawing.Size(66, 23)
        Me.AyudaToolStripMenuItem.Text = "Ayuda"
        '
        'ControlRemotoToolStripMenuItem
        '
        Me.ControlRemotoToolStripMenuItem.Name = "ControlRemotoToolStripMenuItem"
        Me.ControlRemotoToolStripMenuItem.Size = New System.Drawing.Size(261, 24)
        Me.ControlRemotoToolStripMenuItem.Text = "Control Remoto"
        '
        'ContactaConNosotrosToolStripMenuItem
        '
        Me.ContactaConNosotrosToolStripMenuItem.Name = "ContactaConNosotrosToolStripMenuItem"
        Me.ContactaConNosotrosToolStripMenuItem.Size = New System.Drawing.Size(261, 24)
        Me.ContactaConNosotrosToolStripMenuItem.Text = "Contacta con nosotros"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(258, 6)
        '
        'CanalDeVideosToolStripMenuItem
        '
        Me.CanalDeVideosToolStripMenuItem.Name = "CanalDeVideosToolStripMenuItem"
        Me.CanalDeVideosToolStripMenuItem.Size = New System.Drawing.Size(261, 24)
        Me.CanalDeVideosToolStripMenuItem.Text = "Canal de Videos"
        '
        'GuiaRápidaIntactoRedToolStripMenuItem
        '
        Me.GuiaRápidaIntactoRedToolStripMenuItem.Name = "GuiaRápidaIntactoRedToolStripMenuItem"
        Me.GuiaRápidaIntactoRedToolStripMenuItem.Size = New System.Drawing.Size(261, 24)
        Me.GuiaRápidaIntactoRedToolStripMenuItem.Text = "Guia rapida Intacto red"
        '
        'GuiaCompletaIntactoRedToolStripMenuItem
        '
        Me.GuiaCompletaIntactoRedToolStripMenuItem.Name = "GuiaCompletaIntactoRedToolStripMenuItem"
        Me.GuiaCompletaIntactoRedToolStripMenuItem.Size = New System.Drawing.Size(261, 24)
        Me.GuiaCompletaIntactoRedToolStripMenuItem.Text = "Guia completa Intacto red"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.ToolStripLabel4.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(102, 20)
        Me.ToolStripLabel4.Text = "Creditos SMS"
        '
        'TXT_CREDITO_SMS
        '
        Me.TXT_CREDITO_SMS.Enabled = False
        Me.TXT_CREDITO_SMS.Name = "TXT_CREDITO_SMS"
        Me.TXT_CREDITO_SMS.Size = New System.Drawing.Size(70, 23)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 23)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_DIETARIO, Me.ToolStripLabel12, Me.CMD_TABLAS, Me.ToolStripLabel13, Me.CMD_VENTAS, Me.ToolStripLabel14, Me.CMD_COMPRAS, Me.ToolStripLabel15, Me.CMD_PRESUPUESTOS, Me.CMD_TOTAL_CAJA, Me.ToolStripLabel20, Me.CMD_SMS, Me.ToolStripLabel19})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 27)
        Me.ToolStrip1.MinimumSize = New System.Drawing.Size(80, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(80, 670)
        Me.ToolStrip1.TabIndex = 13
        Me.ToolStrip1.Text = "Gastos"
        '
        'CMD_DIETARIO
        '
        Me.CMD_DIETARIO.AutoSize = False
        Me.CMD_DIETARIO.CheckOnClick = True
        Me.CMD_DIETARIO.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CMD_DIETARIO.Image = Global.ZALVORIO.My.Resources.Iconos.Calendario
        Me.CMD_DIETARIO.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CMD_DIETARIO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_DIETARIO.Name = "CMD_DIETARIO"
        Me.CMD_DIETARIO.Size = New System.Drawing.Size(68, 44)
        Me.CMD_DIETARIO.Text = "Dietario"
        '
        'ToolStripLabel12
        '
        Me.ToolStripLabel12.AutoSize = False
        Me.ToolStripLabel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ToolStripLabel12.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel12.Name = "ToolStripLabel12"
        Me.ToolStripLabel12.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripLabel12.Text = "Dietario"
        '
        'CMD_TABLAS
        '
        Me.CMD_TABLAS.AutoSize = False
        Me.CMD_TABLAS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CMD_TABLAS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TablasAuxiliaresToolStripMenuItem, Me.ToolStripMenuItem9, Me.ClientesToolStripMenuItem, Me.ProveedoresToolStripMenuItem, Me.PreciosReferenciasToolStripMenuItem, Me.ToolStripMenuItem10, Me.BonosToolStripMenuItem})
        Me.CMD_TABLAS.Image = Global.ZALVORIO.My.Resources.Iconos._22_Presupuesto
        Me.CMD_TABLAS.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CMD_TABLAS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_TABLAS.Name = "CMD_TABLAS"
        Me.CMD_TABLAS.Size = New System.Drawing.Size(68, 44)
        Me.CMD_TABLAS.Text = "Mantenimiento de tablas generales"
        '
        'TablasAuxiliaresToolStripMenuItem
        '
        Me.TablasAuxiliaresToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProvinciasToolStripMenuItem, Me.PoblacionesToolStripMenuItem, Me.ImpuestosIVAToolStripMenuItem, Me.DatosDeEmpresaToolStripMenuItem, Me.RecargoDeEquivalenciaToolStripMenuItem})
        Me.TablasAuxiliaresToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TablasAuxiliaresToolStripMenuItem.Name = "TablasAuxiliaresToolStripMenuItem"
        Me.TablasAuxiliaresToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.TablasAuxiliaresToolStripMenuItem.Text = "Tablas Auxiliares"
        '
        'ProvinciasToolStripMenuItem
        '
        Me.ProvinciasToolStripMenuItem.Name = "ProvinciasToolStripMenuItem"
        Me.ProvinciasToolStripMenuItem.Size = New System.Drawing.Size(248, 24)
        Me.ProvinciasToolStripMenuItem.Text = "Provincias"
        '
        'PoblacionesToolStripMenuItem
        '
        Me.PoblacionesToolStripMenuItem.Name = "PoblacionesToolStripMenuItem"
        Me.PoblacionesToolStripMenuItem.Size = New System.Drawing.Size(248, 24)
        Me.PoblacionesToolStripMenuItem.Text = "Poblaciones"
        '
        'ImpuestosIVAToolStripMenuItem
        '
        Me.ImpuestosIVAToolStripMenuItem.Name = "ImpuestosIVAToolStripMenuItem"
        Me.ImpuestosIVAToolStripMenuItem.Size = New System.Drawing.Size(248, 24)
        Me.ImpuestosIVAToolStripMenuItem.Text = "Impuestos (IVA)"
        '
        'DatosDeEmpresaToolStripMenuItem
        '
        Me.DatosDeEmpresaToolStripMenuItem.Name = "DatosDeEmpresaToolStripMenuItem"
        Me.DatosDeEmpresaToolStripMenuItem.Size = New System.Drawing.Size(248, 24)
        Me.DatosDeEmpresaToolStripMenuItem.Text = "Datos de empresa"
        '
        'RecargoDeEquivalenciaToolStripMenuItem
        '
        Me.RecargoDeEquivalenciaToolStripMenuItem.Enabled = False
        Me.RecargoDeEquivalenciaToolStripMenuItem.Name = "RecargoDeEquivalenciaToolStripMenuItem"
        Me.RecargoDeEquivalenciaToolStripMenuItem.Size = New System.Drawing.Size(248, 24)
        Me.RecargoDeEquivalenciaToolStripMenuItem.Text = "Recargo de equivalencia"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(193, 6)
        '
        'ClientesToolStripMenuItem
        '
        Me.ClientesToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.ClientesToolStripMenuItem.Name = "ClientesToolStripMenuItem"
        Me.ClientesToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.ClientesToolStripMenuItem.Text = "Clientes"
        '
        'ProveedoresToolStripMenuItem
        '
        Me.ProveedoresToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.ProveedoresToolStripMenuItem.Name = "ProveedoresToolStripMenuItem"
        Me.ProveedoresToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.ProveedoresToolStripMenuItem.Text = "Proveedores"
        '
        'PreciosReferenciasToolStripMenuItem
        '
        Me.PreciosReferenciasToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.PreciosReferenciasToolStripMenuItem.Name = "PreciosReferenciasToolStripMenuItem"
        Me.PreciosReferenciasToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.PreciosReferenciasToolStripMenuItem.Text = "Referencias"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(193, 6)
        '
        'BonosToolStripMenuItem
        '
        Me.BonosToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.BonosToolStripMenuItem.Name = "BonosToolStripMenuItem"
        Me.BonosToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.BonosToolStripMenuItem.Text = "Bonos"
        '
        'ToolStripLabel13
        '
        Me.ToolStripLabel13.AutoSize = False
        Me.ToolStripLabel13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ToolStripLabel13.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel13.Name = "ToolStripLabel13"
        Me.ToolStripLabel13.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripLabel13.Text = "Tablas"
        '
        'CMD_VENTAS
        '
        Me.CMD_VENTAS.AutoSize = False
        Me.CMD_VENTAS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CMD_VENTAS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PresupuestosToolStripMenuItem, Me.ToolStripMenuItem7, Me.TicketsToolStripMenuItem, Me.FacturasToolStripMenuItem, Me.ToolStripMenuItem8, Me.DeudasToolStripMenuItem, Me.GastosMovimientosToolStripMenuItem})
        Me.CMD_VENTAS.Image = Global.ZALVORIO.My.Resources.Iconos._20_Nuevo
        Me.CMD_VENTAS.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CMD_VENTAS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_VENTAS.Name = "CMD_VENTAS"
        Me.CMD_VENTAS.Size = New System.Drawing.Size(68, 44)
        Me.CMD_VENTAS.Text = "Ventas"
        '
        'PresupuestosToolStripMenuItem
        '
        Me.PresupuestosToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.PresupuestosToolStripMenuItem.Name = "PresupuestosToolStripMenuItem"
        Me.PresupuestosToolStripMenuItem.Size = New System.Drawing.Size(228, 24)
        Me.PresupuestosToolStripMenuItem.Text = "Presupuestos"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(225, 6)
        '
        'TicketsToolStripMenuItem
        '
        Me.TicketsToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TicketsToolStripMenuItem.Name = "TicketsToolStripMenuItem"
        Me.TicketsToolStripMenuItem.Size = New System.Drawing.Size(228, 24)
        Me.TicketsToolStripMenuItem.Text = "Tickets"
        '
        'FacturasToolStripMenuItem
        '
        Me.FacturasToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.FacturasToolStripMenuItem.Name = "FacturasToolStripMenuItem"
        Me.FacturasToolStripMenuItem.Size = New System.Drawing.Size(228, 24)
        Me.FacturasToolStripMenuItem.Text = "Facturas"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(225, 6)
        '
        'DeudasToolStripMenuItem
        '
        Me.DeudasToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.DeudasToolStripMenuItem.Name = "DeudasToolStripMenuItem"
        Me.DeudasToolStripMenuItem.Size = New System.Drawing.Size(228, 24)
        Me.DeudasToolStripMenuItem.Text = "Deudas / Encargos"
        '
        'GastosMovimientosToolStripMenuItem
        '
        Me.GastosMovimientosToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.GastosMovimientosToolStripMenuItem.Name = "GastosMovimientosToolStripMenuItem"
        Me.GastosMovimientosToolStripMenuItem.Size = New System.Drawing.Size(228, 24)
        Me.GastosMovimientosToolStripMenuItem.Text = "Gastos / Movimientos"
        '
        'ToolStripLabel14
        '
        Me.ToolStripLabel14.AutoSize = False
        Me.ToolStripLabel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ToolStripLabel14.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel14.Name = "ToolStripLabel14"
        Me.ToolStripLabel14.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripLabel14.Text = "Ventas"
        '
        'CMD_COMPRAS
        '
        Me.CMD_COMPRAS.AutoSize = False
        Me.CMD_COMPRAS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CMD_COMPRAS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PedidosProveedorToolStripMenuItem, Me.ToolStripMenuItem6, Me.FacturasProveedorToolStripMenuItem, Me.VencimientosToolStripMenuItem})
        Me.CMD_COMPRAS.Image = Global.ZALVORIO.My.Resources.Iconos._41_Albaran
        Me.CMD_COMPRAS.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CMD_COMPRAS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_COMPRAS.Name = "CMD_COMPRAS"
        Me.CMD_COMPRAS.Size = New System.Drawing.Size(68, 44)
        Me.CMD_COMPRAS.Text = "Compras"
        '
        'PedidosProveedorToolStripMenuItem
        '
        Me.PedidosProveedorToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.PedidosProveedorToolStripMenuItem.Name = "PedidosProveedorToolStripMenuItem"
        Me.PedidosProveedorToolStripMenuItem.Size = New System.Drawing.Size(211, 24)
        Me.PedidosProveedorToolStripMenuItem.Text = "Pedidos Proveedor"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(208, 6)
        '
        'FacturasProveedorToolStripMenuItem
        '
        Me.FacturasProveedorToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.FacturasProveedorToolStripMenuItem.Name = "FacturasProveedorToolStripMenuItem"
        Me.FacturasProveedorToolStripMenuItem.Size = New System.Drawing.Size(211, 24)
        Me.FacturasProveedorToolStripMenuItem.Text = "Facturas Proveedor"
        '
        'VencimientosToolStripMenuItem
        '
        Me.VencimientosToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.VencimientosToolStripMenuItem.Name = "VencimientosToolStripMenuItem"
        Me.VencimientosToolStripMenuItem.Size = New System.Drawing.Size(211, 24)
        Me.VencimientosToolStripMenuItem.Text = "Vencimientos"
        '
        'ToolStripLabel15
        '
        Me.ToolStripLabel15.AutoSize = False
        Me.ToolStripLabel15.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ToolStripLabel15.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel15.Name = "ToolStripLabel15"
        Me.ToolStripLabel15.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripLabel15.Text = "Compras"
        '
        'CMD_PRESUPUESTOS
        '
        Me.CMD_PRESUPUESTOS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CMD_PRESUPUESTOS.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CMD_PRESUPUESTOS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_PRESUPUESTOS.Name = "CMD_PRESUPUESTOS"
        Me.CMD_PRESUPUESTOS.Size = New System.Drawing.Size(66, 4)
        Me.CMD_PRESUPUESTOS.Text = "Presupuestos"
        '
        'CMD_TOTAL_CAJA
        '
        Me.CMD_TOTAL_CAJA.AutoSize = False
        Me.CMD_TOTAL_CAJA.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CMD_TOTAL_CAJA.Image = Global.ZALVORIO.My.Resources.Iconos.calculadora_azul1
        Me.CMD_TOTAL_CAJA.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CMD_TOTAL_CAJA.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_TOTAL_CAJA.Name = "CMD_TOTAL_CAJA"
        Me.CMD_TOTAL_CAJA.Size = New System.Drawing.Size(68, 44)
        Me.CMD_TOTAL_CAJA.Text = "Total de caja"
        '
        'ToolStripLabel20
        '
        Me.ToolStripLabel20.AutoSize = False
        Me.ToolStripLabel20.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ToolStripLabel20.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel20.Name = "ToolStripLabel20"
        Me.ToolStripLabel20.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripLabel20.Text = "Total caja"
        '
        'CMD_SMS
        '
        Me.CMD_SMS.AutoSize = False
        Me.CMD_SMS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CMD_SMS.Image = Global.ZALVORIO.My.Resources.Iconos._24_SMS
        Me.CMD_SMS.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CMD_SMS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_SMS.Name = "CMD_SMS"
        Me.CMD_SMS.Size = New System.Drawing.Size(68, 44)
        Me.CMD_SMS.Text = "Envío de SMS"
        '
        'ToolStripLabel19
        '
        Me.ToolStripLabel19.AutoSize = False
        Me.ToolStripLabel19.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ToolStripLabel19.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel19.Name = "ToolStripLabel19"
        Me.ToolStripLabel19.Size = New System.Drawing.Size(66, 17)
        Me.ToolStripLabel19.Text = "SMS"
        '
        'LBL_VERSION
        '
        Me.LBL_VERSION.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LBL_VERSION.ForeColor = System.Drawing.Color.White
        Me.LBL_VERSION.Name = "LBL_VERSION"
        Me.LBL_VERSION.Size = New System.Drawing.Size(57, 17)
        Me.LBL_VERSION.Text = "Version:"
        Me.LBL_VERSION.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LBL_VERSION.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.StatusStrip1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.StatusStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.LBL_VERSION})
        Me.StatusStrip1.Location = New System.Drawing.Point(80, 675)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(928, 22)
        Me.StatusStrip1.TabIndex = 11
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ToolStripStatusLabel2.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(856, 17)
        Me.ToolStripStatusLabel2.Spring = True
        '
        'FRM_MAIN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 697)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1024, 736)
        Me.MinimumSize = New System.Drawing.Size(1024, 736)
        Me.Name = "FRM_MAIN"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Intacto Red"
        Me.TransparencyKey = System.Drawing.Color.Transparent
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
