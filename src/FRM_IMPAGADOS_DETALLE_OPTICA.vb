Imports System.Data.SqlClient
Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FRM_IMPAGADOS_DETALLE_OPTICA
    Inherits System.Windows.Forms.Form

    '/'ENVIO DE FORMULARIO DE ENTRADA DE MENSAJE
    '/'ACCION PUEDE SER :
    '/'0 FORMULARIO INICIADO CON NUEVO REGISTRO
    '/'1 FORMULARIO DE MANTENIMIENTO INICIADO CON CODIGO (AMBOS CODIGOS INICIALIZADOS)
    '/'2 FORMULARIO INICIAL BORRADO YA (SOLO EL GUMERICO VA INICIADO)
    '/'LID LOCALIZADOR UNICO QUE MANTIENE RELACIONDA LA INFORMACION EN CUALQUIER DE SUS LIBROS
    '/'LID_TIPO TIPO DE TICKET DE ENTRADA (REPARACION Y COMPRA DE MERCANCIA)

    Dim INT_ACCION As Integer, LID_LOCAL As Long, LID_TIPO As Long = 1
    ''' <summary>
    ''' Class-level fields keep their values across event handlers for the life of the form; all
    ''' four start at zero.
    ''' </summary>
    Dim LID_CLIENTE As Long = 0, LID_FACTURA As Long = 0, LID_OPTOMETRIA As Long = 0, LID_LENTILLAS As Long = 0
    Dim BLN_COMBOS As Boolean = False 'PARA CONTROLAR QUE CARGA LOS COMBOS SI O NO, CON LOS DATOS DE LA TABLA
    'Y SELECCIONA LOS CODIGOS QUE HEMOS RECIBIDO CON EL REGISTRO DESEADO

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' Managed components are released only on an explicit Dispose, not from the finalizer
            ' path where disposing is False; components may be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Always runs, so the base form still frees its window handle and child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CMB_ID_OPTOMETRIA As ComboBoxMono
    Friend WithEvents ImprimirA5OptometriaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirA5LentillasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirA6ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
