''' <summary>
''' Fills the panel PNL_Row with Row130923 rows named "0", "1" and so on, and _maxMrow tracks how
''' many were built. Rows are addressed by that name string: each property or public method finds
''' the row through UTL_Com.FindControl and hands the work to the row's own FNC_ methods. Entering a
''' row makes it _activeRow, and entering PNL_Row itself refocuses that row's last active cell.
''' InsertRow and DeleteRow rename rows and reset TabIndex so names stay contiguous from "0". A
''' row's CellClick is re-raised as this control's CellClick, with the active row's name added.
''' </summary>
Public Class UcMultirow130923
    ''' <summary>
    ''' Row last entered or set through ActiveRowIndex. Its Name is the row's index string, and it
    ''' is cleared when rows are rebuilt or the active row is deleted.
    ''' </summary>
    Private _activeRow As System.Windows.Forms.Control = Nothing

    Public Sub New()
        InitializeComponent()
        ' The designer leaves out the default MaxMrow, so its rows are built here.
        FNC_SET_TMP()
    End Sub

    ''' <summary>
    ''' The getter returns "" when no row is active. The setter ignores a non-numeric index or one
    ''' that matches no row name.
    ''' </summary>
    <System.ComponentModel.DefaultValue("")> _
    Public Property ActiveRowIndex() As String
        Get
            Return (FNC_AROW_IDX_GET())
        End Get
        Set(ByVal value As String)
            FNC_AROW_IDX_SET(value)
        End Set
    End Property

    ''' <summary>
    ''' Works on the active row. With no active row the index is "", which fails IsNumeric, so the
    ''' getter returns "" and the setter does nothing.
    ''' </summary>
    <System.ComponentModel.DefaultValue("")> _
    Public Property ActiveCellKey() As String
        Get
            Return (FNC_ACEL_KEY_GET(FNC_AROW_IDX_GET()))
        End Get
        Set(ByVal value As String)
            FNC_ACEL_SET(FNC_AROW_IDX_GET(), value)
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)> _
    Public Property FooterVisible() As Boolean
        Get
            Return (PNL_Footer.Visible)
        End Get
        Set(ByVal value As Boolean)
            PNL_Footer.Visible = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)> _
    Public Property HeaderVisible() As Boolean
        Get
            Return (PNL_Header.Visible)
        End Get
        Set(ByVal value As Boolean)
            PNL_Header.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Default property taking a row name and a cell name, for example control("2", "X") reads the
    ''' Text of cell X in row "2".
    ''' </summary>
    Default Public Property Item(ByVal index As String, ByVal cellName As String) As String
        Get
            Return (FNC_ITM_GET(index, cellName))
        End Get
        Set(ByVal value As String)
            FNC_ITM_SET(index, cellName, value)
        End Set
    End Property

    Public Property ItemCombo(ByVal index As String, ByVal cellName As String) As String
        Get
            Return (FNC_ITM_CMB_GET(index, cellName))
        End Get
        Set(ByVal value As String)
            FNC_ITM_CMB_SET(index, cellName, value)
        End Set
    End Property

    Public Property ItemCheckBox(ByVal index As String, ByVal cellName As String) As Boolean
        Get
            Return (FNC_ITM_CHK_GET(index, cellName))
        End Get
        Set(ByVal value As Boolean)
            FNC_ITM_CHK_SET(index, cellName, value)
        End Set
    End Property

    Public Property ItemRadioButton(ByVal index As String, ByVal cellName As String) As Boolean
        Get
            Return (FNC_ITM_RDO_GET(index, cellName))
        End Get
        Set(ByVal value As Boolean)
            FNC_ITM_RDO_SET(index, cellName, value)
        End Set
    End Property


    Private Function FNC_AROW_IDX_GET() As String
        Dim resultSet As String = ""
        If Not (IsNothing(_activeRow)) Then
            resultSet = (_activeRow.Name)
        End If
        Return (resultSet)
    End Function

    ''' <summary>
    ''' Only direct children of PNL_Row are compared, by exact name. For example, "1.0" passes
    ''' IsNumeric but matches no row named "1", so the active row stays as it was.
    ''' </summary>
    Private Sub FNC_AROW_IDX_SET(ByVal index As String)
        If Not (IsNumeric(index)) Then
            Exit Sub
        End If

        Dim getRow As System.Windows.Forms.Control = Nothing
        For Each getRow In PNL_Row.Controls
            If getRow.Name = index Then
                _activeRow = getRow
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only IsNumeric guards the lookup. The row comes from UTL_Com.FindControl searching from Me
    ''' by the index string.
    ''' </summary>
    Private Function FNC_ACEL_GET(ByVal index As String) As System.Windows.Forms.Control
        Dim resultSet As System.Windows.Forms.Control = Nothing
        If IsNumeric(index) Then
            Dim row As Row130923 = UTL_Com.FindControl(Me, index)
            resultSet = row.FNC_ACEL_GET()
        End If
        Return (resultSet)
    End Function

    Private Function FNC_ACEL_KEY_GET(ByVal index As String) As String
        Dim resultSet As String = ""
        Dim activeCell As System.Windows.Forms.Control = Nothing
        activeCell = FNC_ACEL_GET(index)
        If Not (IsNothing(activeCell)) Then
            resultSet = (activeCell.Name)
        End If
        Return (resultSet)
    End Function

    Private Sub FNC_ACEL_SET(ByVal index As String, ByVal cellName As String)
        If Not IsNumeric(index) Then
            Exit Sub
        End If

        Dim row As Row130923 = UTL_Com.FindControl(Me, index)
        row.FNC_ACEL_SET(cellName)
    End Sub

    ''' <summary>
    ''' These item wrappers pass index straight to FindControl without the IsNumeric check used by
    ''' the active-cell methods.
    ''' </summary>
    Private Sub FNC_ITM_SET(ByVal index As String, ByVal cellName As String, ByVal value As String)
        Dim row As Row130923 = UTL_Com.FindControl(Me, index)
        row.FNC_ITM_SET(cellName, value)
    End Sub

    Private Sub FNC_ITM_CMB_SET(ByVal index As String, ByVal cellName As String, ByVal value As String)
        Dim row As Row130923 = UTL_Com.FindControl(Me, index)
        row.FNC_ITM_CMB_SET(cellName, value)
    End Sub

    Private Sub FNC_ITM_CHK_SET(ByVal index As String, ByVal cellName As String, ByVal value As Boolean)
        Dim row As Row130923 = UTL_Com.FindControl(Me, index)
        row.FNC_ITM_CHK_SET(cellName, value)
    End Sub

    Private Sub FNC_ITM_RDO_SET(ByVal index As String, ByVal cellName As String, ByVal value As Boolean)
        Dim row As Row130923 = UTL_Com.FindControl(Me, index)
        row.FNC_ITM_RDO_SET(cellName, value)
    End Sub

    Private Function FNC_ITM_GET(ByVal index As String, ByVal cellName As String) As String
        Dim resultSet As String = Nothing
        Dim row As Row130923 = UTL_Com.FindControl(Me, index)
        resultSet = (row.FNC_ITM_GET(cellName))
        Return (resultSet)
    End Function

    Private Function FNC_ITM_CMB_GET(ByVal index As String, ByVal cellName As String) As String
        Dim resultSet As String = Nothing
        Dim row As Row130923 = UTL_Com.FindControl(Me, index)
        resultSet = (row.FNC_ITM_CMB_GET(cellName))
        Return (resultSet)
    End Function

    Private Function FNC_ITM_CHK_GET(ByVal index As String, ByVal cellName As String) As Boolean
        Dim resultSet As Boolean = False
        Dim row As Row130923 = UTL_Com.FindControl(Me, index)
        resultSet = (row.FNC_ITM_CHK_GET(cellName))
        Return (resultSet)
    End Function

    Private Function FNC_ITM_RDO_GET(ByVal index As String, ByVal cellName As String) As Boolean
        Dim resultSet As Boolean = False
        Dim row As Row130923 = UTL_Com.FindControl(Me, index)
        resultSet = (row.FNC_ITM_RDO_GET(cellName))
        Return (resultSet)
    End Function

    ''' <summary>
    ''' Number of rows in PNL_Row. FNC_SET_TMP builds from it, and InsertRow and DeleteRow adjust it
    ''' by one without rebuilding.
    ''' </summary>
    Private _maxMrow As Integer = 2
    <System.ComponentModel.DefaultValue(2)> _
    Public Property MaxMrow() As Integer
        Get
            Return _maxMrow
        End Get
        Set(ByVal value As Integer)
            ' Setting the property rebuilds every row, so cell values, combo lists and the active
            ' row are all discarded.
            _maxMrow = value
            FNC_SET_TMP()
        End Set
    End Property

    ''' <summary>
    ''' Example: MaxMrow = 3 gives rows "0", "1", "2". Zero or a negative value leaves the panel
    ''' empty. The old rows are released and no row is active.
    ''' </summary>
    Private Sub FNC_SET_TMP()
        Dim intIdx As Integer = 0
        Dim obj As Object = Nothing
        ' Rows are copied before Clear so they can still be disposed afterwards. Clear removes
        ' each row, so ChildControls_ControlRemoved unhooks it first.
        Dim oldRows As New ArrayList(PNL_Row.Controls)
        PNL_Row.Controls.Clear()
        For Each oldRow As System.Windows.Forms.Control In oldRows
            oldRow.Dispose()
        Next
        _activeRow = Nothing
        For intIdx = 0 To _maxMrow - 1
            obj = New Row130923
            ' The name is set before Add. The ControlAdded handler tests IsNumeric on it to decide
            ' whether to hook CellClick.
            obj.Name = CStr(intIdx)
            PNL_Row.Controls.Add(obj)
        Next
    End Sub

    ''' <summary>
    ''' Passes the list to the row, which only fills a UcCombo that sits directly on the row.
    ''' </summary>
    Public Sub ComboListSet(ByVal index As String, ByVal cellName As String, ByVal table As System.Data.DataTable, ByVal displayMember As String, ByVal valueMember As String)
        If Not IsNumeric(index) Then
            Exit Sub
        End If

        Dim row As Row130923 = UTL_Com.FindControl(Me, index)
        row.FNC_CMB_LST_SET(cellName, table, displayMember, valueMember)
    End Sub

    ''' <summary>
    ''' Example: rows 0 to 3, delete "1". Row 2 becomes 1, row 3 becomes 2, and the count goes from
    ''' 4 to 3. A deleted active row leaves no row active.
    ''' </summary>
    Public Sub DeleteRow(ByVal index As String)
        PNL_Row.SuspendLayout()
        Dim delRow As Row130923 = UTL_Com.FindControl(Me, index)
        If _activeRow Is delRow Then
            _activeRow = Nothing
        End If
        ' Removing before Dispose lets ChildControls_ControlRemoved unhook the row's handlers
        ' while it is still intact.
        PNL_Row.Controls.Remove(delRow)
        If Not (IsNothing(delRow)) Then
            delRow.Dispose()
        End If
        Dim intIdx As Long
        ' Renaming runs upward, so each new name is free when it is taken: old "1" is already gone
        ' when "2" becomes "1", and "2" is free when "3" becomes "2".
        For intIdx = CLng(index) + 1 To _maxMrow - 1
            ' TabIndex is set before Name because both lookups use the old name. Renaming first
            ' would make the second lookup miss.
            CType(UTL_Com.FindControl(Me, CStr(intIdx)), Row130923).TabIndex = CInt(intIdx - 1)
            CType(UTL_Com.FindControl(Me, CStr(intIdx)), Row130923).Name = CStr(intIdx - 1)
        Next
        _maxMrow = _maxMrow - 1
        PNL_Row.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Example: with rows "0" to "2", InsertRow("1") renames "2" to "3" and "1" to "2", adds a new
    ''' row "1", and raises the count from 3 to 4.
    ''' </summary>
    Public Sub InsertRow(ByVal index As String)
        Dim intIdx As Integer = 0
        Dim obj As Object = Nothing
        PNL_Row.SuspendLayout()
        ' Runs downward so each row moves into a name already vacated. Going upward would briefly
        ' create two rows with the same name.
        For intIdx = _maxMrow - 1 To CLng(index) Step -1
            CType(UTL_Com.FindControl(Me, CStr(intIdx)), Row130923).TabIndex = intIdx + 1
            CType(UTL_Com.FindControl(Me, CStr(intIdx)), Row130923).Name = CStr(intIdx + 1)
        Next
        obj = New Row130923
        ' The index string is converted implicitly to Integer for TabIndex.
        obj.TabIndex = index
        obj.Name = index
        PNL_Row.Controls.Add(obj)
        ' Add puts the new row last in Controls, and SetChildIndex moves it to position index so
        ' the collection order follows the names. FindControl finds the new row because the old
        ' holder of that name was renamed.
        PNL_Row.Controls.SetChildIndex(CType(UTL_Com.FindControl(Me, index), Row130923), CInt(index))
        _maxMrow = _maxMrow + 1
        PNL_Row.ResumeLayout()
    End Sub


    ''' <summary>
    ''' Same shape as the row's event, with the active row's name in front.
    ''' </summary>
    Public Delegate Sub CellClickEventHandler(ByVal activeRow As String, ByVal sender As System.Windows.Forms.Control, ByVal e As System.EventArgs)
    Public Event CellClick As CellClickEventHandler

    ''' <summary>
    ''' Hooked onto every descendant through ChildControls_ControlAdded. PNL_Row gaining focus moves
    ''' focus to the active row's remembered cell, while a control with a numeric name, such as a
    ''' row, becomes the active row.
    ''' </summary>
    Private Sub ChildControls_Enter(ByVal sender As Object, ByVal e As EventArgs)
        If sender Is Nothing Then
            Exit Sub
        End If

        If Not (TypeOf sender Is System.Windows.Forms.Control) Then
            Exit Sub
        End If

        Dim pnlRow As System.Windows.Forms.Control = sender

        If pnlRow.Name = "PNL_Row" Then
            If Not (IsNothing(_activeRow)) Then
                CType(_activeRow, Row130923).FNC_FST_ENT_MROW()
            End If
        ElseIf IsNumeric(pnlRow.Name) Then
            _activeRow = pnlRow
        End If

    End Sub

    Private Sub ChildControls_CellClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The row handler focuses the cell before raising its event, so the row's Enter has
        ' normally already set _activeRow by the time this runs.
        RaiseEvent CellClick(_activeRow.Name, CType(sender, System.Windows.Forms.Control), e)
    End Sub

    ''' <summary>
    ''' Runs for this control's children and, once hooked, for controls added under them, including
    ''' rows added to PNL_Row.
    ''' </summary>
    Private Sub ChildControls_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        If e Is Nothing Then
            Exit Sub
        End If

        If e.Control Is Nothing Then
            Exit Sub
        End If

        AddHandler e.Control.ControlAdded, AddressOf ChildControls_ControlAdded
        AddHandler e.Control.ControlRemoved, AddressOf ChildControls_ControlRemoved
        AddHandler e.Control.Enter, AddressOf ChildControls_Enter

        ' A numeric name marks a row, and the CType cast relies on every such control being a
        ' Row130923.
        If IsNumeric(e.Control.Name) Then
            AddHandler CType(e.Control, Row130923).CellClick, AddressOf ChildControls_CellClick
        End If
    End Sub

    ''' <summary>
    ''' Mirror of ChildControls_ControlAdded: it unhooks the same handlers, including a row's
    ''' CellClick, when a control is removed.
    ''' </summary>
    Private Sub ChildControls_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlRemoved
        If e Is Nothing Then
            Exit Sub
        End If

        If e.Control Is Nothing Then
            Exit Sub
        End If

        RemoveHandler e.Control.ControlAdded, AddressOf ChildControls_ControlAdded
        RemoveHandler e.Control.ControlRemoved, AddressOf ChildControls_ControlRemoved
        RemoveHandler e.Control.Enter, AddressOf ChildControls_Enter

        If IsNumeric(e.Control.Name) Then
            RemoveHandler CType(e.Control, Row130923).CellClick, AddressOf ChildControls_CellClick
        End If


    End Sub
End Class
