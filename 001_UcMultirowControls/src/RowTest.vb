' Hosts a row of named input controls and lets callers read and write them by name, track which
' one has focus, and bind combo lists. When a control is added to the row, or to a GroupBox or
' Panel inside it, the row hooks that control's TextChanged, Click, Enter and child add/remove
' events, and removing the control unhooks them. Enter stores the control in _activeCell,
' FNC_ACEL_SET can override that by name, and FNC_FST_ENT_MROW later gives the stored control
' focus. Clicks and text changes are re-raised as CellClick and CellTextChanged with the child as
' sender.
Imports UserControls


Public Class RowTest

    '↓コンストラクタ
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    '↓フィールド
    Private _activeCell As Control = Nothing

#Region "関数・イベント"

#Region "カーソル移動関連"

    '===============================================================================
    '処理名（ファンクション名）  ：現在のアクティブセルの取得
    '機能              ：アクティブセルを取得
    '返り値            ：アクティブセル
    '===============================================================================
    Public Function FNC_ACEL_GET() As Control

        ' Returns Nothing until a child has been entered or FNC_ACEL_SET has matched a name. The
        ' value may be a control nested one level inside a GroupBox or Panel.
        Return _activeCell

    End Function

    '===============================================================================
    '処理名（ファンクション名）  ：アクティブセルの設定
    '機能              ：アクティブセル（カーソル）の移動
    '返り値            ：無し
    '引数              ：セル名称
    '===============================================================================
    Public Sub FNC_ACEL_SET(ByVal cellName As String)

        'アクティブセルにカーソルを移動する

        'ラジオボタンやチェックボックスのグループ内のコントロール対応用
        For Each ctl As Control In Me.Controls

            'コントロールがGroupboxもしくはPanelの場合、更にコントロール内のコントロールを検索
            If TypeName(ctl) = "GroupBox" OrElse TypeName(ctl) = "Panel" Then

                ' Only one level is searched. A GroupBox or Panel is never matched by its own
                ' name; only its direct children are, so a text box inside Panel1 is found but
                ' Panel1 itself is not. TypeName compares exact type names, so a subclass of
                ' GroupBox or Panel falls to the Else branch and is matched by its own name only.
                For Each ctlC As Control In ctl.Controls

                    If ctlC.Name = cellName Then
                        ' This only records the cell; the cursor moves when focus next enters the rows.
                        ' If no name matches, the previous active cell stays.
                        _activeCell = ctlC
                        Exit Sub
                    End If
                Next

            Else

                ' Non-container controls are matched directly. If names repeat, the first match in
                ' Controls order wins.
                If ctl.Name = cellName Then
                    _activeCell = ctl
                    Exit Sub
                End If

            End If
        Next

    End Sub


    '引数
    '①対象行
    '②名称
    '③ソーステーブル
    '④                 
    Public Sub FNC_CMB_LST_SET(ByVal cellName As String, ByVal table As DataTable, ByVal displayMember As String, ByVal valueMember As String)

        '①と②からセルを特定カーソル設定

        '特定したセルをコンボにキャスト

        '④ と ③　をコンボへバインド
        Dim CTL As Control = Nothing
        ' Only direct children are searched, so a combo inside a GroupBox or Panel is never bound.
        ' If nothing matches, CTL is left holding the last control enumerated, which is why the
        ' name is checked again below.
        For Each CTL In Me.Controls
            If CTL.Name = cellName Then
                Exit For
            End If
        Next

        ' TypeName(Nothing) is "Nothing", so an empty Controls collection exits here, as does a
        ' name that no control has. A subclass of MelravexCombo is not bound either.
        If TypeName(CTL) <> "MelravexCombo" OrElse CTL.Name <> cellName Then
            Exit Sub
        End If

        CType(CTL, MelravexCombo).DataSource = table
        CType(CTL, MelravexCombo).DisplayMember = displayMember
        CType(CTL, MelravexCombo).ValueMember = valueMember

    End Sub

    '===============================================================================
    '処理名（ファンクション名）  ：最初のエントリセルにカーソルを移動
    '機能              ：最初のエントリセルにカーソルを移動
    '返り値            ：無し
    '引数              ：無し
    '===============================================================================
    Public Sub FNC_FST_ENT_MROW()

        '１行画面表示時のカーソル制御
        If IsNothing(_activeCell) Then
            ' Nothing means no child has been entered and no name has been matched, so focus is
            ' left where it is.
            Exit Sub
        End If
        ' For a hooked control, taking focus raises Enter, which stores the same control in
        ' _activeCell again through ChildControls_Enter.
        _activeCell.Focus()

    End Sub

