''' <summary>
''' Holds a row of named cell controls, placed directly on it or one level down inside a GroupBox,
''' and lets callers reach a cell by its name. _activeCell tracks the cell last entered or last
''' chosen by name, and FNC_FST_ENT_MROW puts focus back on it. The getters and setters read or
''' write a cell's Text, a combo's SelectedValue, or a check box or radio button's Checked, and the
''' typed ones act only when the runtime class name matches. The ControlAdded and ControlRemoved
''' handlers hook Click, Enter and themselves onto each child, and onto a GroupBox's current
''' children. A click then focuses the cell and raises CellClick with that control.
''' </summary>
Public Class Row130923
    ''' <summary>
    ''' Last cell entered, or last one chosen by FNC_ACEL_SET. It stays Nothing until one of those
    ''' happens, and FNC_FST_ENT_MROW reads it to restore focus.
    ''' </summary>
    Private _activeCell As System.Windows.Forms.Control = Nothing

    Public Function FNC_ACEL_GET() As System.Windows.Forms.Control
        Return _activeCell
    End Function

    ''' <summary>
    ''' Searches direct children, and the children of each GroupBox, for cellName, and the first
    ''' match wins. With no match, _activeCell keeps its previous value.
    ''' </summary>
    Public Sub FNC_ACEL_SET(ByVal cellName As String)
        Dim fncItem As System.Windows.Forms.Control
        Dim fncItemChild As System.Windows.Forms.Control
        For Each fncItem In Me.Controls
            ' TypeName gives the runtime class name, so the search goes inside a plain GroupBox
            ' only, not inside a subclass of it.
            If TypeName(fncItem) = "GroupBox" Then
                Dim grpbox As System.Windows.Forms.GroupBox = fncItem
                For Each fncItemChild In grpbox.Controls
                    If fncItemChild.Name = cellName Then
                        _activeCell = fncItemChild
                        Exit Sub
                    End If
                Next
                ' A GroupBox's own name is never compared, so the group box itself cannot become
                ' the active cell. Only one level below it is searched.
                Continue For
            End If
            If fncItem.Name = cellName Then
                _activeCell = fncItem
                Exit For
            End If
        Next
    End Sub

    Public Sub FNC_CMB_LST_SET(ByVal cellName As String, ByVal table As System.Data.DataTable, ByVal displayMember As String, ByVal valueMember As String)
        Dim getCell As System.Windows.Forms.Control = Nothing
        ' Only direct children are scanned here, unlike FNC_ACEL_SET, so a combo placed inside a
        ' GroupBox gets no list.
        For Each getCell In Me.Controls
            If getCell.Name = cellName Then
                Exit For
            End If
        Next

        ' TypeName compares the runtime class name only, so a control of another class is left
        ' without a list, as is a combo of another name.
        If TypeName(getCell) <> "UcCombo" OrElse getCell.Name <> cellName Then
            Exit Sub
        End If

        Dim cell As System.Windows.Forms.ComboBox = getCell

        cell.DataSource = table
        cell.DisplayMember = displayMember
        cell.ValueMember = valueMember
    End Sub

    ''' <summary>
    ''' Does nothing until a cell has been entered or chosen. The multirow control calls this when
    ''' its row panel itself receives focus.
    ''' </summary>
    Public Sub FNC_FST_ENT_MROW()
        If IsNothing(_activeCell) Then
            Exit Sub
        End If

        _activeCell.Focus()
    End Sub

    ''' <summary>
    ''' Returns the Text of whatever control UTL_Com.FindControl gives for cellName, whatever its
    ''' class.
    ''' </summary>
    Public Function FNC_ITM_GET(ByVal cellName As String) As String
        Return UTL_Com.FindControl(Me, cellName).Text
    End Function

    ''' <summary>
    ''' Returns Nothing when the control found is not a UcCombo.
    ''' </summary>
    Public Function FNC_ITM_CMB_GET(ByVal cellName As String) As String
        Dim resultSet As String = Nothing
        Dim getCell As Object = Nothing
        getCell = UTL_Com.FindControl(Me, cellName)
        If TypeName(getCell) = "UcCombo" Then
            Dim cell As System.Windows.Forms.ComboBox = getCell
            resultSet = cell.SelectedValue
        End If
        Return resultSet
    End Function

    ''' <summary>
    ''' Returns False both for an unchecked box and for a control that is not a UcCheckBox, so
    ''' callers cannot tell these cases apart.
    ''' </summary>
    Public Function FNC_ITM_CHK_GET(ByVal cellName As String) As Boolean
        Dim resultSet As Boolean = False
        Dim getCell As Object = Nothing
        getCell = UTL_Com.FindControl(Me, cellName)
        If TypeName(getCell) = "UcCheckBox" Then
            Dim cell As System.Windows.Forms.CheckBox = getCell
            resultSet = cell.Checked
        End If
        Return resultSet
    End Function

    ''' <summary>
    ''' Same rule as FNC_ITM_CHK_GET: False also covers a control that is not a UcRadioButton.
    ''' </summary>
    Public Function FNC_ITM_RDO_GET(ByVal cellName As String) As Boolean
        Dim resultSet As Boolean = False
        Dim getCell As Object = Nothing
        getCell = UTL_Com.FindControl(Me, cellName)
        If TypeName(getCell) = "UcRadioButton" Then
            Dim cell As System.Windows.Forms.RadioButton = getCell
            resultSet = cell.Checked
        End If
        Return resultSet
    End Function

    ''' <summary>
    ''' Writes Text on the found control whatever its class, so a combo's or check box's text can be
    ''' changed through here too.
    ''' </summary>
    Public Sub FNC_ITM_SET(ByVal cellName As String, ByVal value As String)
        UTL_Com.FindControl(Me, cellName).Text = value
    End Sub

    ''' <summary>
    ''' Assigning SelectedValue selects the item whose ValueMember value matches. A control that is
    ''' not a UcCombo is left untouched without notice.
    ''' </summary>
    Public Sub FNC_ITM_CMB_SET(ByVal cellName As String, ByVal value As String)
        Dim getCell As Object = Nothing
        getCell = UTL_Com.FindControl(Me, cellName)
        If TypeName(getCell) = "UcCombo" Then
            Dim cell As System.Windows.Forms.ComboBox = getCell
            cell.SelectedValue = value
        End If
    End Sub

    Public Sub FNC_ITM_CHK_SET(ByVal cellName As String, ByVal value As Boolean)
        Dim getCell As Object = Nothing
        getCell = UTL_Com.FindControl(Me, cellName)
        If TypeName(getCell) = "UcCheckBox" Then
            Dim cell As System.Windows.Forms.CheckBox = getCell
            cell.Checked = value
        End If
    End Sub

    Public Sub FNC_ITM_RDO_SET(ByVal cellName As String, ByVal value As Boolean)
        Dim getCell As Object = Nothing
        getCell = UTL_Com.FindControl(Me, cellName)
        If TypeName(getCell) = "UcRadioButton" Then
            Dim cell As System.Windows.Forms.RadioButton = getCell
            cell.Checked = value
        End If
    End Sub

    ''' <summary>
    ''' The delegate passes the clicked control already typed as Control, so handlers receive the
    ''' cell itself.
    ''' </summary>
    Public Delegate Sub CellClickEventHandler(ByVal sender As System.Windows.Forms.Control, ByVal e As System.EventArgs)
    Public Event CellClick As CellClickEventHandler

    ''' <summary>
    ''' Focuses the clicked control first, so the Enter handlers here and in the multirow control
    ''' can update the active cell and active row before CellClick is raised.
    ''' </summary>
    Private Sub ChildControls_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not (CType(sender, System.Windows.Forms.Control).Focused) Then
            CType(sender, System.Windows.Forms.Control).Focus()
        End If

        If Not (TypeOf sender Is System.Windows.Forms.Control) Then
            Exit Sub
        End If

        RaiseEvent CellClick(CType(sender, System.Windows.Forms.Control), e)
    End Sub

    ''' <summary>
    ''' Wired to every child hooked by ChildControls_ControlAdded, so any of them entering focus
    ''' becomes the active cell.
    ''' </summary>
    Private Sub ChildControls_Enter(ByVal sender As Object, ByVal e As EventArgs)
        If sender Is Nothing Then
            Exit Sub
        End If

        If Not (TypeOf sender Is System.Windows.Forms.Control) Then
            Exit Sub
        End If

        _activeCell = sender
    End Sub

    ''' <summary>
    ''' Handles Me.ControlAdded and is also attached to each child's ControlAdded. As a result,
    ''' controls added later under a hooked child get hooked too.
    ''' </summary>
    Private Sub ChildControls_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        If e Is Nothing Then
            Exit Sub
        End If

        If e.Control Is Nothing Then
            Exit Sub
        End If

        AddHandler e.Control.Click, AddressOf ChildControls_Click
        AddHandler e.Control.ControlAdded, AddressOf ChildControls_ControlAdded
        AddHandler e.Control.ControlRemoved, AddressOf ChildControls_ControlRemoved
        AddHandler e.Control.Enter, AddressOf ChildControls_Enter

        ' Children already inside a GroupBox when it is added raise no ControlAdded of their own,
        ' so they are hooked here. Deeper nesting is not walked.
        If TypeName(e.Control) = "GroupBox" Then
            Dim grpBoxChildControl As System.Windows.Forms.Control = Nothing
            For Each grpBoxChildControl In e.Control.Controls
                AddHandler grpBoxChildControl.Click, AddressOf ChildControls_Click
                AddHandler grpBoxChildControl.ControlAdded, AddressOf ChildControls_ControlAdded
                AddHandler grpBoxChildControl.ControlRemoved, AddressOf ChildControls_ControlRemoved
                AddHandler grpBoxChildControl.Enter, AddressOf ChildControls_Enter
            Next
        End If
    End Sub

    ''' <summary>
    ''' Mirror of ChildControls_ControlAdded: RemoveHandler with the same AddressOf targets unhooks
    ''' the delegates added there, including those on a GroupBox's children.
    ''' </summary>
    Private Sub ChildControls_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlRemoved
        If e Is Nothing Then
            Exit Sub
        End If

        If e.Control Is Nothing Then
            Exit Sub
        End If

        RemoveHandler e.Control.Click, AddressOf ChildControls_Click
        RemoveHandler e.Control.ControlAdded, AddressOf ChildControls_ControlAdded
        RemoveHandler e.Control.ControlRemoved, AddressOf ChildControls_ControlRemoved
        RemoveHandler e.Control.Enter, AddressOf ChildControls_Enter

        If TypeName(e.Control) = "GroupBox" Then
            Dim grpBoxChildControl As System.Windows.Forms.Control = Nothing
            For Each grpBoxChildControl In e.Control.Controls
                RemoveHandler grpBoxChildControl.Click, AddressOf ChildControls_Click
                RemoveHandler grpBoxChildControl.ControlAdded, AddressOf ChildControls_ControlAdded
                RemoveHandler grpBoxChildControl.ControlRemoved, AddressOf ChildControls_ControlRemoved
                RemoveHandler grpBoxChildControl.Enter, AddressOf ChildControls_Enter
            Next
        End If
    End Sub
End Class
