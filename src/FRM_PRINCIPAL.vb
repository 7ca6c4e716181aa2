' Designer-side partial of the main form that holds its controls and grid columns as WithEvents
' fields, so handlers can attach with Handles clauses. The constructor calls InitializeComponent
' before any of these fields are used. Dispose releases the designer's component container and
' then always runs the base form's disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FRM_PRINCIPAL
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' AndAlso skips the container when disposing is False, as on the finalizer path, or
            ' when it was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, base disposal still runs if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents id As DataGridViewTextBoxColumn
    Friend WithEvents Id_referencia As DataGridViewTextBoxColumn
    Friend WithEvents Referencia As DataGridViewTextBoxColumn
    Friend WithEvents Nombre As DataGridViewTextBoxColumn
    Friend WithEvents Cantidad As DataGridViewTextBoxColumn
    Friend WithEvents precio As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Iva and Empleado are combo columns, so their cells take values from a list.
    ''' </summary>
    Friend WithEvents Iva As DataGridViewComboBoxColumn
    Friend WithEvents Dto As DataGridViewTextBoxColumn
    Friend WithEvents Empleado As DataGridViewComboBoxColumn
    Friend WithEvents LBL_TELEFONO As ToolStripLabel
    Friend WithEvents TXT_BUSCAR As TextBox
    Friend WithEvents TAB_PRINCIPAL As TabControl
    Friend WithEvents TP_TPV As TabPage
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents PNL_PUNTOS As Panel
    Friend WithEvents Label16 As Label
    Friend WithEvents TXT_PUNTOS As TextBox
    Friend WithEvents CMD_CANJEAR As Button
    Friend WithEvents Label20 As Label
    Friend WithEvents TXT_CANJEAR As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents CMD_VIDEO As ToolStripButton

    ''' <summary>
    ''' Dim at class level makes these private, and they start at 0 and False for each new form.
    ''' </summary>
    Dim LID_LOCAL As Long = 0
    Dim BLN_CARGAR_COMBOS As Boolean = False
    ''' <summary>
    ''' Each form instance creates its own ListView here, before its constructor body runs.
    ''' </summary>
    Dim templist As New ListView

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

    End Sub
End Class
