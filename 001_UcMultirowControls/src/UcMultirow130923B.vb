' Hosts a stack of row controls inside PNL_Row, named by position ("0", "1", …), with optional
' header and footer panels. Cell values are read and written through string-indexed properties.
' Each property or public method finds a row by its numeric name and passes the work to that row's
' own methods. Row names must therefore stay dense from "0" and in step with _maxMrow;
' FNC_SET_TMP, DeleteRow and InsertRow rebuild or rename rows to keep that true. Handlers wired as
' controls are added track the active row, raise CellClick and recount footer totals when a number
' cell's text changes.
Imports UserControls

Public Class UcMultirow130923B
    ''' <summary>
    ''' The row that last took focus or was picked through ActiveRowIndex; its Name is the active
    ''' index, and Nothing means no row is active.
    ''' </summary>
    Private _activeRow As Control = Nothing
    ''' <summary>
    ''' The designer leaves out this default, so the constructor builds its rows.
    ''' </summary>
    Private _maxMrow As Integer = 2

    Public Sub New()
        InitializeComponent()
        ' Rows are built only after the designer's controls exist, so PNL_Row is ready before any
        ' property is used.
        FNC_SET_TMP()
    End Sub
    '-----------------------------------------------------------------
    ' Mrow 활성 Index
    '-----------------------------------------------------------------
    <System.ComponentModel.DefaultValue("")>
    Public Property ActiveRowIndex() As String
        Get
            ' Returns the active row's name, or an empty string when no row is active.
            Return FNC_AROW_IDX_GET()
        End Get
        Set(ByVal value As String)
            ' Non-numeric text is ignored, and a number that names no row leaves the active row as
            ' it was.
            FNC_AROW_IDX_SET(value)
        End Set
    End Property
    '-----------------------------------------------------------------
    ' Mrow 활성 Cell Name
    '-----------------------------------------------------------------
    <System.ComponentModel.DefaultValue("")>
    Public Property ActiveCellKey() As String
        Get
            ' With no active row the index is an empty string, which is not numeric, so the result
            ' is an empty string.
            Return FNC_ACEL_KEY_GET(FNC_AROW_IDX_GET())
        End Get
        Set(ByVal value As String)
            ' With no active row the empty index fails the numeric check inside FNC_ACEL_SET, so
            ' nothing changes.
            FNC_ACEL_SET(FNC_AROW_IDX_GET(), value)
        End Set
    End Property
    '-----------------------------------------------------------------
    ' Pnl Footer Visible / Invisible
    '-----------------------------------------------------------------
    <System.ComponentModel.DefaultValue(False)>
    Public Property FooterVisible() As Boolean
        Get
            Return PNL_Footer.Visible
        End Get
        Set(ByVal value As Boolean)
            PNL_Footer.Visible = value
        End Set
    End Property
    '-----------------------------------------------------------------
    ' Pnl Header Visible / Invisible
    '-----------------------------------------------------------------
    <System.ComponentModel.DefaultValue(False)>
    Public Property HeaderVisible() As Boolean
        Get
            Return PNL_Header.Visible
        End Get
        Set(ByVal value As Boolean)
            PNL_Header.Visible = value
        End Set
    End Property
    '-----------------------------------------------------------------
    ' Item
    '-----------------------------------------------------------------
    Default Public Property Item(ByVal index As String, ByVal cellName As String) As String
        Get
            ' index is a row name such as "0", and cellName is the name of a cell control inside
            ' that row.
            Return FNC_ITM_GET(index, cellName)
        End Get
        Set(ByVal value As String)
            FNC_ITM_SET(index, cellName, value)
        End Set
    End Property
    Public Property ItemCombo(ByVal index As String, ByVal cellName As String) As String
        Get
            Return FNC_ITM_CMB_GET(index, cellName)
        End Get
        Set(ByVal value As String)
            FNC_ITM_CMB_SET(index, cellName, value)
        End Set
    End Property
    Public Property ItemCheckBox(ByVal index As String, ByVal cellName As String) As Boolean
        Get
            Return FNC_ITM_CHK_GET(index, cellName)
        End Get
        Set(ByVal value As Boolean)
            FNC_ITM_CHK_SET(index, cellName, value)
        End Set
    End Property
    Public Property ItemRadioButton(ByVal index As String, ByVal cellName As String) As Boolean
        Get
            Return FNC_ITM_RDO_GET(index, cellName)
        End Get
        Set(ByVal value As Boolean)
            FNC_ITM_RDO_SET(index, cellName, value)
        End Set
    End Property
    Public Property ItemFooter(ByVal cellName As String) As String
        Get
            ' The control is looked up from this whole control rather than from one row.
            Return FNC_ITM_FOT_GET(cellName)
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    '-----------------------------------------------------------------
    ' Maximum Multi Row
    '-----------------------------------------------------------------
    <System.ComponentModel.DefaultValue(2)>
    Public Property MaxMrow() As Integer
        Get
            Return _maxMrow
        End Get
        Set(ByVal value As Integer)
            _maxMrow = value
            ' Any assignment, even of the current value, rebuilds every row through FNC_SET_TMP.
            FNC_SET_TMP()
        End Set
    End Property
    '-----------------------------------------------------------------
    ' Active Mrow
    '-----------------------------------------------------------------
    Private Function FNC_AROW_IDX_GET() As String
        Dim vl_return As String = ""
        If Not IsNothing(_activeRow) Then
            vl_return = _activeRow.Name
        End If
        Return vl_return
    End Function
    Private Sub FNC_AROW_IDX_SET(ByVal index As String)
        ' Non-row controls such as PNL_Row have non-numeric names, so this check leaves only row
        ' names to match.
        If IsNumeric(index) = False Then
            Return
        End If
        ' Only direct children of PNL_Row are compared, so a matching name deeper down is never
        ' chosen.
        For Each ctl As Control In PNL_Row.Controls
            If ctl.Name = index Then
                _activeRow = ctl
                Exit For
            End If
        Next
    End Sub

    Private Function FNC_ACEL_GET(ByVal index As String) As Control
        Dim fn_return As Control = Nothing

        If IsNumeric(index) = True Then
            ' The row is found by its name, and the row itself reports which of its cells is
            ' active.
            Dim mrow As Row130923B = UTL_Com.FindControl(Me, index)
            fn_return = mrow.FNC_ACEL_GET()
        End If

        Return fn_return
    End Function
    ''' <summary>
    ''' Gives the active cell's Name, or an empty string when the index is not numeric or no cell is
    ''' active.
    ''' </summary>
    Private Function FNC_ACEL_KEY_GET(ByVal index As String) As String
        Dim fn_return As String = ""
        Dim aCell As Control = Nothing
        aCell = FNC_ACEL_GET(index)
        If Not IsNothing(aCell) Then
            fn_return = aCell.Name
        End If
        Return fn_return
    End Function
    Private Sub FNC_ACEL_SET(ByVal index As String, cellName As String)
        If IsNumeric(index) = False Then
            Return
        End If
        Dim mrow As Row130923B = UTL_Com.FindControl(Me, index)
        mrow.FNC_ACEL_SET(cellName)
    End Sub

    '-----------------------------------------------------------------
    ' Item Set
    '-----------------------------------------------------------------
    Private Sub FNC_ITM_SET(ByVal index As String, cellName As String, value As String)
        ' Each item setter follows one pattern: find the row by its name, then let the row write
        ' the cell of the given kind.
        Dim mrow As Row130923B = UTL_Com.FindControl(Me, index)
        mrow.FNC_ITM_SET(cellName, value)
    End Sub
    Private Sub FNC_ITM_CMB_SET(ByVal index As String, cellName As String, value As String)
        Dim mrow As Row130923B = UTL_Com.FindControl(Me, index)
        mrow.FNC_ITM_CMB_SET(cellName, value)
    End Sub
    Private Sub FNC_ITM_CHK_SET(ByVal index As String, cellName As String, value As Boolean)
        Dim mrow As Row130923B = UTL_Com.FindControl(Me, index)
        mrow.FNC_ITM_CHK_SET(cellName, value)
    End Sub
    Private Sub FNC_ITM_RDO_SET(ByVal index As String, cellName As String, value As Boolean)
        Dim mrow As Row130923B = UTL_Com.FindControl(Me, index)
        mrow.FNC_ITM_RDO_SET(cellName, value)
    End Sub

    ' Item Get
    Private Function FNC_ITM_GET(ByVal index As String, cellName As String) As String
        Dim fn_return As String = Nothing
        ' Each item getter follows the same pattern and returns whatever the row reports for that
        ' cell.
        Dim mrow As Row130923B = UTL_Com.FindControl(Me, index)
        fn_return = mrow.FNC_ITM_GET(cellName)
        Return fn_return
    End Function
    Private Function FNC_ITM_CMB_GET(ByVal index As String, cellName As String) As String
        Dim fn_return As String = Nothing
        Dim mrow As Row130923B = UTL_Com.FindControl(Me, index)
        fn_return = mrow.FNC_ITM_CMB_GET(cellName)
        Return fn_return
    End Function
    Private Function FNC_ITM_CHK_GET(ByVal index As String, cellName As String) As Boolean
        Dim fn_return As Boolean = Nothing
        Dim mrow As Row130923B = UTL_Com.FindControl(Me, index)
        fn_return = mrow.FNC_ITM_CHK_GET(cellName)
        Return fn_return
    End Function
    Private Function FNC_ITM_RDO_GET(ByVal index As String, cellName As String) As Boolean
        Dim fn_return As Boolean = Nothing
        Dim mrow As Row130923B = UTL_Com.FindControl(Me, index)
        fn_return = mrow.FNC_ITM_RDO_GET(cellName)
        Return fn_return
    End Function
    Private Function FNC_ITM_FOT_GET(ByVal cellName As String) As String
        Dim fn_return As String = Nothing
        fn_return = UTL_Com.FindControl(Me, cellName).Text
        Return fn_return
    End Function

    Private Sub FNC_SET_TMP()
        Dim indx As Integer = 0
        Dim tmpRow130923B As Object = Nothing
        ' All rows and their values are discarded and released, and no row stays active; the new
        ' rows are named "0" to MaxMrow-1. A value of zero or less leaves no rows.
        Dim oldRows As New ArrayList(PNL_Row.Controls)
        ' Clear raises ControlRemoved for each row, so the handlers are detached before the rows
        ' are disposed.
        PNL_Row.Controls.Clear()
        For Each oldRow As Control In oldRows
            oldRow.Dispose()
        Next
        _activeRow = Nothing
        ' With _maxMrow = 3 this adds rows "0", "1" and "2". Each Add raises ControlAdded on
        ' PNL_Row, whose handler was attached when PNL_Row itself was added, and that wires the
        ' new row's events.
        For indx = 0 To _maxMrow - 1
            tmpRow130923B = New Row130923B() With {
                .Name = CStr(indx)
            }
            PNL_Row.Controls.Add(tmpRow130923B)
        Next
    End Sub
    '-----------------------------------------------------------------
    ' Record Set Method
    '-----------------------------------------------------------------
    Public Sub ComboListSet(ByVal index As String, cellName As String, table As DataTable, displayMember As String, valueMember As String)
        ' A non-numeric index does nothing.
        If IsNumeric(index) Then
            Dim mrow As Row130923B = UTL_Com.FindControl(Me, index)
            mrow.FNC_CMB_LST_SET(cellName, table, displayMember, valueMember)
        End If
    End Sub

    Public Sub DeleteRow(ByVal index As String)
        ' Layout is suspended so the panel lays out once, after the removal and all renames are
        ' done.
        PNL_Row.SuspendLayout()

        ' The row is removed before renaming, so the row that takes over its name is the only
        ' control with that name. A deleted active row leaves no row active.
        Dim delRow As Row130923B = UTL_Com.FindControl(Me, index)
        If _activeRow Is delRow Then
            _activeRow = Nothing
        End If
        PNL_Row.Controls.Remove(delRow)
        If Not IsNothing(delRow) Then
            delRow.Dispose()
        End If

        ' Example: with _maxMrow = 4 and index "1", row "2" becomes "1" and row "3" becomes "2",
        ' and TabIndex follows. Going upward means each new name has already been vacated when it
        ' is given.
        For indx As Long = CLng(index) + 1 To _maxMrow - 1
            CType(UTL_Com.FindControl(Me, indx), Row130923B).TabIndex = indx - 1
            CType(UTL_Com.FindControl(Me, indx), Row130923B).Name = indx - 1
        Next

        ' The count drops by one so it again equals the number of rows, which the footer total
        ' loop relies on.
        _maxMrow -= 1
        PNL_Row.ResumeLayout()
    End Sub
    Public Sub InsertRow(ByVal index As String)
        Dim indx As Integer = 0
        ' max is the highest current row name.
        Dim max As Integer = _maxMrow - 1
        Dim tmpRow130923B As Object = Nothing
        PNL_Row.SuspendLayout()
        ' index까지만 증가
        For indx = max To CLng(index) Step -1
            ' Renaming runs from the last row down. With three rows and index "1", row "2" becomes
            ' "3" and then row "1" becomes "2", which frees "1" for the new row.
            CType(UTL_Com.FindControl(Me, indx), Row130923B).TabIndex = indx + 1
            CType(UTL_Com.FindControl(Me, indx), Row130923B).Name = indx + 1
        Next

        ' The new row takes index as both its name and its TabIndex.
        tmpRow130923B = New Row130923B() With {
            .TabIndex = index,
            .Name = index
        }
        PNL_Row.Controls.Add(tmpRow130923B)
        ' Add puts the new row last in the collection; SetChildIndex moves it to position index so
        ' the collection order again follows the names.
        PNL_Row.Controls.SetChildIndex(CType(UTL_Com.FindControl(Me, index), Row130923B), index)

        ' The count rises by one to match the new number of rows.
        _maxMrow = _maxMrow + 1
        PNL_Row.ResumeLayout()
    End Sub

    '-----------------------------------------------------------------
    ' Event
    '-----------------------------------------------------------------
    Public Event CellClick(ByVal activeRow As String, ByVal sender As Control, ByVal e As System.EventArgs)
    Private Sub ChildControls_CellTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Only number cells can change totals, and the check compares the type name as a string.
        If TypeName(sender) <> "MelravexNumber" Then
            Exit Sub
        End If
        ' Footer 개체 (TotalCtl) Start
        Dim arr1(0) As Control
        ' Collects footer number controls that are marked Summary and linked to a row cell through
        ' CellMateName. arr1 grows one slot per match, so its last slot stays Nothing, and the
        ' IsNothing check below skips it.
        For Each Ctrl As Control In PNL_Footer.Controls
            If TypeName(Ctrl) = "MelravexNumber" AndAlso CType(Ctrl, MelravexNumber).CellMateName <> "" Then
                If CType(Ctrl, MelravexNumber).Summary = True Then
                    arr1(arr1.Length - 1) = Ctrl
                    ReDim Preserve arr1(arr1.Length)
                End If
            End If
        Next
        Dim _num As Decimal = 0 : Dim val As String = ""
        For Each cnt As Control In arr1
            If Not IsNothing(cnt) Then
                _num = 0
                ' Sums the linked cell across rows "0" to _maxMrow-1 and skips values that are not
                ' numeric, such as empty text. For example, "10", "" and "2.5" give 12.5.
                For indx As Integer = 0 To _maxMrow - 1
                    val = CType(UTL_Com.FindControl(Me, CStr(indx)), Row130923B).FNC_ITM_GET(CType(cnt, MelravexNumber).CellMateName)
                    If IsNumeric(val) Then
                        _num += CDec(val)
                    End If
                Next

                ' The total is written as text using the footer control's DisplayFormat.
                CType(cnt, MelravexNumber).Text = _num.ToString(CType(cnt, MelravexNumber).DisplayFormat)
            End If
        Next
        ' Footer 개체 End
    End Sub

    Private Sub ChildControls_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ctl As System.Windows.Forms.Control

        If sender Is Nothing Then
            Return
        ElseIf (TypeOf sender Is Control) = False Then
            Return
        Else
            ctl = sender
        End If

        ' When focus enters PNL_Row itself while a row is active, that row gets FNC_FST_ENT_MROW.
        ' Otherwise any control with a numeric name that takes focus becomes the active row.
        If ctl.Name = "PNL_Row" AndAlso IsNothing(_activeRow) = False Then
            Dim activeMrow As Row130923B = _activeRow
            activeMrow.FNC_FST_ENT_MROW()
        Else
            If IsNumeric(ctl.Name) Then
                _activeRow = ctl
            End If
        End If

    End Sub
    Private Sub ChildControls_CellClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The active row's name is passed as the row index, together with the cell that was
        ' clicked.
        RaiseEvent CellClick(_activeRow.Name, sender, e)
    End Sub

    Private Sub ChildControls_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded

        ' Wires every added control, at any depth, with these same add and remove handlers, so
        ' controls added inside it later are wired too. Enter is also attached to each one so
        ' focus changes reach this control.
        If e Is Nothing Then
            Return
        End If

        If e.Control Is Nothing Then
            Return
        End If

        '추가된 Control에 대한 역시 Event 처리 
        AddHandler e.Control.ControlAdded, AddressOf ChildControls_ControlAdded
        AddHandler e.Control.ControlRemoved, AddressOf ChildControls_ControlRemoved
        AddHandler e.Control.Enter, AddressOf ChildControls_Enter

        ' A numeric name marks a control as a row and it is cast to Row130923B, so numeric names
        ' must be used only for rows.
        If IsNumeric(e.Control.Name) = True Then
            AddHandler CType(e.Control, Row130923B).CellClick, AddressOf ChildControls_CellClick
            AddHandler CType(e.Control, Row130923B).CellTextChanged, AddressOf ChildControls_CellTextChanged
        End If
    End Sub

    Private Sub ChildControls_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlRemoved
        If e Is Nothing Then
            Return
        End If

        If e.Control Is Nothing Then
            Return
        End If

        '삭제된 Control에 대한 event 제거 처리
        RemoveHandler e.Control.ControlAdded, AddressOf ChildControls_ControlAdded
        RemoveHandler e.Control.ControlRemoved, AddressOf ChildControls_ControlRemoved
        RemoveHandler e.Control.Enter, AddressOf ChildControls_Enter

        ' The same numeric-name rule applies here, so removed rows stop raising CellClick and
        ' CellTextChanged into this control.
        If IsNumeric(e.Control.Name) = True Then
            RemoveHandler CType(e.Control, Row130923B).CellClick, AddressOf ChildControls_CellClick
            RemoveHandler CType(e.Control, Row130923B).CellTextChanged, AddressOf ChildControls_CellTextChanged
        End If

    End Sub
End Class
