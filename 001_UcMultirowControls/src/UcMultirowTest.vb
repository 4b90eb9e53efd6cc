' Hosts a multi-row entry control: a row panel filled with RowTest rows, plus a header panel and a
' footer panel. Callers address a cell by row index and cell key. Each public property or method
' finds the row through UTL_Com.FindControl and passes the call on to that RowTest. The rows,
' _maxMrow and the rows' numeric names must stay in step, and FNC_SET_TMP, InsertRow and DeleteRow
' keep them so. Handlers hooked as controls are added track the active row from focus, forward
' cell clicks, and refresh header and footer totals when a MelravexNumber cell changes.
Option Explicit On

Imports UserControls

Partial Public Class UcMultirowTest
    '***************************
    '*   オーバーロード
    '***************************
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        ' The designer leaves out the default MaxMrow, so its rows are built here.
        FNC_SET_TMP()
    End Sub


    '***************************
    '*   プロパティ
    '***************************
    ''' <summary>
    ''' ActiveRowIndex
    ''' </summary>
    <System.ComponentModel.DefaultValue("")> _
    Public Property ActiveRowIndex() As String
        Get
            ' Returns the Name of the row last entered, which is its index as text. It returns ""
            ' when no row is active, which is the case after construction, after a rebuild, or
            ' after the active row is deleted.
            Return FNC_AROW_IDX_GET()
        End Get
        Set(ByVal value As String)
            ' Non-numeric text is ignored, and a numeric index that matches no row leaves the
            ' active row as it was.
            FNC_AROW_IDX_SET(value)
        End Set
    End Property

    ''' <summary>
    ''' ActiveCellKey
    ''' </summary>
    <System.ComponentModel.DefaultValue("")> _
    Public Property ActiveCellKey() As String
        Get
            ' With no active row the index is "", which FNC_ACEL_GET rejects as non-numeric, so
            ' the key comes back as "".
            Return FNC_ACEL_KEY_GET(FNC_AROW_IDX_GET())
        End Get
        Set(ByVal value As String)
            ' Does nothing when no row is active, since the empty index fails the IsNumeric check
            ' in FNC_ACEL_SET.
            FNC_ACEL_SET(FNC_AROW_IDX_GET(), value)
        End Set
    End Property

    ''' <summary>
    ''' フッターのVisibleを設定する
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property FooterVisible() As Boolean
        Get
            Return Me.PNL_Footer.Visible
        End Get
        Set(ByVal value As Boolean)
            Me.PNL_Footer.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' ヘッダーのVisibleを設定する
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property HeaderVisible() As Boolean
        Get
            Return Me.PNL_Header.Visible
        End Get
        Set(ByVal value As Boolean)
            Me.PNL_Header.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Value
    ''' </summary>
    ''' <param name="index">行番号</param>
    ''' <param name="cellName">セルのキー</param>
    Default Public Property Item(ByVal index As String, ByVal cellName As String) As String
        Get
            ' The index is not checked here; it goes straight to the row lookup in FNC_ITM_GET.
            Return FNC_ITM_GET(index, cellName)
        End Get
        Set(ByVal value As String)
            FNC_ITM_SET(index, cellName, value)
        End Set
    End Property
    ''' <summary>
    ''' Uses the same row and cell addressing as Item, but goes through the row's combo accessors.
    ''' </summary>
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
    ''' <summary>
    ''' Reads the Text of the control that UTL_Com.FindControl returns for cellName, searched from
    ''' this control rather than from a row.
    ''' </summary>
    Public Property ItemFooter(ByVal cellName As String) As String
        Get
            Return FNC_ITM_FOT_GET(cellName)
        End Get
        Set(ByVal value As String)

        End Set
    End Property
    ''' <summary>
    ''' Setting MaxMrow rebuilds all rows through FNC_SET_TMP and discards their values; InsertRow
    ''' and DeleteRow change the count without a rebuild.
    ''' </summary>
    <System.ComponentModel.DefaultValue(2)> _
    Public Property MaxMrow() As Integer
        Get
            Return Me._maxMrow
        End Get
        Set(ByVal value As Integer)
            Me._maxMrow = value
            FNC_SET_TMP()
        End Set
    End Property

    '***************************
    '*   変数
    '***************************
    Dim _activeRow As Control = Nothing
    ''' <summary>
    ''' Count of rows currently in PNL_Row. InsertRow and DeleteRow adjust it by one, so loops over
    ''' 0 to _maxMrow - 1 reach each row.
    ''' </summary>
    Dim _maxMrow As Integer = 2

    '***************************
    '*   関数定義
    '***************************
    ''' <summary>
    ''' アクティブな行のインデックス(番号)を取得する
    ''' </summary>
    Private Function FNC_AROW_IDX_GET() As String
        Dim ret As String = ""
        If Not IsNothing(_activeRow) Then
            ret = _activeRow.Name
        End If
        Return ret
    End Function

    ''' <summary>
    ''' アクティブな行のインデックスを設定する
    ''' </summary>
    Private Sub FNC_AROW_IDX_SET(ByVal index As String)
        If Not IsNumeric(index) Then Exit Sub

        For Each ctrl As Control In Me.PNL_Row.Controls
            If ctrl.Name = index Then
                _activeRow = ctrl
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' アクティブなセルのコントロールを取得する
    ''' </summary>
    Private Function FNC_ACEL_GET(ByVal index As String) As Control
        Dim ret As Control = Nothing

        If IsNumeric(index) Then
            ' The control found for index is cast to RowTest, and that row reports its own active
            ' cell.
            ret = CType(UTL_Com.FindControl(Me, index), RowTest).FNC_ACEL_GET
        End If

        Return ret
    End Function

    ''' <summary>
    ''' アクティブなセルのキーを取得する
    ''' </summary>
    Private Function FNC_ACEL_KEY_GET(ByVal index As String) As String
        Dim ret As String = ""
        Dim ctrl As Control = Nothing
        ctrl = FNC_ACEL_GET(index)
        If Not IsNothing(ctrl) Then
            ret = ctrl.Name
        End If

        Return ret
    End Function

    ''' <summary>
    ''' アクティブなセルのコントロールを設定する
    ''' </summary>
    Private Sub FNC_ACEL_SET(ByVal index As String, ByVal cellName As String)
        If Not IsNumeric(index) Then Exit Sub
        ' The row itself records which of its cells is active.
        CType(UTL_Com.FindControl(Me, index), RowTest).FNC_ACEL_SET(cellName)
    End Sub

    ''' <summary>
    ''' 行の要素に値を設定する
    ''' </summary>
    ''' <param name="index">行番号</param>
    ''' <param name="cellName">セルのキー</param>
    ''' <param name="value">設定する値</param>
    Private Sub FNC_ITM_SET(ByVal index As String, ByVal cellName As String, ByVal value As String)
        ' Each setter and getter below casts whatever UTL_Com.FindControl returns for index to
        ' RowTest and lets that row do the work by cell key.
        CType(UTL_Com.FindControl(Me, index), RowTest).FNC_ITM_SET(cellName, value)
    End Sub
    Private Sub FNC_ITM_CMB_SET(ByVal index As String, ByVal cellName As String, ByVal value As String)
        CType(UTL_Com.FindControl(Me, index), RowTest).FNC_ITM_CMB_SET(cellName, value)
    End Sub
    Private Sub FNC_ITM_CHK_SET(ByVal index As String, ByVal cellName As String, ByVal value As Boolean)
        CType(UTL_Com.FindControl(Me, index), RowTest).FNC_ITM_CHK_SET(cellName, value)
    End Sub
    Private Sub FNC_ITM_RDO_SET(ByVal index As String, ByVal cellName As String, ByVal value As Boolean)
        CType(UTL_Com.FindControl(Me, index), RowTest).FNC_ITM_RDO_SET(cellName, value)
    End Sub

    ''' <summary>
    ''' 行の要素に値を返す
    ''' </summary>
    ''' <param name="index">行番号</param>
    ''' <param name="cellName">セルのキー</param>
    Private Function FNC_ITM_GET(ByVal index As String, ByVal cellName As String) As String
        Dim ret As String = Nothing
        ret = (CType(UTL_Com.FindControl(Me, index), RowTest)).FNC_ITM_GET(cellName)
        Return ret
    End Function
    Private Function FNC_ITM_CMB_GET(ByVal index As String, ByVal cellName As String) As String
        Dim ret As String = Nothing
        ret = (CType(UTL_Com.FindControl(Me, index), RowTest)).FNC_ITM_CMB_GET(cellName)
        Return ret
    End Function
    Private Function FNC_ITM_CHK_GET(ByVal index As String, ByVal cellName As String) As Boolean
        Dim ret As Boolean = False
        ret = (CType(UTL_Com.FindControl(Me, index), RowTest)).FNC_ITM_CHK_GET(cellName)
        Return ret
    End Function
    Private Function FNC_ITM_RDO_GET(ByVal index As String, ByVal cellName As String) As Boolean
        Dim ret As Boolean = False
        ret = (CType(UTL_Com.FindControl(Me, index), RowTest)).FNC_ITM_RDO_GET(cellName)
        Return ret
    End Function
    Private Function FNC_ITM_FOT_GET(ByVal cellName As String) As String
        Dim ret As String = Nothing
        ret = UTL_Com.FindControl(Me, cellName).Text
        Return ret
    End Function

    ''' <summary>
    ''' Rebuilds the rows from scratch, so every value already entered is lost and no row is
    ''' active. Each row's Name is its position as text ("0" to "n-1"), and every lookup by index
    ''' depends on that.
    ''' </summary>
    Private Sub FNC_SET_TMP()
        Dim i As Integer = 0
        Dim r As Object = Nothing
        ' The rows are copied out first because Clear empties the collection being read. Clear
        ' also raises ControlRemoved for each row, which unhooks its events while its numeric name
        ' is still in place, before the row is disposed.
        Dim oldRows As New ArrayList(Me.PNL_Row.Controls)

        Me.PNL_Row.Controls.Clear()
        For Each oldRow As Control In oldRows
            oldRow.Dispose()
        Next
        _activeRow = Nothing
        ' For example, _maxMrow = 3 gives rows named "0", "1" and "2".
        For i = 0 To _maxMrow - 1
            r = New RowTest()
            ' The name is set before Add, so ChildControls_ControlAdded sees a numeric name and
            ' hooks the row's CellClick and CellTextChanged.
            r.Name = CType(i, String)

            Me.PNL_Row.Controls.Add(r)
        Next
    End Sub

    '***************************
    '*   関数定義
    '***************************
    Public Sub ComboListSet(ByVal index As String, ByVal cellName As String _
                            , ByVal table As System.Data.DataTable, ByVal displayMember As String, ByVal valueMember As String)
        ' A non-numeric index is ignored. Otherwise the row loads the table into the named combo
        ' cell, using the given display and value members.
        If IsNumeric(index) Then
            CType(UTL_Com.FindControl(Me, index), RowTest).FNC_CMB_LST_SET(cellName, table, displayMember, valueMember)
        End If
    End Sub
    Public Sub DeleteRow(ByVal index As String)
        Me.PNL_Row.SuspendLayout()

        ' The row is removed while it still has its numeric name, so ChildControls_ControlRemoved
        ' unhooks its row events. A deleted active row leaves no row active.
        Dim delRow As RowTest = CType(UTL_Com.FindControl(Me, index), RowTest)
        If _activeRow Is delRow Then _activeRow = Nothing
        Me.PNL_Row.Controls.Remove(delRow)
        If Not IsNothing(delRow) Then delRow.Dispose()

        ' Later rows move up one in ascending order, so each new name is already free when it is
        ' taken. For example, with four rows, deleting "1" renames "2" to "1" and "3" to "2",
        ' which leaves _maxMrow at 3.
        For i As Long = CType(index, Long) + 1 To _maxMrow - 1
            CType(UTL_Com.FindControl(Me, i), RowTest).TabIndex = i - 1
            CType(UTL_Com.FindControl(Me, i), RowTest).Name = i - 1

        Next

        ' The count drops by one, so later loops over the rows, including the totals, stop at the
        ' last remaining row.
        _maxMrow = _maxMrow - 1
        Me.PNL_Row.ResumeLayout()
    End Sub
    Public Sub InsertRow(ByVal index As String)
        Dim r As Object = Nothing

        Me.PNL_Row.SuspendLayout()

        ' Rows from the end down to index move down one, starting at the last, so no two rows ever
        ' share a name. For example, inserting at "1" among three rows renames "2" to "3", then
        ' "1" to "2".
        For i As Integer = _maxMrow - 1 To CType(index, Long) Step -1
            CType(UTL_Com.FindControl(Me, i), RowTest).TabIndex = i + 1
            CType(UTL_Com.FindControl(Me, i), RowTest).Name = i + 1

        Next

        ' The new row gets its name before Add, so its events are hooked as it joins the panel.
        r = New RowTest()
        r.TabIndex = index
        r.Name = index
        Me.PNL_Row.Controls.Add(r)

        ' Moves the new row to position index in the panel's collection, so the collection order
        ' matches the row names.
        Me.PNL_Row.Controls.SetChildIndex(CType(UTL_Com.FindControl(Me, index), RowTest), CType(index, Int32))

        _maxMrow = _maxMrow + 1

        Me.PNL_Row.ResumeLayout()
    End Sub

    '***************************
    '*   イベント
    '***************************
    Public Event CellClick(ByVal activeRow As String, ByVal sender As Control, ByVal e As EventArgs)
    Private Sub ChildControls_CellTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim total As Decimal
        Dim Value As String
        Dim numCmp() As Control
        ' numCmp starts with one empty slot. Each match fills the last slot and adds a new one, so
        ' the array always ends in Nothing, which the loop below skips.
        ReDim numCmp(0)

        ' Only changes from MelravexNumber cells affect the totals. The type is matched by name.
        If TypeName(sender) <> "MelravexNumber" Then Exit Sub

        ' Only MelravexNumber controls that name a row cell in CellMateName and have Summary set
        ' are treated as totals.
        For Each ctl As Control In Me.PNL_Header.Controls
            If TypeName(ctl) = "MelravexNumber" _
                AndAlso CType(ctl, MelravexNumber).CellMateName <> "" _
                AndAlso CType(ctl, MelravexNumber).Summary = True Then
                numCmp((numCmp.Length) - 1) = ctl
                ReDim Preserve numCmp(UBound(numCmp) + 1)
            End If
        Next


        For Each ctl As Control In Me.PNL_Footer.Controls
            If TypeName(ctl) = "MelravexNumber" _
                AndAlso CType(ctl, MelravexNumber).CellMateName <> "" _
                AndAlso CType(ctl, MelravexNumber).Summary = True Then
                numCmp((numCmp.Length) - 1) = ctl
                ReDim Preserve numCmp(UBound(numCmp) + 1)
            End If
        Next

        total = 0
        Value = ""
        For Each ctl As Control In numCmp
            If IsNothing(ctl) Then Continue For

            total = 0
            ' Every flagged header and footer total is summed again over all rows on any MelravexNumber
            ' change. Non-numeric or empty cells add nothing. For example, "10", "" and "2.5" give
            ' 12.5, shown as "12.50" with "#,##0.00".
            For i As Integer = 0 To _maxMrow - 1
                Value = CType(UTL_Com.FindControl(Me, CType(i, String)), RowTest).FNC_ITM_GET(CType(ctl, MelravexNumber).CellMateName)
                If IsNumeric(Value) Then
                    total = total + CType(Value, Decimal)
                End If
            Next
            ' The total is written back as text in the control's own DisplayFormat.
            CType(ctl, MelravexNumber).Text = total.ToString(CType(ctl, MelravexNumber).DisplayFormat)

        Next

    End Sub
    Private Sub ChildControls_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Only controls can be the row panel or a row, so any other sender is ignored.
        If sender Is Nothing Then Exit Sub
        If (TypeOf (sender) Is Control) = False Then Exit Sub

        Dim ctrl As Control = CType(sender, Control)
        ' Focus entering the panel itself goes to the last active row. Entering a row makes it the
        ' active one. Before any row has been entered, nothing happens.
        ' Mono also raises Enter on the panel when focus moves between rows, and finishes the
        ' selection that raised Enter after this handler; so only focus coming from outside is
        ' moved, once that selection is done. The cell is taken now, before the cell that this
        ' selection lands in is recorded as its row's active cell.
        If ctrl.Name = "PNL_Row" AndAlso Not IsNothing(_activeRow) AndAlso Not PNL_Row.ContainsFocus Then
            Dim cell As Control = CType(_activeRow, RowTest).FNC_ACEL_GET()
            ' If the active row has no active cell, focus stays where it landed.
            If Not IsNothing(cell) Then BeginInvoke(New MethodInvoker(AddressOf cell.Focus))
        ElseIf IsNumeric(ctrl.Name) = True Then
            ' Any hooked control with a numeric name is taken as a row. The row stays active after
            ' focus leaves the control, so focus coming back can return to it.
            _activeRow = ctrl
        End If
    End Sub

    Private Sub ChildControls_CellClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The row name passed on is the one last set by ChildControls_Enter. The sender and
        ' arguments are passed on as the row gave them.
        RaiseEvent CellClick(_activeRow.Name, CType(sender, Control), e)

    End Sub

    ''' <summary>
    ''' Hooks itself onto each control added to this control and, through those hooks, onto controls
    ''' added inside them later, so rows added to PNL_Row are caught too. Only children that have a
    ''' numeric name at the moment of adding are treated as rows, so a row must be named before Add.
    ''' </summary>
    Private Sub ChildControls_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded

        If e Is Nothing Then Exit Sub
        If e.Control Is Nothing Then Exit Sub

        AddHandler e.Control.ControlAdded, AddressOf ChildControls_ControlAdded
        AddHandler e.Control.ControlRemoved, AddressOf ChildControls_ControlRemoved
        AddHandler e.Control.Enter, AddressOf ChildControls_Enter

        If IsNumeric(e.Control.Name) = True Then
            AddHandler CType(e.Control, RowTest).CellClick, AddressOf ChildControls_CellClick
            AddHandler CType(e.Control, RowTest).CellTextChanged, AddressOf ChildControls_CellTextChanged
        End If

    End Sub

    ''' <summary>
    ''' Undoes the hooks made in ChildControls_ControlAdded. The row events are unhooked only if the
    ''' control still has a numeric name when it is removed.
    ''' </summary>
    Private Sub ChildControls_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlRemoved

        If e Is Nothing Then Exit Sub
        If e.Control Is Nothing Then Exit Sub

        RemoveHandler e.Control.ControlAdded, AddressOf ChildControls_ControlAdded
        RemoveHandler e.Control.ControlRemoved, AddressOf ChildControls_ControlRemoved
        RemoveHandler e.Control.Enter, AddressOf ChildControls_Enter

        If IsNumeric(e.Control.Name) = True Then
            RemoveHandler CType(e.Control, RowTest).CellClick, AddressOf ChildControls_CellClick
            RemoveHandler CType(e.Control, RowTest).CellTextChanged, AddressOf ChildControls_CellTextChanged
        End If
    End Sub


End Class
