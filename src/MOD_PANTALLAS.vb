' Screen helpers for a WinForms application, plus Win32 helpers for idle time and message-box
' buttons. LIMPIAR_FORM, LIMPIAR_PANEL and LIMPIAR_TAB call each other recursively to reset input
' controls through nested Panels and TabControls. ASIGNAR_COLOR_FORM, ASIGNAR_COLOR_PANEL and
' ASIGNAR_COLOR_TAB walk the same nesting and attach the focus-colour and key handlers defined
' here; two of those handlers share the module-level KEYCODE. CARGAR_PANTALLA disposes other open
' windows before showing a form. IdleTime and CustomMessageBox call user32 and catch
' TypeLoadException so they can fall back when that library cannot be loaded.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.ComponentModel
Imports System.Reflection
Imports System.IO

Module MOD_PANTALLAS
    ''' <summary>
    ''' Shared between TEXTBOX_KEYDOWN and TEXTBOX_MAYUSCULAS. WinForms raises KeyDown before
    ''' KeyPress, so the KeyPress handler sees the key code of the same keystroke. The value is
    ''' module-wide, so every wired TextBox overwrites it.
    ''' </summary>
    Public KEYCODE As Integer = 0


    ''' <summary>
    ''' Reads the second line of Dropbox's host.db, which holds a base64 string, and returns it
    ''' decoded as ASCII. If the file has fewer than two lines, or neither location can be read, the
    ''' exception reaches the caller.
    ''' </summary>
    Public Function GetDropBoxFolder() As String
        Dim lines As String() = Nothing
        Dim pathToJson As String = Path.Combine(Environment.GetFolderPath(
        Environment.SpecialFolder.ApplicationData), "Dropbox\host.db")
        Try
            lines = File.ReadAllLines(pathToJson)
        Catch ex As Exception
            ' Any failure on the roaming ApplicationData path retries the same relative path under
            ' the local profile, by swapping the "Roaming" path segment for "Local". If the path
            ' has no "Roaming" segment, the retry reads the identical path again.
            lines = File.ReadAllLines(pathToJson.Replace("Roaming", "Local"))
        End Try
        Dim base64EncodedBytes As Byte() =
           System.Convert.FromBase64String(lines(1))
        Dim res As String =
           System.Text.Encoding.ASCII.GetString(base64EncodedBytes)
        Return res
    End Function

    ''' <summary>
    ''' Resets the direct children of a form by type. Text goes to empty, the combo selection to
    ''' none, check and radio buttons to unchecked, the grid is unbound and emptied, and the picture
    ''' is removed. Panels and TabControls are handed to the sibling routines to recurse. Other
    ''' controls, including containers of other types and their children, are left untouched.
    ''' </summary>
    Public Sub LIMPIAR_FORM(ByVal FORMULARIO As Form)

        Dim CONTROL_EN_MEMORIA As Control

        For Each CONTROL_EN_MEMORIA In FORMULARIO.Controls()
            If TypeOf CONTROL_EN_MEMORIA Is TextBox Or TypeOf CONTROL_EN_MEMORIA Is MaskedTextBox Then
                CONTROL_EN_MEMORIA.Text = ""
            ElseIf TypeOf CONTROL_EN_MEMORIA Is ComboBox Then
                Dim objCombo As ComboBox = CType(CONTROL_EN_MEMORIA, ComboBox)
                objCombo.SelectedIndex = -1
            ElseIf TypeOf CONTROL_EN_MEMORIA Is CheckBox Then
                Dim objCheck As CheckBox = CType(CONTROL_EN_MEMORIA, CheckBox)
                objCheck.Checked = False
            ElseIf TypeOf CONTROL_EN_MEMORIA Is DateTimePicker Then
                Dim objDtp As DateTimePicker = CType(CONTROL_EN_MEMORIA, DateTimePicker)
                ' The string literal is converted to a Date at run time by VB's implicit
                ' conversion, so it is parsed with the current culture.
                objDtp.Value = "01/01/1900"
            ElseIf TypeOf CONTROL_EN_MEMORIA Is RadioButton Then
                Dim objCheck As RadioButton = CType(CONTROL_EN_MEMORIA, RadioButton)
                objCheck.Checked = False
            ElseIf TypeOf CONTROL_EN_MEMORIA Is DataGridView Then
                Dim objGrid As DataGridView = CType(CONTROL_EN_MEMORIA, DataGridView)
                ' DataSource is cleared before Rows.Clear because Rows.Clear throws
                ' InvalidOperationException while the grid is data-bound.
                objGrid.DataSource = Nothing
                objGrid.Rows.Clear()
            ElseIf TypeOf CONTROL_EN_MEMORIA Is PictureBox Then
                Dim objPicture As PictureBox = CType(CONTROL_EN_MEMORIA, PictureBox)
                objPicture.Image = Nothing
            ElseIf TypeOf CONTROL_EN_MEMORIA Is Panel Then
                ' A Panel nested to any depth is cleared through this mutual recursion, for
                ' example Form, then Panel, then TabControl, then TabPage, then Panel.
                LIMPIAR_PANEL(CType(CONTROL_EN_MEMORIA, Panel))
            ElseIf TypeOf CONTROL_EN_MEMORIA Is TabControl Then
                LIMPIAR_TAB(CType(CONTROL_EN_MEMORIA, TabControl))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Applies the same per-type reset as LIMPIAR_FORM to the children of a Panel, recursing into
    ''' nested Panels and TabControls.
    ''' </summary>
    Public Sub LIMPIAR_PANEL(ByVal MARCO As Panel)

        Dim CONTROL_EN_MEMORIA As Control

        For Each CONTROL_EN_MEMORIA In MARCO.Controls()
            If TypeOf CONTROL_EN_MEMORIA Is TextBox Or TypeOf CONTROL_EN_MEMORIA Is MaskedTextBox Then
                CONTROL_EN_MEMORIA.Text = ""
            ElseIf TypeOf CONTROL_EN_MEMORIA Is ComboBox Then
                Dim objCombo As ComboBox = CType(CONTROL_EN_MEMORIA, ComboBox)
                objCombo.SelectedIndex = -1
            ElseIf TypeOf CONTROL_EN_MEMORIA Is CheckBox Then
                Dim objCheck As CheckBox = CType(CONTROL_EN_MEMORIA, CheckBox)
                objCheck.Checked = False
            ElseIf TypeOf CONTROL_EN_MEMORIA Is DateTimePicker Then
                Dim objDtp As DateTimePicker = CType(CONTROL_EN_MEMORIA, DateTimePicker)
                objDtp.Value = "01/01/1900"
            ElseIf TypeOf CONTROL_EN_MEMORIA Is RadioButton Then
                Dim objCheck As RadioButton = CType(CONTROL_EN_MEMORIA, RadioButton)
                objCheck.Checked = False
            ElseIf TypeOf CONTROL_EN_MEMORIA Is DataGridView Then
                Dim objGrid As DataGridView = CType(CONTROL_EN_MEMORIA, DataGridView)
                objGrid.DataSource = Nothing
                objGrid.Rows.Clear()
            ElseIf TypeOf CONTROL_EN_MEMORIA Is PictureBox Then
                Dim objPicture As PictureBox = CType(CONTROL_EN_MEMORIA, PictureBox)
                objPicture.Image = Nothing
            ElseIf TypeOf CONTROL_EN_MEMORIA Is Panel Then
                LIMPIAR_PANEL(CType(CONTROL_EN_MEMORIA, Panel))
            ElseIf TypeOf CONTROL_EN_MEMORIA Is TabControl Then
                LIMPIAR_TAB(CType(CONTROL_EN_MEMORIA, TabControl))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears the controls of every tab page, not only the selected one, using the same per-type
    ''' rules as LIMPIAR_FORM.
    ''' </summary>
    Public Sub LIMPIAR_TAB(ByVal TAB As TabControl)

        Dim CONTROL_EN_MEMORIA As Control
        Dim I As Integer = 0

        For I = 0 To TAB.TabPages.Count - 1
            ' Walks each page's own Controls. A TabPage itself is never passed to LIMPIAR_PANEL
            ' here, so only its children are reset.
            For Each CONTROL_EN_MEMORIA In TAB.TabPages(I).Controls

                If TypeOf CONTROL_EN_MEMORIA Is TextBox Or TypeOf CONTROL_EN_MEMORIA Is MaskedTextBox Then
                    CONTROL_EN_MEMORIA.Text = ""
                ElseIf TypeOf CONTROL_EN_MEMORIA Is ComboBox Then
                    Dim objCombo As ComboBox = CType(CONTROL_EN_MEMORIA, ComboBox)
                    objCombo.SelectedIndex = -1
                ElseIf TypeOf CONTROL_EN_MEMORIA Is CheckBox Then
                    Dim objCheck As CheckBox = CType(CONTROL_EN_MEMORIA, CheckBox)
                    objCheck.Checked = False
                ElseIf TypeOf CONTROL_EN_MEMORIA Is DateTimePicker Then
                    Dim objDtp As DateTimePicker = CType(CONTROL_EN_MEMORIA, DateTimePicker)
                    objDtp.Value = "01/01/1900"
                ElseIf TypeOf CONTROL_EN_MEMORIA Is RadioButton Then
                    Dim objCheck As RadioButton = CType(CONTROL_EN_MEMORIA, RadioButton)
                    objCheck.Checked = False
                ElseIf TypeOf CONTROL_EN_MEMORIA Is DataGridView Then
                    Dim objGrid As DataGridView = CType(CONTROL_EN_MEMORIA, DataGridView)
                    objGrid.DataSource = Nothing
                    objGrid.Rows.Clear()
                ElseIf TypeOf CONTROL_EN_MEMORIA Is PictureBox Then
                    Dim objPicture As PictureBox = CType(CONTROL_EN_MEMORIA, PictureBox)
                    objPicture.Image = Nothing
                ElseIf TypeOf CONTROL_EN_MEMORIA Is Panel Then
                    LIMPIAR_PANEL(CType(CONTROL_EN_MEMORIA, Panel))
                ElseIf TypeOf CONTROL_EN_MEMORIA Is TabControl Then
                    LIMPIAR_TAB(CType(CONTROL_EN_MEMORIA, TabControl))
                End If

            Next
        Next



    End Sub

    ''' <summary>
    ''' Toggles a column's sort. If the header glyph shows Descending, the grid sorts Ascending; in
    ''' any other state (None or Ascending) it sorts Descending. An unsorted column therefore sorts
    ''' descending on the first call.
    ''' </summary>
    Private Sub ORDENAR_GRID(ByVal NOMBREGRID As DataGridView, ByVal INT_INDICE As Integer)
        If NOMBREGRID.Columns(INT_INDICE).HeaderCell.SortGlyphDirection = Windows.Forms.SortOrder.Descending Then
            NOMBREGRID.Sort(NOMBREGRID.Columns(INT_INDICE), System.ComponentModel.ListSortDirection.Ascending)
        Else
            NOMBREGRID.Sort(NOMBREGRID.Columns(INT_INDICE), System.ComponentModel.ListSortDirection.Descending)
        End If
    End Sub

    ''' <summary>
    ''' GotFocus handler that tints a focused TextBox light orange. SALE_TEXTBOX sets it back to
    ''' White on LostFocus.
    ''' </summary>
    Public Sub ENTRA_TEXTBOX(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim OBJ_TXT_BOX_IN As TextBox
        OBJ_TXT_BOX_IN = CType(sender, TextBox)
        OBJ_TXT_BOX_IN.BackColor = Color.FromArgb(255, 224, 192)
    End Sub

    Public Sub SALE_TEXTBOX(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim objTxtBox As TextBox
        objTxtBox = CType(sender, TextBox)
        objTxtBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' MaskedTextBox counterpart of ENTRA_TEXTBOX. The matching LostFocus handler also resets the
    ''' colour to White.
    ''' </summary>
    Public Sub ENTRA_MASKEDTEXTBOX(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim OBJ_TXT_BOX_IN As MaskedTextBox
        OBJ_TXT_BOX_IN = CType(sender, MaskedTextBox)
        OBJ_TXT_BOX_IN.BackColor = Color.FromArgb(255, 224, 192)
    End Sub

    Public Sub SALE_MASKEDTEXTBOX(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim objTxtBox As MaskedTextBox
        objTxtBox = CType(sender, MaskedTextBox)
        objTxtBox.BackColor = Color.White
    End Sub

    Public Sub ENTRA_COMBOBOX(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim objComboBox As ComboBox
        objComboBox = CType(sender, ComboBox)
        objComboBox.BackColor = Color.FromArgb(255, 224, 192)
    End Sub

    Public Sub SALE_COMBOBOX(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim objComboBox As ComboBox
        objComboBox = CType(sender, ComboBox)
        ' Combo boxes go back to the system Window colour, not White, unlike the two text box
        ' types.
        objComboBox.BackColor = Color.FromKnownColor(KnownColor.Window)
    End Sub

    ''' <summary>
    ''' KeyDown handler that records the key code for TEXTBOX_MAYUSCULAS to read during the
    ''' following KeyPress.
    ''' </summary>
    Public Sub TEXTBOX_KEYDOWN(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        'RESPERA LA TECLA PRESIONADA
        KEYCODE = e.KeyCode
    End Sub

    Public Sub TEXTBOX_MAYUSCULAS(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' 110 is Keys.Decimal, the numeric keypad decimal key. For that key a typed "." is
        ' replaced by ","; Replace returns a string, and assigning it to KeyChar keeps its first
        ' character. The same "." typed from the main keyboard arrives with a different KEYCODE
        ' and is left as is.
        If KEYCODE = 110 Then
            'VALIDAR LA TECLA PRESIONADA EN NUMEROS
            e.KeyChar = Replace(e.KeyChar, ".", ",")
        End If
    End Sub

    Public Sub MASKEDTEXTBOX_MAYUSCULAS(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Asc(CType(sender, MaskedTextBox).PasswordChar) = 63 Or Asc(CType(sender, MaskedTextBox).PasswordChar) = 42 Then
            Return
        End If

    End Sub

    Public Sub COMBOBOX_MAYUSCULAS(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub

    ''' <summary>
    ''' Attaches focus-highlight and key handlers to the TextBox, MaskedTextBox and ComboBox
    ''' children of a Panel, then recurses into nested TabControls and Panels. Each call adds
    ''' another set of handlers, so wiring the same controls twice makes each handler run twice.
    ''' </summary>
    Public Sub ASIGNAR_COLOR_PANEL(ByVal PANEL As Panel)
        Dim CONTROL_EN_MEMORIA As Control

        For Each CONTROL_EN_MEMORIA In PANEL.Controls
            'Permite resaltar las cajas de texto a las que se les da foco
            If CONTROL_EN_MEMORIA.BackColor = Color.FromKnownColor(KnownColor.Window) Or CONTROL_EN_MEMORIA.BackColor = Color.White Then
                ' Only controls whose BackColor is White or the system Window colour are wired. A
                ' control given another background keeps it and gets no highlight.
                If TypeOf CONTROL_EN_MEMORIA Is TextBox Then
                    Dim TXT_BOX_IN As TextBox
                    TXT_BOX_IN = CType(CONTROL_EN_MEMORIA, TextBox)
                    AddHandler TXT_BOX_IN.GotFocus, AddressOf ENTRA_TEXTBOX
                    AddHandler TXT_BOX_IN.LostFocus, AddressOf SALE_TEXTBOX
                    AddHandler TXT_BOX_IN.KeyPress, AddressOf TEXTBOX_MAYUSCULAS
                    AddHandler TXT_BOX_IN.KeyDown, AddressOf TEXTBOX_KEYDOWN
                ElseIf TypeOf CONTROL_EN_MEMORIA Is MaskedTextBox Then
                    Dim OBJ_TXTBOXMASKED_IN As MaskedTextBox
                    OBJ_TXTBOXMASKED_IN = CType(CONTROL_EN_MEMORIA, MaskedTextBox)
                    AddHandler OBJ_TXTBOXMASKED_IN.GotFocus, AddressOf ENTRA_MASKEDTEXTBOX
                    AddHandler OBJ_TXTBOXMASKED_IN.LostFocus, AddressOf SALE_MASKEDTEXTBOX
                    AddHandler OBJ_TXTBOXMASKED_IN.KeyPress, AddressOf MASKEDTEXTBOX_MAYUSCULAS
                ElseIf TypeOf CONTROL_EN_MEMORIA Is ComboBox Then
                    Dim OBJ_CMB_IN As ComboBox
                    OBJ_CMB_IN = CType(CONTROL_EN_MEMORIA, ComboBox)
                    AddHandler OBJ_CMB_IN.GotFocus, AddressOf ENTRA_COMBOBOX
                    AddHandler OBJ_CMB_IN.LostFocus, AddressOf SALE_COMBOBOX
                    AddHandler OBJ_CMB_IN.KeyPress, AddressOf COMBOBOX_MAYUSCULAS
                End If
            End If

            If TypeOf CONTROL_EN_MEMORIA Is TabControl Then
                ASIGNAR_COLOR_TAB(CType(CONTROL_EN_MEMORIA, TabControl))
            End If
            ' Container recursion runs regardless of the BackColor test above, so coloured Panels
            ' still have their children wired.
            If TypeOf CONTROL_EN_MEMORIA Is Panel Then
                ASIGNAR_COLOR_PANEL(CType(CONTROL_EN_MEMORIA, Panel))
            End If

        Next
    End Sub

    ''' <summary>
    ''' Iterating a TabControl's Controls yields its TabPages. Because TabPage derives from Panel,
    ''' each page reaches ASIGNAR_COLOR_PANEL through the Panel test below, which is how the page's
    ''' own controls get wired.
    ''' </summary>
    Public Sub ASIGNAR_COLOR_TAB(ByVal PESTAÑA As TabControl)

        Dim CONTROL_EN_MEMORIA As Control

        For Each CONTROL_EN_MEMORIA In PESTAÑA.Controls
            'Permite resaltar las cajas de texto a las que se les da foco
            If CONTROL_EN_MEMORIA.BackColor = Color.White Or CONTROL_EN_MEMORIA.BackColor = Color.FromKnownColor(KnownColor.Window) Then
                If TypeOf CONTROL_EN_MEMORIA Is TextBox Then
                    Dim TXT_BOX_IN As TextBox
                    TXT_BOX_IN = CType(CONTROL_EN_MEMORIA, TextBox)
                    AddHandler TXT_BOX_IN.GotFocus, AddressOf ENTRA_TEXTBOX
                    AddHandler TXT_BOX_IN.LostFocus, AddressOf SALE_TEXTBOX
                    AddHandler TXT_BOX_IN.KeyPress, AddressOf TEXTBOX_MAYUSCULAS
                    AddHandler TXT_BOX_IN.KeyDown, AddressOf TEXTBOX_KEYDOWN
                ElseIf TypeOf CONTROL_EN_MEMORIA Is MaskedTextBox Then
                    Dim OBJ_TXTBOXMASKED_IN As MaskedTextBox
                    OBJ_TXTBOXMASKED_IN = CType(CONTROL_EN_MEMORIA, MaskedTextBox)
                    AddHandler OBJ_TXTBOXMASKED_IN.GotFocus, AddressOf ENTRA_MASKEDTEXTBOX
                    AddHandler OBJ_TXTBOXMASKED_IN.LostFocus, AddressOf SALE_MASKEDTEXTBOX
                    AddHandler OBJ_TXTBOXMASKED_IN.KeyPress, AddressOf MASKEDTEXTBOX_MAYUSCULAS
                ElseIf TypeOf CONTROL_EN_MEMORIA Is ComboBox Then
                    Dim OBJ_CMB_IN As ComboBox
                    OBJ_CMB_IN = CType(CONTROL_EN_MEMORIA, ComboBox)
                    AddHandler OBJ_CMB_IN.GotFocus, AddressOf ENTRA_COMBOBOX
                    AddHandler OBJ_CMB_IN.LostFocus, AddressOf SALE_COMBOBOX
                    AddHandler OBJ_CMB_IN.KeyPress, AddressOf COMBOBOX_MAYUSCULAS
                End If
            End If

            If TypeOf CONTROL_EN_MEMORIA Is TabControl Then
                ASIGNAR_COLOR_TAB(CType(CONTROL_EN_MEMORIA, TabControl))
            End If

            If TypeOf CONTROL_EN_MEMORIA Is Panel Then
                ASIGNAR_COLOR_PANEL(CType(CONTROL_EN_MEMORIA, Panel))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Entry point for wiring a whole form. It applies the same per-control rules to the form's
    ''' direct children, recurses into containers, and finally hooks Disposed so that
    ''' REACTIVAR_VENTANAS runs when the form is disposed.
    ''' </summary>
    Public Sub ASIGNAR_COLOR_FORM(ByVal FORMULARIO As Form)
        Dim CONTROL_EN_MEMORIA As Control

        For Each CONTROL_EN_MEMORIA In FORMULARIO.Controls
            'Permite resaltar las cajas de texto a las que se les da foco
            If CONTROL_EN_MEMORIA.BackColor = Color.White Or CONTROL_EN_MEMORIA.BackColor = Color.FromKnownColor(KnownColor.Window) Then
                If TypeOf CONTROL_EN_MEMORIA Is TextBox Then
                    Dim TXT_BOX_IN As TextBox
                    TXT_BOX_IN = CType(CONTROL_EN_MEMORIA, TextBox)
                    AddHandler TXT_BOX_IN.GotFocus, AddressOf ENTRA_TEXTBOX
                    AddHandler TXT_BOX_IN.LostFocus, AddressOf SALE_TEXTBOX
                    AddHandler TXT_BOX_IN.KeyPress, AddressOf TEXTBOX_MAYUSCULAS
                    AddHandler TXT_BOX_IN.KeyDown, AddressOf TEXTBOX_KEYDOWN
                ElseIf TypeOf CONTROL_EN_MEMORIA Is MaskedTextBox Then
                    Dim OBJ_TXTBOXMASKED_IN As MaskedTextBox
                    OBJ_TXTBOXMASKED_IN = CType(CONTROL_EN_MEMORIA, MaskedTextBox)
                    AddHandler OBJ_TXTBOXMASKED_IN.GotFocus, AddressOf ENTRA_MASKEDTEXTBOX
                    AddHandler OBJ_TXTBOXMASKED_IN.LostFocus, AddressOf SALE_MASKEDTEXTBOX
                    AddHandler OBJ_TXTBOXMASKED_IN.KeyPress, AddressOf MASKEDTEXTBOX_MAYUSCULAS
                ElseIf TypeOf CONTROL_EN_MEMORIA Is ComboBox Then
                    Dim OBJ_CMB_IN As ComboBox
                    OBJ_CMB_IN = CType(CONTROL_EN_MEMORIA, ComboBox)
                    AddHandler OBJ_CMB_IN.GotFocus, AddressOf ENTRA_COMBOBOX
                    AddHandler OBJ_CMB_IN.LostFocus, AddressOf SALE_COMBOBOX
                    AddHandler OBJ_CMB_IN.KeyPress, AddressOf COMBOBOX_MAYUSCULAS
                End If
            End If

            If TypeOf CONTROL_EN_MEMORIA Is TabControl Then
                ASIGNAR_COLOR_TAB(CType(CONTROL_EN_MEMORIA, TabControl))
            End If
            If TypeOf CONTROL_EN_MEMORIA Is Panel Then
                ASIGNAR_COLOR_PANEL(CType(CONTROL_EN_MEMORIA, Panel))
            End If

        Next

        'LAS FICHAS SE CIERRAN CON DISPOSE: MONO DEJA ENTONCES DESACTIVADAS LAS VENTANAS QUE DESACTIVO AL MOSTRARLAS
        AddHandler FORMULARIO.Disposed, AddressOf REACTIVAR_VENTANAS
    End Sub

    ''' <summary>
    ''' Runs when a wired form is disposed. It does nothing unless that form was modal; otherwise it
    ''' re-enables windows according to whether another modal form is still open.
    ''' </summary>
    Private Sub REACTIVAR_VENTANAS(ByVal sender As Object, ByVal e As EventArgs)
        Dim FICHA As Form = CType(sender, Form)
        If Not FICHA.Modal Then Exit Sub
        ' Looks for the most recent other modal form still alive. Example: main window, modal A,
        ' modal B over A. When B is disposed, MODAL is A, so only A is re-enabled and the main
        ' window stays disabled behind it.
        Dim MODAL As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(F) F IsNot FICHA AndAlso F.Modal AndAlso Not F.IsDisposed)
        ' Takes a list copy of the open forms before enabling them. When no other modal form
        ' remains, every open form except the disposed one is enabled; otherwise only MODAL is.
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToList
            If F IsNot FICHA AndAlso (MODAL Is Nothing OrElse F Is MODAL) Then F.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Shows FRM as the single working screen. Every open form is disposed except those named
    ''' FRM_PRINCIPAL or FRM_MAIN and any whose Name equals FRM's, so another instance with the same
    ''' name also survives.
    ''' </summary>
    Public Sub CARGAR_PANTALLA(ByVal FRM As Form, Optional ByVal TOP_MOST As Boolean = False, Optional ByVal HIDE As Boolean = False)
        Dim VENTANAS_ABIERTAS As Integer = My.Application.OpenForms.Count - 1

        'CIERRA LAS VENTANAS QUE ESTEN ABIERTAS
        For i As Integer = VENTANAS_ABIERTAS To 0 Step -1
            ' The loop runs from the last index down to 0 because Dispose removes the form from
            ' OpenForms. Counting upward would shift later indices and skip forms.
            If My.Application.OpenForms.Item(i).Name <> "FRM_PRINCIPAL" And My.Application.OpenForms.Item(i).Name <> "FRM_MAIN" And My.Application.OpenForms.Item(i).Name <> FRM.Name Then
                My.Application.OpenForms.Item(i).Dispose()
            End If
        Next

        Try
            ' There are three cases. A form that is already an MDI child is just maximized. With
            ' HIDE it is minimized and kept off the taskbar without setting a parent. Otherwise it
            ' becomes a maximized child of FRM_MAIN.
            If FRM.IsMdiChild = True Then
                FRM.WindowState = FormWindowState.Maximized
            Else
                If HIDE = True Then
                    FRM.ShowInTaskbar = False
                    FRM.WindowState = FormWindowState.Minimized
                Else
                    'PARENT
                    FRM.MdiParent = FRM_MAIN
                    FRM.ShowInTaskbar = False
                    FRM.WindowState = FormWindowState.Maximized
                End If
            End If

            'VENTANA
            FRM.TopMost = TOP_MOST
            ' Any exception in the block is swallowed. If, for example, setting MdiParent throws
            ' because FRM_MAIN is not an MDI container, the form is never shown and the caller
            ' gets no error.
            FRM.Show()
            FRM.Select()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reports how many whole seconds have passed since the last keyboard or mouse input anywhere
    ''' in the session.
    ''' </summary>
    Public Class IdleTime
        <StructLayout(LayoutKind.Sequential)> _
        Public Structure LASTINPUTINFO
            Public cbSize As Integer
            Public dwTime As Integer
        End Structure

        <DllImport("User32.dll", SetLastError:=True, ExactSpelling:=True, CharSet:=CharSet.Ansi)> _
        Private Shared Function GetLastInputInfo(ByRef lastInput As LASTINPUTINFO) As Boolean
        End Function

        Public ReadOnly Property IdleTimeInfo() As Integer
            Get
                Dim lastInputInfo As New LASTINPUTINFO()
                ' GetLastInputInfo requires cbSize to hold the structure size before the call;
                ' otherwise the call fails and the property returns 0.
                lastInputInfo.cbSize = Marshal.SizeOf(lastInputInfo)
                Try
                    If GetLastInputInfo(lastInputInfo) Then
                        ' Both tick values are 32-bit counters that wrap. The difference is taken
                        ' in Long and masked to 32 bits, so it stays correct across a wrap.
                        ' Example: TickCount -2147483000 and dwTime 2147483000 give -4294966000,
                        ' which masks to 1296 ms. The division by 1000 gives a Double that VB
                        ' rounds to even on return, so 1.296 gives 1 and 2.5 gives 2.
                        Return ((CLng(Environment.TickCount) - lastInputInfo.dwTime) And &HFFFFFFFFL) / 1000
                    Else
                        Return 0
                    End If
                Catch ex As TypeLoadException
                    ' No user32 (Mono) reads as a failed call.
                    Return 0
                End Try
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Relabels the buttons of the next standard message box. The caller passes labels to
    ''' PatchMsgBox and then shows the message box, in that order, on the UI thread; labels are
    ''' applied to buttons in the order in which they are found.
    ''' </summary>
    Public Class CustomMessageBox

        Private Delegate Sub FindWindowDelegate(ByVal tid As Integer)
        Private Delegate Function EnumWindowDelegate(ByVal hWnd As IntPtr, ByVal lp As IntPtr) As Boolean

        <DllImport("user32.dll", SetLastError:=True, CharSet:=CharSet.Auto)> _
        Private Shared Function EnumThreadWindows(ByVal tid As Integer, ByVal callback As EnumWindowDelegate, ByVal lp As IntPtr) As Boolean
        End Function

        <DllImport("user32.dll", SetLastError:=True, CharSet:=CharSet.Auto)> _
        Private Shared Function EnumChildWindows(ByVal hWnd As IntPtr, ByVal callback As EnumWindowDelegate, ByVal lp As IntPtr) As Boolean
        End Function

        <DllImport("user32.dll", SetLastError:=True, CharSet:=CharSet.Auto)> _
        Private Shared Function GetClassName(ByVal hWnd As IntPtr, ByVal name As System.Text.StringBuilder, ByVal maxlen As Integer) As Integer
        End Function

        <DllImport("kernel32.dll", SetLastError:=True, CharSet:=CharSet.Auto)> _
        Private Shared Function GetCurrentThreadId() As Integer
        End Function

        <DllImport("user32.dll", SetLastError:=True, CharSet:=CharSet.Auto)> _
        Private Shared Function SetWindowText(ByVal hWnd As IntPtr, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef text As String) As Boolean
        End Function

        Public Shared Sub PatchMsgBox(ByVal ParamArray labels() As String)
            'ENCONTRAR EL MODELO DE LA VENTANA DE DIALOGO
            mLabels = labels
            ' BeginInvoke posts FindMsgBox to the UI message queue instead of running it now. The
            ' message box's modal loop then processes it once the dialog window exists.
            ' OpenForms(0) requires at least one open form, and the thread id is captured on the
            ' calling thread.
            Application.OpenForms(0).BeginInvoke(New FindWindowDelegate(AddressOf FindMsgBox), AppDomain.GetCurrentThreadId)
        End Sub

        ''' <summary>
        ''' Enumerates the top-level windows of the UI thread to find the dialog.
        ''' DllNotFoundException derives from TypeLoadException, so the catch also covers a user32
        ''' that cannot be loaded.
        ''' </summary>
        Private Shared Sub FindMsgBox(ByVal tid As Integer)
            Try
                EnumThreadWindows(tid, AddressOf EnumWindow, IntPtr.Zero)
            Catch ex As TypeLoadException
                ' No user32 (Mono): the message box is a managed form, whose buttons take the labels in the same order.
                Dim caja As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                ' With no managed form of that type name open, the labels are left unused.
                If caja Is Nothing Then Return
                mLabelIndex = 0
                ' Labels go to the Button controls in the order of the form's Controls collection;
                ' extra buttons keep their text and extra labels are ignored.
                For Each boton As Button In caja.Controls.OfType(Of Button)()
                    If mLabelIndex > UBound(mLabels) Then Exit For
                    boton.Text = mLabels(mLabelIndex)
                    mLabelIndex += 1
                Next
            End Try
        End Sub

        ''' <summary>
        ''' Callback for EnumThreadWindows. Windows of any class other than "#32770", the standard
        ''' Win32 dialog class, are skipped by returning True to continue enumerating.
        ''' </summary>
        Private Shared Function EnumWindow(ByVal hWnd As IntPtr, ByVal lp As IntPtr) As Boolean
            'SE ENCARGA DE BUSCAR LOS BOTONES
            Dim sb As New System.Text.StringBuilder(256)
            GetClassName(hWnd, sb, sb.Capacity)
            If sb.ToString <> "#32770" Then Return True
            mLabelIndex = 0
            EnumChildWindows(hWnd, AddressOf FindButtons, IntPtr.Zero)
            ' Returning False stops the enumeration after the first dialog found, so only one
            ' message box is relabelled per PatchMsgBox call.
            Return False
        End Function

        ''' <summary>
        ''' Callback for EnumChildWindows. Each child of class "Button" gets the next label, and
        ''' True is returned so enumeration continues over all children. Example: labels ("Sí",
        ''' "No") on a Yes/No/Cancel box rename the first two buttons and leave the third.
        ''' </summary>
        Private Shared Function FindButtons(ByVal hWnd As IntPtr, ByVal lp As IntPtr) As Boolean
            Dim sb As New System.Text.StringBuilder(256)
            GetClassName(hWnd, sb, sb.Capacity)

            If sb.ToString = "Button" And mLabelIndex <= UBound(mLabels) Then
                SetWindowText(hWnd, mLabels(mLabelIndex))
                mLabelIndex += 1
            End If
            Return True
        End Function

        ''' <summary>
        ''' Shared state set by PatchMsgBox and read by the enumeration callbacks. mLabelIndex is
        ''' reset to 0 before each dialog's buttons are walked.
        ''' </summary>
        Private Shared mLabels() As String
        Private Shared mLabelIndex As Integer

    End Class
End Module
