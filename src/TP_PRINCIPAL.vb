' Partial half of a user control that declares its buttons, text boxes, labels and points panel,
' plus per-instance state fields, and releases its component container on disposal before the base
' control's own cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TP_PRINCIPAL
    Inherits System.Windows.Forms.UserControl

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BTN_ACCESO_13 As System.Windows.Forms.Button
    Friend WithEvents TXT_BASE_IMP As System.Windows.Forms.TextBox
    Friend WithEvents BTN_ACCESO_4 As System.Windows.Forms.Button
    Friend WithEvents BTN_ACCESO_14 As System.Windows.Forms.Button
    Friend WithEvents PNL_PUNTOS As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TXT_PUNTOS As System.Windows.Forms.TextBox
    Friend WithEvents CMD_CANJEAR As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TXT_CANJEAR As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

    Dim LID_LOCAL As Long = 0

    Private BLN_CARGAR_COMBOS As Boolean = False

    ''' <summary>
    ''' Starts each instance with the LID_PRIMER_CLIENTE value as the current client id.
    ''' </summary>
    Dim LID_CLIENTE As Long = LID_PRIMER_CLIENTE

    Dim templist As New ListView

    Public Sub New()
        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
    End Sub

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose call, not from the
            ' finalizer path, and only if the container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so base disposal still runs if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
