Partial Class FRM_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents ContactaConNosotrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMD_COMPRAS As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents PedidosProveedorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FacturasProveedorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VencimientosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMD_VENTAS As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents PresupuestosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TicketsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FacturasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeudasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GastosMovimientosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMD_TABLAS As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TablasAuxiliaresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProveedoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreciosReferenciasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BonosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProvinciasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PoblacionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpuestosIVAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatosDeEmpresaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigurarImpresoraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RendimientoDeLosEmpleadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnalisisDeNegocioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeguridadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigurarParametrosGeneralesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecargoDeEquivalenciaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TXT_CREDITO_SMS As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CanalDeVideosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuiaRápidaIntactoRedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuiaCompletaIntactoRedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformeAnualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        Get
            Dim e As System.Windows.Forms.CreateParams = MyBase.CreateParams
            e.ClassStyle = e.ClassStyle Or WS_EX_CLIENTEDGE
            Return e
        End Get
    End Property
End Class
