' A test form for a multi-row user control, which it drives by row number and cell key. One button
' copies values from the standalone input controls into the cells of a chosen row, and another
' reads those cells back into display text boxes. Other buttons insert or delete a row and set or
' read the active row and cell. Row numbers are taken as text straight from text boxes and passed
' on without checking. Load gives the combo cell its list and labels the first three row headers,
' and cell clicks come back through the CellClick event.
Imports UserControls
''' <summary>
''' ユーザーコントロール動作確認用
''' </summary>
Public Class Form1

#Region " ■MultiRow制御関連のイベント "

    ''' <summary>
    ''' 値を設定する
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        'MultiRowに対して、MultiRowCellKeyを指定して値を設定します。
        '（通常のコントロールのMultiRow対応コントロールの場合、MultiRowCellKeyは必須です。）
        UcMultirowTest1(TXT_設定行.Text, "MelravexTextBox1") = UcTextBox1.Text
        ' Every write uses the unvalidated text of TXT_設定行 as the row, so empty or non-numeric
        ' input reaches the control unchanged.
        UcMultirowTest1(TXT_設定行.Text, "MelravexNumber1") = UcNumber1.Text
        UcMultirowTest1(TXT_設定行.Text, "MelravexDate1") = UcDate1.Text
        UcMultirowTest1(TXT_設定行.Text, "MelravexDate2") = UcDate2.Text
        UcMultirowTest1(TXT_設定行.Text, "MelravexPost1") = UcPost1.Text
        ' The combo is written through ItemCombo, which the read button labels as the value, while
        ' the default indexer on the same key is labelled as the display text.
        UcMultirowTest1.ItemCombo(TXT_設定行.Text, "MelravexCombo1") = TXT_コンボ設定用.Text
        UcMultirowTest1.ItemCheckBox(TXT_設定行.Text, "MelravexCheckBox1") = UcCheckBox1.Checked

        'ラジオボタンの設定方法
        If UcRadioButton1.Checked = True Then
            ' Only the checked option is written as True, and nothing writes False. If neither
            ' button is checked, the row's radio cells keep their previous state.
            UcMultirowTest1.ItemRadioButton(TXT_設定行.Text, "MelravexRadioButton1") = True
        ElseIf UcRadioButton2.Checked = True Then
            UcMultirowTest1.ItemRadioButton(TXT_設定行.Text, "MelravexRadioButton2") = True
        End If


        'RDOの設定
        If RDO1.Checked = True Then
            ' This second pair, RDO1 and RDO2, is handled the same way, independently of the first
            ' pair.
            UcMultirowTest1.ItemRadioButton(TXT_設定行.Text, "RDO1") = True
        ElseIf RDO2.Checked = True Then
            UcMultirowTest1.ItemRadioButton(TXT_設定行.Text, "RDO2") = True
        End If
    End Sub

    ''' <summary>
    ''' 値を取得する
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'MultiRowに対してXRowsとMultiRowCellKeyを指定して値を取得します。
        '（通常のコントロールのMultiRow対応コントロールの場合、MultiRowCellKeyは必須です。）
        TextBox1.Text = ""
        ' Each box is cleared before it is appended to, so every click replaces the previous
        ' output rather than adding to it.
        TextBox1.Text &= UcMultirowTest1(TXT_取得行.Text, "MelravexTextBox1") & vbNewLine
        TextBox2.Text = ""
        TextBox2.Text &= UcMultirowTest1(TXT_取得行.Text, "MelravexNumber1") & vbNewLine
        TextBox3.Text = ""
        ' Both date cells of the row are shown in one box, separated by a space.
        TextBox3.Text &= UcMultirowTest1(TXT_取得行.Text, "MelravexDate1") & " " & UcMultirowTest1(TXT_取得行.Text, "MelravexDate2") & vbNewLine
        TextBox4.Text = ""
        TextBox4.Text &= UcMultirowTest1(TXT_取得行.Text, "MelravexPost1") & vbNewLine
        TextBox5.Text = ""
        ' The same combo key is read twice, once through ItemCombo and once through the default
        ' indexer.
        TextBox5.Text &= "値：" & UcMultirowTest1.ItemCombo(TXT_取得行.Text, "MelravexCombo1") & vbNewLine
        TextBox5.Text &= "表示：" & UcMultirowTest1(TXT_取得行.Text, "MelravexCombo1") & vbNewLine
        TextBox6.Text = ""
        TextBox6.Text &= UcMultirowTest1.ItemCheckBox(TXT_取得行.Text, "MelravexCheckBox1") & vbNewLine
        TextBox8.Text = ""
        TextBox8.Text &= "ラジオ1=" & UcMultirowTest1.ItemRadioButton(TXT_取得行.Text, "MelravexRadioButton1") & ", "
        TextBox8.Text &= "ラジオ2=" & UcMultirowTest1.ItemRadioButton(TXT_取得行.Text, "MelravexRadioButton2") & vbNewLine

        TextBox9.Text = ""
        TextBox9.Text &= "RDO1=" & UcMultirowTest1.ItemRadioButton(TXT_取得行.Text, "RDO1") & ", "
        TextBox9.Text &= "RDO2=" & UcMultirowTest1.ItemRadioButton(TXT_取得行.Text, "RDO2") & vbNewLine

        '行フッターの値を表示
        TXT_数値合計.Text = UcMultirowTest1.ItemFooter("TXT_数値合計F")
    End Sub

    ''' <summary>
    ''' 指定行追加
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Insert and delete share the row number typed into TXT_指定行.
        UcMultirowTest1.InsertRow(TXT_指定行.Text)
    End Sub

    ''' <summary>
    ''' 指定行削除
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        UcMultirowTest1.DeleteRow(TXT_指定行.Text)
    End Sub

    ''' <summary>
    ''' フォームのロード処理
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'マルチコントロールのコンボボックス用のテストデータを作成
        Dim ComboTable As New DataTable
        ' These column names must match the "NAME" and "ID" strings passed to ComboListSet below.
        ComboTable.Columns.Add("ID", GetType(String))
        ComboTable.Columns.Add("NAME", GetType(String))

        Dim comboData(,) As String = {{"001", "あいうえお"}, _
                                      {"002", "かきくけこ"}, _
                                      {"003", "さしすせそ"}}

        '[コンボ用のデータソース]を作成
        For i As Integer = 0 To comboData.GetLength(0) - 1
            Dim row As DataRow = ComboTable.NewRow

            row("ID") = comboData(i, 0)
            row("NAME") = comboData(i, 1)

            ComboTable.Rows.Add(row)
        Next

        ' The combo list is assigned using row "0" only.
        UcMultirowTest1.ComboListSet("0", "MelravexCombo1", ComboTable, "NAME", "ID")


        '行ヘッダーの設定例
        UcMultirowTest1("0", "LBL_RowHeader") = "1"
        UcMultirowTest1("1", "LBL_RowHeader") = "2"
        UcMultirowTest1("2", "LBL_RowHeader") = "3"

    End Sub

    ''' <summary>
    ''' MultiRowのCellClickイベントハンドラ
    ''' </summary>
    ''' <param name="activeRow">行番号</param>
    ''' <param name="sender">対象コントロール</param>
    Private Sub UcMultirowTest1_CellClick(ByVal activeRow As String, ByVal sender As System.Windows.Forms.Control, ByVal e As System.EventArgs) _
        Handles UcMultirowTest1.CellClick
        ' The sender is the clicked cell control, and its Name is reported as the cell.
        TextBox7.Text = "行：" & activeRow & vbNewLine & "セル：" & sender.Name & vbNewLine
    End Sub

    ''' <summary>
    ''' ファンクションサンプル画面表示
    ''' </summary>
    Private Sub UcButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UcButton1.Click
        Dim frm2 As New Form2
        ' ShowDialog blocks until Form2 closes, and a form shown modally is not disposed on close,
        ' hence the Dispose call that follows.
        frm2.ShowDialog(Me)
        frm2.Dispose()
    End Sub

#End Region

    ''' <summary>
    ''' Button3 reads back the same two properties, so the active row and cell round-trip through
    ''' TXT_アクティブ行 and TXT_アクティブセル.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        UcMultirowTest1.ActiveRowIndex = TXT_アクティブ行.Text
        UcMultirowTest1.ActiveCellKey = TXT_アクティブセル.Text
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        TXT_アクティブ行.Text = UcMultirowTest1.ActiveRowIndex
        TXT_アクティブセル.Text = UcMultirowTest1.ActiveCellKey
    End Sub

End Class
