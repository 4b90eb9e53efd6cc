''' <summary>
''' Shows a list of Row130923B row controls inside PNL_Row, with optional header and footer panels.
''' Rows are named "0", "1", … so that each one is found by name through UTL_Com.FindControl. The
''' public indexed properties take a row name and a cell name and pass both to the matching row,
''' while _activeRow tracks the row that last took focus. Construction and every MaxMrow change
''' rebuild all rows, whereas InsertRow and DeleteRow renumber rows in place and keep _maxMrow equal
''' to the row count. Handlers attached on ControlAdded follow nested children, so a row's cell
''' clicks are raised again as CellClick and its text changes recompute the header and footer
''' totals.
''' </summary>
Public Class UcMultirow130924

    ''' <summary>
    ''' The row that last received focus, or Nothing when no row is active; it is cleared whenever
    ''' the rows are rebuilt or that row is deleted.
    ''' </summary>
    Private _activeRow As Control = Nothing
    ''' <summary>
    ''' Number of rows currently in PNL_Row; the rebuild, the renumbering loops and the totals all
    ''' walk names "0" to _maxMrow - 1, so it must match the real row count.
    ''' </summary>
    Private _maxMrow As Integer = 2

    Public Sub New()
        InitializeComponent()
        'デザイナが既定のMaxMrowを書かないので、ここで行を作る
        FNC_SET_TMP()
    End Sub

#Region "プロパティ・ファンクション"

#Region "プロパティ"

    <ComponentModel.DefaultValue("")> _
    Public Property ActiveRowIndex() As String
        Get
            Return FNC_AROW_IDX_GET()
        End Get
        Set(ByVal value As String)
            FNC_AROW_IDX_SET(value)
        End Set
    End Property

    <ComponentModel.DefaultValue("")> _
    Public Property ActiveCellKey() As String
        Get
            ' With no active row the index is "", which fails the IsNumeric check further down, so
            ' the result is "" rather than an error.
            Return FNC_ACEL_KEY_GET(FNC_AROW_IDX_GET())
        End Get
        Set(ByVal value As String)
            ' When no row is active this does nothing, because FNC_ACEL_SET leaves at once on a
            ' non-numeric index.
            FNC_ACEL_SET(FNC_AROW_IDX_GET(), value)
        End Set
    End Property

    <ComponentModel.DefaultValue(False)> _
    Public Property FooterVisible() As Boolean
        Get
            Return PNL_Footer.Visible
        End Get
        Set(ByVal value As Boolean)
            PNL_Footer.Visible = value
        End Set
    End Property

    <ComponentModel.DefaultValue(False)> _
    Public Property HeaderVisible() As Boolean
        Get
            Return PNL_Header.Visible
        End Get
        Set(ByVal value As Boolean)
            PNL_Header.Visible = value
        End Set
    End Property

    '基のクラスの載せかえ
    '一覧のset/get（文字列）
    Default Public Property Item(ByVal index As String, ByVal cellName As String) As String
        Get
            ' The index is the row's name, such as "0", and it is not checked here before the row
            ' is looked up.
            Return FNC_ITM_GET(index, cellName)
        End Get
        Set(ByVal value As String)
            FNC_ITM_SET(index, cellName, value)
        End Set
    End Property

    '一覧のset/get（コンボ）
    Public Property ItemCombo(ByVal index As String, ByVal cellName As String) As String
        Get
            Return FNC_ITM_CMB_GET(index, cellName)
        End Get
        Set(ByVal value As String)
            FNC_ITM_CMB_SET(index, cellName, value)
        End Set
    End Property

    '一覧のset/get（チェック）
    Public Property ItemCheckBox(ByVal index As String, ByVal cellName As String) As Boolean
        Get
            Return FNC_ITM_CHK_GET(index, cellName)
        End Get
        Set(ByVal value As Boolean)
            FNC_ITM_CHK_SET(index, cellName, value)
        End Set
    End Property

    '一覧のset/get（ラジオ）
    Public Property ItemRadioButton(ByVal index As String, ByVal cellName As String) As Boolean
        Get
            Return FNC_ITM_RDO_GET(index, cellName)
        End Get
        Set(ByVal value As Boolean)
            FNC_ITM_RDO_SET(index, cellName, value)
        End Set
    End Property

    '一覧のset/get（合計値）
    Public Property ItemFooter(ByVal cellName As String) As String
        Get
            ' Reads the Text of whatever control in this user control carries the given name;
            ' those values are written by the totals handler when cell text changes.
            Return FNC_ITM_FOT_GET(cellName)
        End Get
        Set(ByVal value As String)
            'イベントで設定の為、使用不可
        End Set
    End Property

    'MAX行数
    <ComponentModel.DefaultValue(2)> _
    Public Property MaxMrow() As Integer
        Get
            Return _maxMrow
        End Get
        Set(ByVal value As Integer)
            _maxMrow = value
            ' Setting any value, even the current one, discards and recreates every row.
            FNC_SET_TMP()
        End Set
    End Property