#End Region

#Region "コントロールデータ制御"

    '       （汎用）
    '===============================================================================
    '処理名（ファンクション名）  ：データの取得（汎用）
    '機能              ：コントロールのデータを取得（汎用）
    '返り値            ：コントロールのデータ
    '引数              ：カラム(文字列)
    '===============================================================================
    Public Function FNC_ITM_GET(ByVal cellName As String) As String

        ' Lookup is done by UTL_Com.FindControl, and the result's Text is read with no type check,
        ' so this works for any kind of control.
        Return UTL_Com.FindControl(Me, cellName).Text

    End Function

    '===============================================================================
    '処理名（ファンクション名）  ：データの取得（COMBOBOX）
    '機能              ：コントロールのデータを取得（COMBOBOX）
    '返り値            ：コントロールのデータ
    '引数              ：セル名称(文字列)
    '===============================================================================
    Public Function FNC_ITM_CMB_GET(ByVal cellName As String) As String

        Dim result As String = Nothing
        Dim CTL As Object = Nothing
        CTL = UTL_Com.FindControl(Me, cellName)
        ' TypeName must equal MelravexCombo exactly. Any other type, including a subclass, leaves
        ' the result as Nothing.
        If TypeName(CTL) = "MelravexCombo" Then
            ' Once FNC_CMB_LST_SET has bound a table, SelectedValue is the ValueMember column
            ' value of the selected item, and CStr turns it into a string.
            result = CStr(CType(CTL, MelravexCombo).SelectedValue)
        End If

        Return result

    End Function

    '===============================================================================
    '処理名（ファンクション名）  ：データの取得（CHECKBOX）
    '機能              ：コントロールのデータを取得（CHECKBOX）
    '返り値            ：コントロールのデータ
    '引数              ：セル名称(文字列)
    '===============================================================================
    Public Function FNC_ITM_CHK_GET(ByVal cellName As String) As Boolean

        Dim result As Boolean = False
        Dim CTL As Object = Nothing
        CTL = UTL_Com.FindControl(Me, cellName)
        ' A control of another type gives False, which cannot be told apart from an unchecked box.
        If TypeName(CTL) = "MelravexCheckBox" Then
            result = CType(CTL, MelravexCheckBox).Checked
        End If

        Return result

    End Function

    '===============================================================================
    '処理名（ファンクション名）  ：データの取得（RADIOBUTTON）
    '機能              ：コントロールのデータを取得（RADIOBUTTON）
    '返り値            ：データの値
    '引数              ：セル名称(文字列)
    '===============================================================================
    Public Function FNC_ITM_RDO_GET(ByVal cellName As String) As Boolean

        Dim result As Boolean = False
        Dim CTL As Object = Nothing
        CTL = UTL_Com.FindControl(Me, cellName)
        ' As with the checkbox getter, only an exact MelravexRadioButton is read, and any other
        ' type gives False.
        If TypeName(CTL) = "MelravexRadioButton" Then
            result = CType(CTL, MelravexRadioButton).Checked
        End If

        Return result

    End Function

    '===============================================================================
    '処理名（ファンクション名）  ：データの設定(汎用）
    '機能              ：コントロールのデータを設定（汎用）
    '返り値            ：無し
    '引数              ：①セル名称(文字列)、②値
    '===============================================================================
    Public Sub FNC_ITM_SET(ByVal cellName As String, ByVal value As String)

        ' Sets Text on whatever control is found, so on a combo this sets Text, not SelectedValue.
        ' For a hooked control whose text really changes, this also raises CellTextChanged.
        UTL_Com.FindControl(Me, cellName).Text = value
    End Sub

    '===============================================================================
    '処理名（ファンクション名）  ：データの設定（COMBOBOX)
    '機能              ：コントロールのデータを設定（COMBOBOX)
    '返り値            ：無し
    '引数              ：①セル名称(文字列)、②値
    '===============================================================================
    Public Sub FNC_ITM_CMB_SET(ByVal cellName As String, ByVal value As String)

        Dim CTL As Object = Nothing
        CTL = UTL_Com.FindControl(Me, cellName)
        If TypeName(CTL) = "MelravexCombo" Then
            ' Setting SelectedValue picks the bound item whose ValueMember value equals value. A
            ' control of any other type is silently left unchanged.
            CType(CTL, MelravexCombo).SelectedValue = value
        End If

    End Sub

    '===============================================================================
    '処理名（ファンクション名）  ：データの設定（CHECKBOX)
    '機能              ：コントロールのデータを設定（CHECKBOX)
    '返り値            ：無し
    '引数              ：①セル名称(文字列)、②値
    '===============================================================================
    Public Sub FNC_ITM_CHK_SET(ByVal cellName As String, ByVal value As Boolean)

        Dim CTL As Object = Nothing
        CTL = UTL_Com.FindControl(Me, cellName)
        If TypeName(CTL) = "MelravexCheckBox" Then
            ' A type mismatch is skipped without any signal to the caller.
            CType(CTL, MelravexCheckBox).Checked = value
        End If

    End Sub

    '===============================================================================
    '処理名（ファンクション名）  ：データの設定(RADIOBUTTON)
    '機能              ：コントロールのデータを設定（RADIOBUTTON)
    '返り値            ：無し
    '引数              ：①セル名称(文字列)、②値
    '===============================================================================
    Public Sub FNC_ITM_RDO_SET(ByVal cellName As String, ByVal value As Boolean)

        Dim CTL As Object = Nothing
        CTL = UTL_Com.FindControl(Me, cellName)
        If TypeName(CTL) = "MelravexRadioButton" Then
            ' Only an exact MelravexRadioButton is changed, and nothing reports a mismatch.
            CType(CTL, MelravexRadioButton).Checked = value
        End If

    End Sub

