' Declares the designer-generated part of a Windows Forms form class: the control fields behind
' its tabs, grids, buttons, date pickers and text boxes, plus a few private state fields. Most
' grids are paired with a button declared next to it. Every control is declared WithEvents, so
' event handlers in other parts of this partial class can attach through Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FRM_CLIENTES_DETALLE
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves any Handles-bound
    ''' handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents TP_LASER As System.Windows.Forms.TabPage
    Friend WithEvents CMD_OPTOMETRIA As System.Windows.Forms.Button
    Friend WithEvents GRID_OPTOMETRIA As System.Windows.Forms.DataGridView
    Friend WithEvents CMD_LENTILLAS As System.Windows.Forms.Button
    Friend WithEvents GRID_LENTILLAS As System.Windows.Forms.DataGridView
    Friend WithEvents CMD_COLOR As System.Windows.Forms.Button
    Friend WithEvents GRID_COLOR As System.Windows.Forms.DataGridView
    Friend WithEvents CMD_EXPLORACION As System.Windows.Forms.Button
    Friend WithEvents GRID_EXPLORACION As System.Windows.Forms.DataGridView
    Friend WithEvents CMD_MEDIDAS As System.Windows.Forms.Button
    Friend WithEvents GRID_MEDIDAS As System.Windows.Forms.DataGridView
    Friend WithEvents CMD_PIEL As System.Windows.Forms.Button
    Friend WithEvents GRID_PIEL As System.Windows.Forms.DataGridView
    Friend WithEvents CMD_LASER As System.Windows.Forms.Button
    Friend WithEvents GRID_LASER As System.Windows.Forms.DataGridView
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CMD_CANJEAR As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TXT_PUNTOS As System.Windows.Forms.TextBox
    Friend WithEvents DTP_FECHA_CANJEAR As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TXT_TOTAL_PUNTOS As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents DTP_FECHA_PUNTOS As System.Windows.Forms.DateTimePicker
    Friend WithEvents CHK_ACTIVAR As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' GRID_PUNTOS and GRID_DOCUMENTOS are typed as DataGridViewMono, not the standard DataGridView
    ''' used for the other grids.
    ''' </summary>
    Friend WithEvents GRID_PUNTOS As DataGridViewMono
    ''' <summary>
    ''' Clicks on cells of a DataGridViewButtonColumn are raised through the owning grid's
    ''' CellContentClick event, not by the column itself.
    ''' </summary>
    Friend WithEvents ELIMINAR As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents CMD_PERSONALIZAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_ABRIR_CARPETA As System.Windows.Forms.Button
    Friend WithEvents GRID_DOCUMENTOS As DataGridViewMono
    Friend WithEvents IMAGEN As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents NOMBRE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RUTA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TXT_BUSCAR As System.Windows.Forms.TextBox
    Friend WithEvents CMD_BUSCAR As System.Windows.Forms.Button

    ''' <summary>
    ''' These private fields start at 0 or False when the form is created and keep their values for
    ''' the life of the form instance.
    ''' </summary>
    Private INT_ACCION As Integer
    Private LID_LOCAL As Long
    Private LID_POBLACION As Long
    Private BLN_PUNTOS_CLIENTE As Boolean
    Private LID_PUNTOS As Long

End Class