#End Region

#Region "ファンクション"

#Region "アクティブ行"

    '''<summary>
    '''アクティブな行のインデックスを取得する
    '''</summary>
    Private Function FNC_AROW_IDX_GET() As String
        ' Returns the active row's name, which is its row number as text, or "" when no row is
        ' active.
        Dim _activeRowIndex As String

        _activeRowIndex = ""
        If IsNothing(_activeRow) = False Then
            _activeRowIndex = _activeRow.Name
        End If

        Return _activeRowIndex
    End Function

    '''<summary>
    'アクティブな行のインデックスを設定する
    '''</summary>
    Private Sub FNC_AROW_IDX_SET(ByVal index As String)
        ' A non-numeric index is ignored, and so is a numeric one that matches no row; in both
        ' cases the previous active row stays active.
        If IsNumeric(index) = False Then
            Exit Sub
        End If

        For Each row As Control In PNL_Row.Controls
            If row.Name = index Then
                _activeRow = row
                Exit For
            End If
        Next
    End Sub

    '''<summary>
    'アクティブな列を取得する
    '''</summary>
    Private Function FNC_ACEL_GET(ByVal index As String) As Control
        Dim _activeCel As Control = Nothing

        '行が存在する時のみ
        If IsNumeric(index) = True Then
            ' Casts whatever control carries this name to a row and asks that row for its own
            ' active cell.
            _activeCel = CType(UTL_Com.FindControl(Me, index), Row130923B).FNC_ACEL_GET
        End If

        Return _activeCel
    End Function

    '''<summary>
    'アクティブな列のコントロールキーを取得する
    '''</summary>
    Private Function FNC_ACEL_KEY_GET(ByVal index As String) As String
        Dim _activeCelKey As String
        Dim _activeCellItem As Control

        ' Returns "" when there is no active row or when the row reports no active cell.
        _activeCelKey = ""
        _activeCellItem = Nothing

        _activeCellItem = FNC_ACEL_GET(index)
        If IsNothing(_activeCellItem) = False Then
            _activeCelKey = _activeCellItem.Name
        End If

        Return _activeCelKey
    End Function

    '''<summary>
    'アクティブな列を設定する
    '''</summary>
    Private Sub FNC_ACEL_SET(ByVal index As String, ByVal cellName As String)
        '行が存在する時のみ
        If IsNumeric(index) = False Then
            Exit Sub
        End If
        CType(UTL_Com.FindControl(Me, index), Row130923B).FNC_ACEL_SET(cellName)
    End Sub

#End Region

#Region "一覧"

    '''<summary>
    '一覧のset（文字列）
    '''</summary>
    Private Sub FNC_ITM_SET(ByVal index As String, ByVal cellName As String, _
                            ByVal value As String)
        CType(UTL_Com.FindControl(Me, index), Row130923B).FNC_ITM_SET(cellName, value)
    End Sub

    '''<summary>
    '一覧のset（コンボ）
    '''</summary>
    Private Sub FNC_ITM_CMB_SET(ByVal index As String, ByVal cellName As String, _
                            ByVal value As String)
        CType(UTL_Com.FindControl(Me, index), Row130923B).FNC_ITM_CMB_SET(cellName, value)
    End Sub

    '''<summary>
    '一覧のset（チェック）
    '''</summary>
    Private Sub FNC_ITM_CHK_SET(ByVal index As String, ByVal cellName As String, _
                            ByVal value As Boolean)
        CType(UTL_Com.FindControl(Me, index), Row130923B).FNC_ITM_CHK_SET(cellName, value)
    End Sub

    '''<summary>
    '一覧のset（ラジオ）
    '''</summary>
    Private Sub FNC_ITM_RDO_SET(ByVal index As String, ByVal cellName As String, _
                            ByVal value As Boolean)
        CType(UTL_Com.FindControl(Me, index), Row130923B).FNC_ITM_RDO_SET(cellName, value)
    End Sub

    '''<summary>
    '一覧のget（文字列）
    '''</summary>
    Private Function FNC_ITM_GET(ByVal index As String, ByVal cellName As String) As String
        Dim _value As String = Nothing
        ' The row performs the actual cell lookup and conversion; this method only picks the row
        ' by its name.
        _value = CType(UTL_Com.FindControl(Me, index), Row130923B).FNC_ITM_GET(cellName)
        Return _value
    End Function

    '''<summary>
    '一覧のget（コンボ）
    '''</summary>
    Private Function FNC_ITM_CMB_GET(ByVal index As String, ByVal cellName As String) As String
        Dim _value As String = Nothing
        _value = CType(UTL_Com.FindControl(Me, index), Row130923B).FNC_ITM_CMB_GET(cellName)
        Return _value
    End Function

    '''<summary>
    '一覧のget（チェック）
    '''</summary>
    Private Function FNC_ITM_CHK_GET(ByVal index As String, ByVal cellName As String) As Boolean
        Dim _value As Boolean = Nothing
        _value = CType(UTL_Com.FindControl(Me, index), Row130923B).FNC_ITM_CHK_GET(cellName)
        Return _value
    End Function

    '''<summary>
    '一覧のget（ラジオ）
    '''</summary>
    Private Function FNC_ITM_RDO_GET(ByVal index As String, ByVal cellName As String) As Boolean
        Dim _value As Boolean = Nothing
        _value = CType(UTL_Com.FindControl(Me, index), Row130923B).FNC_ITM_RDO_GET(cellName)
        Return _value
    End Function

    '''<summary>
    '一覧のget（合計）
    '''</summary>
    Private Function FNC_ITM_FOT_GET(ByVal cellName As String) As String
        Dim _value As String = Nothing
        ' Searches the whole control tree by name, so cellName has to match a footer control's
        ' name and not a row cell.
        _value = UTL_Com.FindControl(Me, cellName).Text()
        Return _value
    End Function

#End Region

#Region "テンプレート作成"

    '''<summary>
    'テンプレートの作成
    ''' 行の変化を吸収する
    '''</summary>
    Private Sub FNC_SET_TMP()
        Dim _tabIndex = 0
        Dim _newRow = Nothing
        ' All rows are discarded, released and rebuilt empty, so changing MaxMrow loses any values
        ' already entered and leaves no row active.
        Dim _oldRows As New ArrayList(PNL_Row.Controls)
        PNL_Row.Controls.Clear()
        For Each _oldRow As Control In _oldRows
            _oldRow.Dispose()
        Next
        _activeRow = Nothing
        ' Rows are named "0" through _maxMrow - 1; for example, MaxMrow = 3 gives "0", "1" and
        ' "2". A value of zero or less leaves the panel empty.
        For _tabIndex = 0 To _maxMrow - 1
            _newRow = New Row130923B
            _newRow.Name = CType(_tabIndex, String)
            PNL_Row.Controls.Add(_newRow)
        Next
    End Sub