#End Region

#Region "各種イベントハンドラー"
    ''' <summary>
    ''' Raised for clicks on any hooked child, with the child as sender rather than the row.
    ''' </summary>
    Public Event CellClick(ByVal sender As System.Windows.Forms.Control, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Raised for text changes in any hooked child, including changes made through FNC_ITM_SET.
    ''' </summary>
    Public Event CellTextChanged(ByVal sender As System.Windows.Forms.Control, ByVal e As System.EventArgs)

    Private Sub ChildControls_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The event signature takes a Control, so a sender that is not a Control is dropped.
        If (Not TypeOf sender Is Control) Then
            Exit Sub
        End If
        RaiseEvent CellTextChanged(CType(sender, Control), e)
    End Sub

    Private Sub ChildControls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Focus the control so that validation has control context
        If Not CType(sender, Control).Focused Then
            CType(sender, Control).Focus()
        End If

        If (Not TypeOf sender Is Control) Then
            Exit Sub
        End If
        ' Because Focus runs first, Enter may already have updated _activeCell by the time
        ' CellClick handlers run.
        RaiseEvent CellClick(CType(sender, Control), e)
    End Sub

    Private Sub ChildControls_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (sender Is Nothing) Then
            Exit Sub
        End If
        If (Not TypeOf sender Is Control) Then
            Exit Sub
        End If
        ' Each focus entry into a hooked child overwrites the active cell, so FNC_FST_ENT_MROW
        ' restores the cell entered last.
        _activeCell = DirectCast(sender, Control)
    End Sub

    ''' <summary>
    ''' Handles the row's own ControlAdded. FNC_HDL_ADD also subscribes each child's ControlAdded,
    ''' so additions inside children come here too, and in that case sender is the parent control,
    ''' not the row.
    ''' </summary>
    Private Sub ChildControls_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        If (e Is Nothing) Then
            Exit Sub
        End If
        If (e.Control Is Nothing) Then
            Exit Sub
        End If

        '制御対象コントロールイベントハンドラー追加
        FNC_HDL_ADD(e.Control)

        'グループボックスパネル内イベントハンドラー追加
        If TypeName(e.Control) = "GroupBox" OrElse TypeName(e.Control) = "Panel" Then

            ' Controls already inside a GroupBox or Panel when it is added raise no ControlAdded
            ' on the row, so they are hooked here. Later additions to that container arrive
            ' through its own ControlAdded subscription.
            Dim ctl_I As Control = Nothing
            For Each ctl_I In e.Control.Controls

                FNC_HDL_ADD(ctl_I)

            Next

        End If

    End Sub

    ''' <summary>
    ''' AddHandler does not check for duplicates, so calling this twice on one control would raise
    ''' each forwarded event twice.
    ''' </summary>
    Private Sub FNC_HDL_ADD(ByRef CTL As Control)

        AddHandler CTL.TextChanged, AddressOf ChildControls_TextChanged    'コントロールテキスト変更時のイベントハンドラー追加
        AddHandler CTL.Click, AddressOf ChildControls_Click                'コントロールクリック時のイベントハンドラー追加
        AddHandler CTL.Enter, AddressOf ChildControls_Enter                'コントロールフォーカス時のイベントハンドラー追加
        ' Subscribing ControlAdded and ControlRemoved on the child extends hooking to controls
        ' added to or removed from it later, at any depth.
        AddHandler CTL.ControlAdded, AddressOf ChildControls_ControlAdded  'コントロール追加時のイベントハンドラー追加
        AddHandler CTL.ControlRemoved, AddressOf ChildControls_ControlRemoved

    End Sub

    ''' <summary>
    ''' Mirrors ChildControls_ControlAdded, so a removed control and the direct children of a
    ''' removed GroupBox or Panel stop forwarding events to the row.
    ''' </summary>
    Private Sub ChildControls_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlRemoved
        If (e Is Nothing) Then
            Exit Sub
        End If
        If (e.Control Is Nothing) Then
            Exit Sub
        End If

        '制御対象コントロールイベントハンドラー削除
        FNC_HDL_RMV(e.Control)

        'グループボックスパネル内イベントハンドラー削除
        If TypeName(e.Control) = "GroupBox" OrElse TypeName(e.Control) = "Panel" Then

            Dim ctl_I As Control = Nothing
            For Each ctl_I In e.Control.Controls

                FNC_HDL_RMV(ctl_I)

            Next

        End If

    End Sub

    ''' <summary>
    ''' RemoveHandler with AddressOf builds a delegate equal to the one added, so it detaches the
    ''' earlier subscription. Removing a handler that was never added does nothing.
    ''' </summary>
    Private Sub FNC_HDL_RMV(ByRef CTL As Control)
        RemoveHandler CTL.TextChanged, AddressOf ChildControls_TextChanged    'コントロールテキスト変更時のイベントハンドラー削除
        RemoveHandler CTL.Click, AddressOf ChildControls_Click                'コントロールクリック時のイベントハンドラー削除
        RemoveHandler CTL.Enter, AddressOf ChildControls_Enter                'コントロールフォーカス時のイベントハンドラー削除
        RemoveHandler CTL.ControlAdded, AddressOf ChildControls_ControlAdded  'コントロール追加時のイベントハンドラー削除
        RemoveHandler CTL.ControlRemoved, AddressOf ChildControls_ControlRemoved
    End Sub

#End Region

#End Region

End Class
