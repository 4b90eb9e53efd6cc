Imports System.ComponentModel
Imports UserControls

''' <summary>
''' Represnets 1 row component. This control will have a single full line(s) or muktirow(s) of components. Name = [Dto]+[Modulo].[sufix] (ex.: Row130923B)
''' </summary>
''' <remarks>
'''
''' UcMultirowControl.Row130923B v_1.0 - 29/09/2013
''' FNC_HDL_ADD - New Method
''' FNC_HDL_RMV - New Method
'''
''' </remarks>
Public Class Row130923B

    ''' <summary>
    ''' Set by the Enter of any hooked child, including a GroupBox, or by FNC_ACEL_SET. It stays
    ''' Nothing until one of these runs.
    ''' </summary>
    Dim _activeCell As Control = Nothing


    ''' <summary>
    ''' Gets the active cell control.
    ''' </summary>
    ''' <returns>Control</returns>
    ''' <remarks>
    '''
    ''' Row130923B v_1.0 - 29/09/2013
    ''' FNC_ACEL_GET - New Method
    '''
    ''' </remarks>
    Public Function FNC_ACEL_GET() As Control
        FNC_ACEL_GET = _activeCell
    End Function
    ''' <summary>
    ''' Sets the active cell control.
    ''' </summary>
    ''' <param name="cellName">Cell name to be set.</param>
    ''' <remarks>
    '''
    ''' Row130923B v_1.0 - 29/09/2013
    ''' FNC_ACEL_SET - New Method
    '''
    ''' </remarks>
    Public Sub FNC_ACEL_SET(ByVal cellName As String)

        ' This searches direct children and one level inside each GroupBox. A GroupBox is never
        ' matched by its own name. If no name matches, the active cell keeps its previous value.
        For Each ctlr As Control In Controls

            ' TypeName compares the exact runtime type name, so a control derived from GroupBox is
            ' not searched inside.
            If (TypeName(ctlr) = "GroupBox") Then

                For Each ctlIn As Control In CType(ctlr, GroupBox).Controls
                    If ctlIn.Name = cellName Then
                        _activeCell = ctlIn
                        Exit Sub
                    End If
                Next

            Else

                If ctlr.Name = cellName Then
                    _activeCell = ctlr
                    Exit Sub
                End If

            End If

        Next

    End Sub
    ''' <summary>
    ''' Sets a table as datasource for a defined combo cell.
    ''' </summary>
    ''' <param name="cellName">Cell name to be set.</param>
    ''' <param name="table">Data table to be binded.</param>
    ''' <param name="displayMember">Text to be shown.</param>
    ''' <param name="valueMember">Value behind text to be bind.</param>
    ''' <remarks>
    '''
    ''' Row130923B v_1.0 - 29/09/2013
    ''' FNC_CMB_LST_SET - New Method
    '''
    ''' </remarks>
    Public Sub FNC_CMB_LST_SET(cellName As String, table As DataTable, displayMember As String, valueMember As String)

        Dim cellCombo As Control = Nothing

        ' Only direct children are searched here, so a combo placed inside a GroupBox is not
        ' found, unlike in FNC_ACEL_SET.
        For Each itm As Control In Controls
            If itm.Name = cellName Then
                cellCombo = itm
                Exit For
            End If
        Next

        ' If no name matched, cellCombo is Nothing and TypeName returns "Nothing", so the method
        ' exits quietly. A plain ComboBox is also ignored.
        If TypeName(cellCombo) <> "MelravexCombo" Then
            Exit Sub
        End If

        Dim combo As ComboBox = CType(cellCombo, ComboBox)

        combo.DataSource = table
        combo.DisplayMember = displayMember
        combo.ValueMember = valueMember

    End Sub
    ''' <summary>
    ''' Focus on the first cell
    ''' </summary>
    ''' <remarks>
    '''
    ''' Row130923B v_1.0 - 29/09/2013
    ''' FNC_FST_ENT_MROW - New Method
    '''
    ''' </remarks>
    Public Sub FNC_FST_ENT_MROW()
        ' This focuses the active cell, not the first one. Until a cell has been entered or set
        ' with FNC_ACEL_SET, nothing happens.
        If IsNothing(_activeCell) Then Exit Sub
        _activeCell.Focus()
    End Sub


    ''' <summary>
    ''' Gets the Text of a Cell, the cell name must be informed.
    ''' </summary>
    ''' <param name="cellName">Cell name to be referenced.</param>
    ''' <returns>Cell text.</returns>
    ''' <remarks>
    '''
    ''' Row130923B v_1.0 - 29/09/2013
    ''' FNC_ITM_GET - New Method
    '''
    ''' </remarks>
    Public Function FNC_ITM_GET(ByVal cellName As String) As String

        ' Unlike the typed getters, there is no type check here, so any control with a Text
        ' property qualifies.
        Return UTL_Com.FindControl(Me, cellName).Text

    End Function
    ''' <summary>
    ''' Gets the selected value of a Combo, the combo name must be informed.
    ''' </summary>
    ''' <param name="cellName">Cell name to be referenced.</param>
    ''' <returns>Selected value of the referenced cell.</returns>
    ''' <remarks>
    '''
    ''' Row130923B v_1.0 - 29/09/2013
    ''' FNC_ITM_CMB_GET - New Method
    '''
    ''' </remarks>
    Public Function FNC_ITM_CMB_GET(ByVal cellName As String) As String

        Dim selectedValue As String = Nothing
        Dim oCell As Object = Nothing

        oCell = UTL_Com.FindControl(Me, cellName)

        ' A missing cell or one of another type gives Nothing. A non-string value is converted, so
        ' an integer 5 is returned as "5".
        If TypeName(oCell) = "MelravexCombo" Then
            selectedValue = CStr(CType(oCell, ComboBox).SelectedValue)
        End If

        Return selectedValue

    End Function
    ''' <summary>
    ''' Gets the checked state of a Checkbox, the checkbox name must be informed.
    ''' </summary>
    ''' <param name="cellName">Cell name to be referenced.</param>
    ''' <returns>Boolean</returns>
    ''' <remarks>
    '''
    ''' Row130923B v_1.0 - 29/09/2013
    ''' FNC_ITM_CHK_GET - New Method
    '''
    ''' </remarks>
    Public Function FNC_ITM_CHK_GET(ByVal cellName As String) As Boolean

        Dim isChecked As Boolean = False
        Dim oCell As Object = Nothing

        oCell = UTL_Com.FindControl(Me, cellName)

        ' False is returned both for an unchecked box and for a missing or non-MelravexCheckBox cell,
        ' so callers cannot tell these apart.
        If TypeName(oCell) = "MelravexCheckBox" Then
            isChecked = CType(oCell, CheckBox).Checked
        End If

        Return isChecked

    End Function
    ''' <summary>
    ''' Gets the checked state of a Radio, the radio name must be informed.
    ''' </summary>
    ''' <param name="cellName">Cell name to be referenced.</param>
    ''' <returns>Boolean</returns>
    ''' <remarks>
    '''
    ''' Row130923B v_1.0 - 29/09/2013
    ''' FNC_ITM_RDO_GET - New Method
    '''
    ''' </remarks>
    Public Function FNC_ITM_RDO_GET(ByVal cellName As String) As Boolean

        Dim isChecked As Boolean = False
        Dim oCell As Object = Nothing

        oCell = UTL_Com.FindControl(Me, cellName)

        ' As with check boxes, False also means the cell is missing or is not an MelravexRadioButton.
        If TypeName(oCell) = "MelravexRadioButton" Then
            isChecked = CType(oCell, RadioButton).Checked
        End If

        Return isChecked

    End Function



    ''' <summary>
    ''' Sets the value of a defined Text cell.
    ''' </summary>
    ''' <param name="cellName">Cell name to be referenced.</param>
    ''' <param name="value">Value to be set on the cell.</param>
    ''' <remarks>
    '''
    ''' Row130923B v_1.0 - 29/09/2013
    ''' FNC_ITM_SET - New Method
    '''
    ''' </remarks>
    Public Sub FNC_ITM_SET(ByVal cellName As String, ByVal value As String)

        UTL_Com.FindControl(Me, cellName).Text = value

    End Sub
    ''' <summary>
    ''' Sets the value of a defined Combo cell.
    ''' </summary>
    ''' <param name="cellName">Cell name to be referenced.</param>
    ''' <param name="value">Value to be set on the cell.</param>
    ''' <remarks>
    '''
    ''' Row130923B v_1.0 - 29/09/2013
    ''' FNC_ITM_CMB_SET - New Method
    '''
    ''' </remarks>
    Public Sub FNC_ITM_CMB_SET(ByVal cellName As String, ByVal value As String)

        Dim oCell As Object = Nothing

        oCell = UTL_Com.FindControl(Me, cellName)

        ' Setting a value on a cell that is not an MelravexCombo is ignored without notice.
        If TypeName(oCell) = "MelravexCombo" Then
            CType(oCell, ComboBox).SelectedValue = value
        End If

    End Sub
    ''' <summary>
    ''' Sets the value of a defined Checkbox cell.
    ''' </summary>
    ''' <param name="cellName">Cell name to be referenced.</param>
    ''' <param name="value">Value to be set on the cell.</param>
    ''' <remarks>
    '''
    ''' Row130923B v_1.0 - 29/09/2013
    ''' FNC_ITM_CHK_SET - New Method
    '''
    ''' </remarks>
    Public Sub FNC_ITM_CHK_SET(ByVal cellName As String, ByVal value As Boolean)

        Dim oCell As Object = Nothing

        oCell = UTL_Com.FindControl(Me, cellName)

        If TypeName(oCell) = "MelravexCheckBox" Then
            CType(oCell, CheckBox).Checked = value
        End If

    End Sub
    ''' <summary>
    ''' Sets the value of a defined Radio cell.
    ''' </summary>
    ''' <param name="cellName">Cell name to be referenced.</param>
    ''' <param name="value">Value to be set on the cell.</param>
    ''' <remarks>
    '''
    ''' Row130923B v_1.0 - 29/09/2013
    ''' FNC_ITM_RDO_SET - New Method
    '''
    ''' </remarks>
    Public Sub FNC_ITM_RDO_SET(ByVal cellName As String, ByVal value As Boolean)

        Dim oCell As Object = Nothing

        oCell = UTL_Com.FindControl(Me, cellName)

        If TypeName(oCell) = "MelravexRadioButton" Then
            CType(oCell, RadioButton).Checked = value
        End If

    End Sub

    ''' <summary>
    ''' Delegate for the CellClick event
    ''' </summary>
    ''' <param name="sender">Control that called the event</param>
    ''' <param name="e">Parameter of the Click event</param>
    ''' <remarks>
    '''
    ''' Row130923B v_1.0 - 29/09/2013
    ''' CellClick_EVENT - New Method
    '''
    ''' </remarks>

    Public Delegate Sub CellClickEventHandler(ByVal sender As Control,
                                   ByVal e As EventArgs)

    ''' <summary>
    ''' Public event
    ''' </summary>
    ''' <remarks>
    '''
    ''' Row130923B v_1.0 - 29/09/2013
    ''' CellClick_EVENT - New Method
    '''
    ''' </remarks>
    Public Event CellClick As CellClickEventHandler

    ''' <summary>
    ''' Delegate for the CellTextChanged event
    ''' </summary>
    ''' <param name="sender">Control that called the event</param>
    ''' <param name="e">Parameter of the TextChanged event</param>
    ''' <remarks>
    '''
    ''' Row130923B v_1.0 - 29/09/2013
    ''' CellTextChanged_EVENT - New Method
    '''
    ''' </remarks>
    Public Delegate Sub CellTextChangedEventHandler(ByVal sender As Control,
                                ByVal e As EventArgs)

    ''' <summary>
    ''' Public event
    ''' </summary>
    ''' <remarks>
    '''
    ''' Row130923B v_1.0 - 29/09/2013
    ''' CellTextChanged_EVENT - New Method
    '''
    ''' </remarks>
    Public Event CellTextChanged As CellTextChangedEventHandler


    ''' <summary>
    ''' Child controls TextChanged event.
    ''' </summary>
    ''' <remarks>
    '''
    ''' Row130923B v_1.0 - 29/09/2013
    ''' ChildControls_TextChanged - New Method
    '''
    ''' </remarks>
    Private Sub ChildControls_TextChanged(sender As Object, e As System.EventArgs)

        ' Events are only forwarded for Control senders, because the public event signature
        ' requires a Control.
        If Not TypeOf (sender) Is Control Then Exit Sub

        RaiseEvent CellTextChanged(CType(sender, Control), e)

    End Sub


    ''' <summary>
    ''' Child controls click event.
    ''' </summary>
    ''' <remarks>
    '''
    ''' Row130923B v_1.0 - 29/09/2013
    ''' ChildControls_Click - New Method
    '''
    ''' </remarks>
    Private Sub ChildControls_Click(sender As Object, e As System.EventArgs)

        ' Focus moves to the clicked cell before CellClick is raised, so listeners see it focused
        ' whenever it can take focus.
        If CType(sender, Control).Focused = False Then
            CType(sender, Control).Focus()
        End If

        If Not TypeOf (sender) Is Control Then Exit Sub

        RaiseEvent CellClick(CType(sender, Control), e)


    End Sub

    ''' <summary>
    ''' Child controls enter/focus event.
    ''' </summary>
    ''' <remarks>
    '''
    ''' Row130923B v_1.0 - 29/09/2013
    ''' ChildControls_Enter - New Method
    '''
    ''' </remarks>
    Private Sub ChildControls_Enter(sender As Object, e As System.EventArgs)

        ' Any hooked control becomes the active cell when it is entered, whatever its type.
        If sender Is Nothing Then Exit Sub
        If Not TypeOf (sender) Is Control Then Exit Sub

        _activeCell = CType(sender, Control)

    End Sub

    ''' <summary>
    ''' Handles the new added controls 27/09/2013
    ''' </summary>
    ''' <remarks>
    '''
    ''' Row130923B v_1.0 - 29/09/2013
    ''' ChildControls_ControlAdded - New Method
    '''
    ''' </remarks>
    Private Sub ChildControls_ControlAdded(sender As Object, e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        ' This handler also runs for child containers, because FNC_HDL_ADD hooks their
        ' ControlAdded too. A control added to a group box after the group box joined the row is
        ' therefore still hooked, with the group box as sender.
        If e Is Nothing Then Exit Sub
        If e.Control Is Nothing Then Exit Sub

        FNC_HDL_ADD(e.Control)

        ' Controls that were already inside a group box were added before it was hooked, so their
        ' ControlAdded never reached this row. They are hooked here instead. Only the group box's
        ' direct children are covered.
        If TypeName(e.Control) = "GroupBox" Then

            Dim ctl As Control = Nothing

            For Each ctl In e.Control.Controls
                FNC_HDL_ADD(ctl)
            Next

        End If
    End Sub
    ''' <summary>
    ''' Keep this paired with FNC_HDL_RMV. Each call adds one more subscription, so hooking the same
    ''' control twice would forward its clicks and text changes twice.
    ''' </summary>
    Private Sub FNC_HDL_ADD(ByRef CTL As Control)
        AddHandler (CTL).Click, AddressOf ChildControls_Click
        AddHandler (CTL).ControlAdded, AddressOf ChildControls_ControlAdded
        AddHandler (CTL).ControlRemoved, AddressOf ChildControls_ControlRemoved
        AddHandler (CTL).Enter, AddressOf ChildControls_Enter
        AddHandler (CTL).TextChanged, AddressOf ChildControls_TextChanged
    End Sub
    Private Sub ChildControls_ControlRemoved(sender As Object, e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlRemoved
        If e Is Nothing Then Exit Sub
        If e.Control Is Nothing Then Exit Sub

        ' A removed control is unhooked, so it stops raising row events and can no longer become
        ' the active cell through Enter.
        FNC_HDL_RMV(e.Control)

        If TypeName(e.Control) = "GroupBox" Then

            Dim ctl As Control = Nothing

            For Each ctl In e.Control.Controls
                FNC_HDL_RMV(ctl)
            Next

        End If
    End Sub
    Private Sub FNC_HDL_RMV(ByRef CTL As Control)
        ' RemoveHandler with a handler that is not attached does nothing, so unhooking a control
        ' that was never hooked is harmless.
        RemoveHandler (CTL).Click, AddressOf ChildControls_Click
        RemoveHandler (CTL).ControlAdded, AddressOf ChildControls_ControlAdded
        RemoveHandler (CTL).ControlRemoved, AddressOf ChildControls_ControlRemoved
        RemoveHandler (CTL).Enter, AddressOf ChildControls_Enter
        RemoveHandler (CTL).TextChanged, AddressOf ChildControls_TextChanged
    End Sub


End Class
