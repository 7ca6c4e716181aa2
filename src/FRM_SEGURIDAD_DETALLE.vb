' Declares one part of a partial Windows Forms class: the form's controls as fields (check boxes
' in pairs whose names end in 1 and 2, labels, a panel, a combo box and tool strip items) plus two
' private numeric fields, with the DesignerGenerated attribute marking the class as maintained by
' the Windows Forms designer.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FRM_SEGURIDAD_DETALLE
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field lets methods with a Handles clause receive the control's events, and
    ''' assigning a new control to the field moves those handlers from the old control to the new
    ''' one; the field holds Nothing until a control is assigned.
    ''' </summary>
    Friend WithEvents CHK_VERSOLOHOY1 As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_CAJA2FECHAS2 As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_CAJA2FECHAS1 As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_ELIMINARADMIN2 As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_ELIMINARADMIN1 As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_SOLOLECTURA2 As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_SOLOLECTURA1 As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_OCULTARPVC2 As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_OCULTARPVC1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    ''' <summary>
    ''' Any controls added to this panel are moved, shown and hidden together with it.
    ''' </summary>
    Friend WithEvents PNL_DATOS_ACCESO As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents CHK_DATOSCLIENTES2 As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_DATOSCLIENTES1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CHK_ENVIARPROMO2 As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_ENVIARPROMO1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CMB_EMPLEADO As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel

    ''' <summary>
    ''' Dim at class level makes this field Private; it holds 0 until assigned.
    ''' </summary>
    Dim INT_ACCION As Integer
    ''' <summary>
    ''' Also Private, and a Long that holds 0 until assigned.
    ''' </summary>
    Dim LID_LOCAL As Long
End Class