#End Region

#End Region

#End Region

#Region "その他"

#Region "コンボボックスリスト設定"

    Public Sub ComboListSet(ByVal index As String, ByVal cellName As String, ByVal table As DataTable, ByVal displayMember As String, ByVal valueMember As String)
        ' The combo list is set only when the index is numeric; any other index is silently
        ' ignored.
        If IsNumeric(index) = True Then
            CType(UTL_Com.FindControl(Me, index), Row130923B).FNC_CMB_LST_SET(cellName, table, displayMember, valueMember)
        End If
    End Sub

#End Region

#Region "行の削除"

    Public Sub DeleteRow(ByVal index As String)
        Dim _tabIndex As Long
        PNL_Row.SuspendLayout()
        Dim _delRow As Row130923B = CType(UTL_Com.FindControl(Me, index), Row130923B)
        'アクティブ行を削除した場合、アクティブ行は無し
        If _activeRow Is _delRow Then
            _activeRow = Nothing
        End If
        PNL_Row.Controls.Remove(_delRow)
        If IsNothing(_delRow) = False Then
            _delRow.Dispose()
        End If
        ' Rows after the deleted one move up by one. For example, with four rows and index "1",
        ' row "2" becomes "1" and row "3" becomes "2". Walking forward is possible because the
        ' name one below has already been freed.
        For _tabIndex = CType(index, Long) + 1 To _maxMrow - 1
            CType(UTL_Com.FindControl(Me, CType(_tabIndex, String)), Row130923B).TabIndex = _tabIndex - 1
            CType(UTL_Com.FindControl(Me, CType(_tabIndex, String)), Row130923B).Name = _tabIndex - 1
        Next
        ' The count is reduced directly and no rebuild happens, so the values in the remaining
        ' rows are kept.
        _maxMrow -= 1
        PNL_Row.ResumeLayout()
    End Sub

