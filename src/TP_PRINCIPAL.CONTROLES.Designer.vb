Partial Class TP_PRINCIPAL
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TXT_BUSCAR As System.Windows.Forms.TextBox
    Friend WithEvents GRID_LINEAS As DataGridViewMono
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Id_referencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Referencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents precio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iva As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Dto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Empleado As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents CMD_PRESUPUESTO As System.Windows.Forms.Button
    Friend WithEvents PNL_DTO As System.Windows.Forms.Panel
    Friend WithEvents CMD_AD As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TXT_AD As System.Windows.Forms.TextBox
    Friend WithEvents CMD_FACTURAR As System.Windows.Forms.Button
    Friend WithEvents CMD_LIMPIAR As System.Windows.Forms.Button
    Friend WithEvents BTN_ACCESO_5 As System.Windows.Forms.Button
    Friend WithEvents BTN_ACCESO_6 As System.Windows.Forms.Button
    Friend WithEvents BTN_ACCESO_7 As System.Windows.Forms.Button
    Friend WithEvents CMB_CLIENTE_NUEVO As System.Windows.Forms.Button
    Friend WithEvents BTN_ACCESO_8 As System.Windows.Forms.Button
    Friend WithEvents CMD_CLIENTE As System.Windows.Forms.Button
    Friend WithEvents BTN_ACCESO_9 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents BTN_ACCESO_10 As System.Windows.Forms.Button
    Friend WithEvents CMB_CLIENTE As ComboBoxMono
    Friend WithEvents BTN_ACCESO_15 As System.Windows.Forms.Button
    Friend WithEvents LW_FAMILIAS As System.Windows.Forms.ListView
    Friend WithEvents BTN_ACCESO_16 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents BTN_ACCESO_17 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BTN_ACCESO_18 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents BTN_ACCESO_19 As System.Windows.Forms.Button
    Friend WithEvents TXT_DTO As System.Windows.Forms.TextBox
    Friend WithEvents BTN_ACCESO_20 As System.Windows.Forms.Button
    Friend WithEvents TXT_SUMA As System.Windows.Forms.TextBox
    Friend WithEvents BTN_ACCESO_1 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents BTN_ACCESO_2 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents BTN_ACCESO_3 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents BTN_ACCESO_11 As System.Windows.Forms.Button
    Friend WithEvents TXT_TOTAL As System.Windows.Forms.TextBox
    Friend WithEvents BTN_ACCESO_12 As System.Windows.Forms.Button
    Friend WithEvents TXT_IVA As System.Windows.Forms.TextBox

End Class