#End Region

#Region "行の挿入"

    Public Sub InsertRow(ByVal index As String)
        Dim _tabIndex As Integer
        Dim _newRow = Nothing
        PNL_Row.SuspendLayout()
        ' The loop walks from the last row back to the insert point so that each rename targets a
        ' name already vacated. Walking forward would give two rows the same name, and FindControl
        ' could return the wrong one.
        For _tabIndex = _maxMrow - 1 To CType(index, Long) Step -1
            CType(UTL_Com.FindControl(Me, CType(_tabIndex, String)), Row130923B).TabIndex = _tabIndex + 1
            CType(UTL_Com.FindControl(Me, CType(_tabIndex, String)), Row130923B).Name = _tabIndex + 1
        Next
        _newRow = New Row130923B
        _newRow.TabIndex = index
        ' The numeric name is set before Add, so the ControlAdded handler recognises the new
        ' control as a row and attaches its CellClick and CellTextChanged handlers.
        _newRow.Name = index
        PNL_Row.Controls.Add(_newRow)
        ' SetChildIndex puts the new row at the same position as its number within the panel. For
        ' example, inserting at "1" into three rows gives the order 0, 1(new), 2, 3.
        PNL_Row.Controls.SetChildIndex(CType(UTL_Com.FindControl(Me, index), Row130923B), CType(index, Integer))
        _maxMrow += 1
        PNL_Row.ResumeLayout()
    End Sub

#End Region

#Region "セルクリックイベント"

    ''' <summary>
    ''' Raised with the active row's name whenever any row reports a cell click.
    ''' </summary>
    Public Event CellClick(ByVal activeRow As String, ByVal sender As System.Windows.Forms.Control, ByVal e As System.EventArgs)

#End Region

#End Region

#Region "サブルーチン"

    Private Sub ChildControls_CellTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim _txt As String
        Dim _colSum As Decimal
        Dim _ctls(0) As Control

        ' Only a change in a MelravexNumber cell triggers a recomputation of the totals.
        If TypeName(sender) <> "MelravexNumber" Then Exit Sub

        '集計対象のcontrolを探す
        For Each _ctl As Control In PNL_Header.Controls
            If TypeName(_ctl) = "MelravexNumber" _
            AndAlso CType(_ctl, UserControls.MelravexNumber).CellMateName <> "" _
            AndAlso CType(_ctl, UserControls.MelravexNumber).Summary = True Then
                ' The array always keeps one empty slot at the end. Each match fills that slot and
                ' then grows the array by one, so two matches leave three slots with the last one
                ' Nothing, which is why the loop below skips Nothing.
                _ctls(_ctls.Length - 1) = _ctl
                ReDim Preserve _ctls(_ctls.Length)
            End If
        Next

        For Each _ctl As Control In PNL_Footer.Controls
            If TypeName(_ctl) = "MelravexNumber" _
            AndAlso CType(_ctl, UserControls.MelravexNumber).CellMateName <> "" _
            AndAlso CType(_ctl, UserControls.MelravexNumber).Summary = True Then
                _ctls(_ctls.Length - 1) = _ctl
                ReDim Preserve _ctls(_ctls.Length)
            End If
        Next

        _colSum = 0
        _txt = ""
        '控えていたcontrolを元に計算し、表示する
        For Each _ctl As Control In _ctls
            If Not IsNothing(_ctl) Then

                '計算の前に初期化
                _colSum = 0
                ' Each summary control uses its CellMateName as the cell name in every row. For
                ' example, row texts "10", "abc" and "5" add up to 15, because non-numeric text is
                ' skipped.
                For _rowIndex As Integer = 0 To _maxMrow - 1

                    _txt = CType(UTL_Com.FindControl(Me, CType(_rowIndex, String)), Row130923B).FNC_ITM_GET(CType(_ctl, UserControls.MelravexNumber).CellMateName)

                    If IsNumeric(_txt) Then
                        _colSum += CType(_txt, Decimal)
                    End If
                Next
                ' The total is written back into the header or footer control using that control's
                ' own DisplayFormat.
                CType(_ctl, UserControls.MelravexNumber).Text = _colSum.ToString(CType(_ctl, UserControls.MelravexNumber).DisplayFormat)
            End If
        Next
    End Sub

    Private Sub ChildControls_Enter(ByVal sender As Object, ByVal e As EventArgs)

        'nullチェック
        If sender Is Nothing Then Exit Sub

        Dim _sender As Control
        '型チェック
        If TypeOf sender Is Control Then
            _sender = CType(sender, Control)
        Else
            Exit Sub
        End If

        '新しい行をアクティブにする場合
        If _sender.Name = "PNL_Row" AndAlso IsNothing(_activeRow) = False Then

            CType(_activeRow, Row130923B).FNC_FST_ENT_MROW()

            '同じ行をアクティブにする場合
        ElseIf IsNumeric(_sender.Name) = True Then

            _activeRow = _sender

        End If

    End Sub

    Private Sub ChildControls_CellClick(ByVal sender As Object, ByVal e As System.EventArgs)

        'アクティブな行で発生した場合
        RaiseEvent CellClick(_activeRow.Name, CType(sender, Control), e)

    End Sub

    Private Sub ChildControls_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded

        'nullチェック
        If e Is Nothing Then Exit Sub
        If e.Control Is Nothing Then Exit Sub

        ' The handler subscribes itself to each added child, so controls at any depth are hooked.
        ' Rows added to PNL_Row are reached this way only if PNL_Row itself was hooked when it was
        ' added.
        AddHandler e.Control.ControlAdded, AddressOf ChildControls_ControlAdded
        AddHandler e.Control.ControlRemoved, AddressOf ChildControls_ControlRemoved
        AddHandler e.Control.Enter, AddressOf ChildControls_Enter
        ' Only controls with numeric names are cast to rows, so header, footer and panel controls
        ' do not need that type.
        If IsNumeric(e.Control.Name) = True Then
            AddHandler CType(e.Control, Row130923B).CellClick, AddressOf ChildControls_CellClick
            AddHandler CType(e.Control, Row130923B).CellTextChanged, AddressOf ChildControls_CellTextChanged
        End If

    End Sub

    Private Sub ChildControls_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlRemoved

        'nullチェック
        If e Is Nothing Then Exit Sub
        If e.Control Is Nothing Then Exit Sub

        ' This removes exactly the handlers that ChildControls_ControlAdded attached, under the
        ' same numeric-name rule.
        RemoveHandler e.Control.ControlAdded, AddressOf ChildControls_ControlAdded
        RemoveHandler e.Control.ControlRemoved, AddressOf ChildControls_ControlRemoved
        RemoveHandler e.Control.Enter, AddressOf ChildControls_Enter
        If IsNumeric(e.Control.Name) = True Then
            RemoveHandler CType(e.Control, Row130923B).CellClick, AddressOf ChildControls_CellClick
            RemoveHandler CType(e.Control, Row130923B).CellTextChanged, AddressOf ChildControls_CellTextChanged
        End If

    End Sub

#End Region
End Class
