''' <summary>
''' Multi-row input control that builds rows from a template UserControl in PNL_Designer, stacks
''' them in PNL_Row and names them by position ("0", "1", …), with optional header and footer
''' panels. The public item properties and methods find a row by that name and pass the work to
''' Row130923B methods on it. _activeRow holds the row that last received focus, as tracked by the
''' Enter handler, and ActiveRowIndex, ActiveCellKey and CellClick read it. ControlAdded and
''' ControlRemoved wire events into descendants as they arrive, and CellTextChanged recomputes
''' header and footer totals. FNC_SET_TMP runs only from the MaxMrow setter, so rows exist only
''' after that property is assigned, and InsertRow and DeleteRow keep the names contiguous and
''' _maxMrow equal to the row count.
''' </summary>
Public Class UcMultirow130930

    '---------------------------------------------------------------------------------------------------

    Private _activeRow As Control = Nothing
    ''' <summary>
    ''' Number of rows in the list; rows are named "0" to _maxMrow - 1, and FNC_SET_TMP, InsertRow,
    ''' DeleteRow and the summary loop all rely on that match.
    ''' </summary>
    Private _maxMrow As Integer = 2
    ''' <summary>
    ''' Only its type is used, to construct each new row, so FNC_SET_TMP must have set it before
    ''' InsertRow runs.
    ''' </summary>
    Private template As UserControl = Nothing

    '2013 09 30
    '---------------------------------------------------------------------------------------------------

#Region "Properties"

    <System.ComponentModel.DefaultValue("")> _
    Public Property ActiveRowIndex() As String
        Get
            ' Gives the active row's name, or "" when no row has been entered yet.
            Return FNC_AROW_IDX_GET()
        End Get
        Set(ByVal value As String)
            ' A non-numeric value, or a name that no row in PNL_Row has, leaves the active row as
            ' it was.
            FNC_AROW_IDX_SET(value)
        End Set
    End Property

    <System.ComponentModel.DefaultValue("")> _
    Public Property ActiveCellKey() As String
        Get
            ' Asks the active row for its current cell; with no active row the index is "", which
            ' fails the numeric test in FNC_ACEL_GET, so the result is "".
            Return FNC_ACEL_KEY_GET(FNC_AROW_IDX_GET())

        End Get
        Set(ByVal value As String)
            ' With no active row the index is "" and FNC_ACEL_SET returns without doing anything.
            FNC_ACEL_SET(FNC_AROW_IDX_GET(), value)
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)> _
    Public Property FooterVisible() As Boolean
        Get
            Return PNL_Footer.Visible
        End Get
        Set(ByVal value As Boolean)
            PNL_Footer.Visible = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)> _
    Public Property HeaderVisible() As Boolean
        Get
            Return PNL_Header.Visible
        End Get
        Set(ByVal value As Boolean)
            PNL_Header.Visible = value
        End Set
    End Property

    Default Public Property Item(ByVal index As String, ByVal cellName As String) As String
        Get
            ' index is a row name such as "0"; the row looks up cellName and returns its value,
            ' and no numeric check is made on index here.
            Return FNC_ITM_GET(index, cellName)
        End Get
        Set(ByVal value As String)
            FNC_ITM_SET(index, cellName, value)
        End Set
    End Property

    Property ItemCombo(ByVal index As String, ByVal cellName As String) As String
        Get
            Return FNC_ITM_CMB_GET(index, cellName)
        End Get
        Set(ByVal value As String)
            FNC_ITM_CMB_SET(index, cellName, value)
        End Set
    End Property

    Property ItemCheckBox(ByVal index As String, ByVal cellName As String) As Boolean
        Get
            Return FNC_ITM_CHK_GET(index, cellName)
        End Get
        Set(ByVal value As Boolean)
            FNC_ITM_CHK_SET(index, cellName, value)
        End Set
    End Property

    Property ItemRadioButton(ByVal index As String, ByVal cellName As String) As Boolean
        Get
            Return FNC_ITM_RDO_GET(index, cellName)
        End Get
        Set(ByVal value As Boolean)
            FNC_ITM_RDO_SET(index, cellName, value)
        End Set
    End Property

    Property ItemFooter(ByVal cellName As String) As String
        Get
            ' Looks up cellName from this control itself rather than from a row, and returns that
            ' control's Text.
            Return FNC_ITM_FOT_GET(cellName)
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    <System.ComponentModel.DefaultValue(2)> _
    Public Property MaxMrow() As Integer
        Get
            Return _maxMrow
        End Get
        Set(ByVal value As Integer)
            _maxMrow = value
            ' Each set replaces the rows with _maxMrow rows built from the template.
            FNC_SET_TMP()
        End Set
    End Property

#End Region

    '---------------------------------------------------------------------------------------------------

#Region "FNC"

    Private Function FNC_AROW_IDX_GET() As String

        Dim returnValue As String = ""

        'アクティブ行がある場合
        If IsNothing(_activeRow) = False Then
            ' Row names are ordinal strings kept up to date by FNC_SET_TMP, InsertRow and
            ' DeleteRow, so this is the row's current position.
            returnValue = _activeRow.Name
        End If

        Return returnValue

    End Function

    Private Sub FNC_AROW_IDX_SET(ByVal index As String)

        If IsNumeric(index) = False Then
            Exit Sub
        End If

        'リスト内を回す
        For Each targetRow As Control In PNL_Row.Controls

            ' Only direct children of PNL_Row are searched here, matched by name.
            If targetRow.Name = index Then
                'アクティブ行に設定
                _activeRow = targetRow
                Exit For
            End If

        Next

    End Sub

    Private Function FNC_ACEL_GET(ByVal index As String) As Control

        Dim targetCell As Control = Nothing

        If IsNumeric(index) = True Then
            ' The control found by name is cast to Row130923B, so every row built from the
            ' template must be of that type.
            Dim rw As Row130923B = CType(UTL_Com.FindControl(Me, index), Row130923B)
            targetCell = rw.FNC_ACEL_GET
        End If

        Return targetCell

    End Function

    Private Function FNC_ACEL_KEY_GET(ByVal index As String) As String

        Dim actvieCellKey As String = ""
        Dim targetCell As Control = Nothing

        targetCell = FNC_ACEL_GET(index)

        'セルが取得できた場合
        If IsNothing(targetCell) = False Then
            actvieCellKey = targetCell.Name
        End If

        Return actvieCellKey

    End Function

    Private Sub FNC_ACEL_SET(ByVal index As String, ByVal cellName As String)

        If IsNumeric(index) = False Then
            Exit Sub
        End If

        Dim rw As Row130923B = CType(UTL_Com.FindControl(Me, index), Row130923B)

        rw.FNC_ACEL_SET(cellName)

    End Sub

    ''' <summary>
    ''' This and the item methods below find the row by name the same way and pass cellName on; the
    ''' typed variants differ only in which Row130923B method handles the cell.
    ''' </summary>
    Private Sub FNC_ITM_SET(ByVal index As String, ByVal cellName As String, ByVal value As String)

        Dim rw As Row130923B = CType(UTL_Com.FindControl(Me, index), Row130923B)

        rw.FNC_ITM_SET(cellName, value)

    End Sub

    Private Sub FNC_ITM_CMB_SET(ByVal index As String, ByVal cellName As String, ByVal value As String)

        Dim rw As Row130923B = CType(UTL_Com.FindControl(Me, index), Row130923B)

        rw.FNC_ITM_CMB_SET(cellName, value)

    End Sub

    Private Sub FNC_ITM_CHK_SET(ByVal index As String, ByVal cellName As String, ByVal value As Boolean)

        Dim rw As Row130923B = CType(UTL_Com.FindControl(Me, index), Row130923B)

        rw.FNC_ITM_CHK_SET(cellName, value)

    End Sub

    Private Sub FNC_ITM_RDO_SET(ByVal index As String, ByVal cellName As String, ByVal value As Boolean)

        Dim rw As Row130923B = CType(UTL_Com.FindControl(Me, index), Row130923B)

        rw.FNC_ITM_RDO_SET(cellName, value)

    End Sub

    Private Function FNC_ITM_GET(ByVal index As String, ByVal cellName As String) As String

        Dim returnValue As String = Nothing

        Dim rw As Row130923B = CType(UTL_Com.FindControl(Me, index), Row130923B)

        returnValue = rw.FNC_ITM_GET(cellName)

        Return returnValue

    End Function

    Private Function FNC_ITM_CMB_GET(ByVal index As String, ByVal cellName As String) As String

        Dim returnValue As String = Nothing

        Dim rw As Row130923B = CType(UTL_Com.FindControl(Me, index), Row130923B)

        returnValue = rw.FNC_ITM_CMB_GET(cellName)

        Return returnValue

    End Function

    Private Function FNC_ITM_CHK_GET(ByVal index As String, ByVal cellName As String) As Boolean

        Dim returnValue As Boolean = False

        Dim rw As Row130923B = CType(UTL_Com.FindControl(Me, index), Row130923B)

        returnValue = rw.FNC_ITM_CHK_GET(cellName)

        Return returnValue

    End Function

    Private Function FNC_ITM_RDO_GET(ByVal index As String, ByVal cellName As String) As Boolean

        Dim returnValue As Boolean = False

        Dim rw As Row130923B = CType(UTL_Com.FindControl(Me, index), Row130923B)

        returnValue = rw.FNC_ITM_RDO_GET(cellName)

        Return returnValue

    End Function

    Private Function FNC_ITM_FOT_GET(ByVal cellName As String) As String

        Dim returnValue As String = Nothing

        returnValue = UTL_Com.FindControl(Me, cellName).Text

        Return returnValue

    End Function

    ''' <summary>
    ''' Takes the first control in PNL_Designer as the template and fills PNL_Row with _maxMrow new
    ''' instances of its type, named "0" to _maxMrow - 1. Rows already in PNL_Row are released, and
    ''' no row stays active.
    ''' PNL_Designer must hold a UserControl whose type has a public parameterless constructor.
    ''' </summary>
    Private Sub FNC_SET_TMP()

        Dim num As Integer = 0
        Dim targetControl As Control = Nothing

        ' Only the first designer control is read; if PNL_Designer is empty, template keeps its
        ' previous value.
        For Each readCon As Object In PNL_Designer.Controls

            template = CType(readCon, UserControl)

            Exit For

        Next

        ' The rows are copied out first because Clear empties PNL_Row.Controls; each removal
        ' raises ControlRemoved, which detaches their events before they are disposed.
        Dim oldRows As New ArrayList(PNL_Row.Controls)
        PNL_Row.Controls.Clear()
        For Each oldRow As Control In oldRows
            oldRow.Dispose()
        Next
        _activeRow = Nothing

        For num = 0 To _maxMrow - 1

            ' Reflection builds a fresh instance of the template's runtime type, so property
            ' values set on the template instance itself are not carried over.
            targetControl = CType(template.GetType().GetConstructor(System.Type.EmptyTypes).Invoke(Nothing), Control)

            ' The name is assigned before Add so that ControlAdded sees a numeric name and hooks
            ' the row's CellClick and CellTextChanged; the integer num becomes the string "0", "1"
            ' and so on.
            targetControl.Name = num

            PNL_Row.Controls.Add(targetControl)

        Next

    End Sub

#End Region

    '---------------------------------------------------------------------------------------------------

#Region "SUB"

    Public Sub ComboListSet(ByVal index As String, ByVal cellName As String, ByVal table As DataTable, ByVal displayMember As String, ByVal valueMember As String)

        ' Non-numeric indexes are ignored; otherwise the row binds its combo cell to table with
        ' the given display and value members.
        If IsNumeric(index) = False Then
            Exit Sub
        End If

        Dim rw As Row130923B = CType(UTL_Com.FindControl(Me, index), Row130923B)

        rw.FNC_CMB_LST_SET(cellName, table, displayMember, valueMember)

    End Sub

    Public Sub DeleteRow(ByVal index As String)

        PNL_Row.SuspendLayout()

        ' The row is removed while it still has its numeric name, so ControlRemoved detaches its
        ' row events. The rows after it then shift down one name each: of 4 rows, deleting "1"
        ' renames 2 to 1 and 3 to 2, leaving 3 rows. A deleted active row leaves no row active.
        Dim delRow As Row130923B = CType(UTL_Com.FindControl(Me, index), Row130923B)
        If _activeRow Is delRow Then
            _activeRow = Nothing
        End If
        PNL_Row.Controls.Remove(delRow)
        If IsNothing(delRow) = False Then
            delRow.Dispose()
        End If

        ' The loop runs to the old count because _maxMrow drops only afterwards; deleting the last
        ' of 3 rows, "2", gives a loop from 3 to 2, which does nothing.
        For num As Long = CLng(index) + 1 To _maxMrow - 1
            'タブインデックスを変更
            CType(UTL_Com.FindControl(Me, num), Row130923B).TabIndex = num - 1
            'インデックスを変更
            CType(UTL_Com.FindControl(Me, num), Row130923B).Name = num - 1
        Next

        _maxMrow -= 1

        PNL_Row.ResumeLayout()

    End Sub

    Public Sub InsertRow(ByVal index As String)

        Dim num As Integer = 0
        Dim targetControl As Object = Nothing

        PNL_Row.SuspendLayout()

        ' Renaming runs from the last row down so no row takes a name another still holds: with 3
        ' rows and index "1", "2" becomes "3" first, then "1" becomes "2", freeing "1". With index
        ' equal to the row count the loop is empty and the new row goes last.
        For num = _maxMrow - 1 To CInt(index) Step -1
            'タブインデックスを変更
            CType(UTL_Com.FindControl(Me, num), Row130923B).TabIndex = num + 1
            'インデックスを変更
            CType(UTL_Com.FindControl(Me, num), Row130923B).Name = num + 1
        Next

        ' Needs template, so MaxMrow must have been set before a row can be inserted; index must
        ' be a numeric string.
        targetControl = CType(template.GetType().GetConstructor(System.Type.EmptyTypes).Invoke(Nothing), Control)
        targetControl.TabIndex = index
        ' Named before Add so ControlAdded wires its row events; the renamed rows keep the
        ' handlers they got when first added.
        targetControl.Name = index

        ' Add puts the new row at the end of PNL_Row.Controls; the next step moves it to position
        ' index in that collection.
        PNL_Row.Controls.Add(targetControl)
        'リストにOrderBy追加しないと反映されないので
        PNL_Row.Controls.SetChildIndex(CType(UTL_Com.FindControl(Me, index), Row130923B), CType(index, Integer))

        _maxMrow += 1

        PNL_Row.ResumeLayout()


    End Sub

#End Region

    '---------------------------------------------------------------------------------------------------

#Region "Events"

    Public Event CellClick(ByVal activeRow As String, ByVal sender As System.Windows.Forms.Control, ByVal e As System.EventArgs)

#End Region

#Region "Inner Events"

    Private Sub ChildControls_CellTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Only cells of type MelravexNumber trigger a recount; TypeName compares the sender's
        ' class name.
        If TypeName(sender) <> "MelravexNumber" Then
            Exit Sub
        End If

        'レイアウトからサマリ対象数値項目を取得

        Dim summaryCell(0) As Control

        ' A summary cell is a header or footer MelravexNumber with Summary on and a CellMateName
        ' naming the row cell whose values it totals.
        For Each i As Control In PNL_Header.Controls
            If TypeName(i) = "MelravexNumber" Then
                If CType(i, UserControls.MelravexNumber).CellMateName <> "" Then
                    If CType(i, UserControls.MelravexNumber).Summary = True Then
                        ' The array starts with one empty slot; each match fills the last slot and
                        ' grows the array by one, so it ends in an unused Nothing slot that the
                        ' loop below skips. Two matches give an array of three.
                        summaryCell(summaryCell.Length - 1) = i
                        ReDim Preserve summaryCell(summaryCell.Length)
                    End If
                End If
            End If
        Next

        For Each i As Control In PNL_Footer.Controls
            If TypeName(i) = "MelravexNumber" Then
                If CType(i, UserControls.MelravexNumber).CellMateName <> "" Then
                    If CType(i, UserControls.MelravexNumber).Summary = True Then
                        summaryCell(summaryCell.Length - 1) = i
                        ReDim Preserve summaryCell(summaryCell.Length)
                    End If
                End If
            End If
        Next

        Dim num As Integer = 0
        Dim sum As Decimal = 0
        Dim val As String = ""

        ' Every summary cell is recomputed on each change, not just the column that was edited.
        For Each i As Control In summaryCell
            If IsNothing(i) = False Then

                sum = 0

                ' Sums that column over all rows, skipping non-numeric text including "": values
                ' "10", "" and "2.5" give 12.5, then formatted with the cell's DisplayFormat.
                For num = 0 To _maxMrow - 1
                    val = CType(UTL_Com.FindControl(Me, num), Row130923B).FNC_ITM_GET(CType(i, UserControls.MelravexNumber).CellMateName)
                    If IsNumeric(val) = True Then
                        sum += CType(val, Decimal)
                    End If
                Next

                CType(i, UserControls.MelravexNumber).Text = sum.ToString(CType(i, UserControls.MelravexNumber).DisplayFormat)

            End If
        Next

    End Sub

    Private Sub ChildControls_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        If sender Is Nothing Then
            Exit Sub
        End If

        If Not TypeOf sender Is Control Then
            Exit Sub
        End If

        ' Enter is raised on PNL_Row before the row inside it, so when focus comes into the list
        ' _activeRow still holds the previously active row, and FNC_FST_ENT_MROW is called on that
        ' row.
        Dim target As Control = CType(sender, Control)

        'イベントがリストから発生した場合
        If target.Name = "PNL_Row" Then

            '初回
            If IsNothing(_activeRow) = True Then
                ' Before any row has been active there is nothing to redirect focus to.
                Exit Sub
            End If

            '行内最初のセルへ
            CType(_activeRow, Row130923B).FNC_FST_ENT_MROW()
        Else

            '数値判定
            If IsNumeric(target.Name) = True Then
                ' A control with a numeric name is taken as a row and becomes the active row.
                _activeRow = target
            End If
        End If

    End Sub

    Private Sub ChildControls_CellClick(sender As Object, e As EventArgs)
        ' The row name passed is the row last entered, as tracked by ChildControls_Enter.
        RaiseEvent CellClick(_activeRow.Name, CType(sender, Control), e)
    End Sub

    '各イベント設定
    Private Sub ChildControls_ControlAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded

        If IsNothing(e) = True Then
            Exit Sub
        End If

        If IsNothing(e.Control) = True Then
            Exit Sub
        End If

        ' Wiring is recursive: each added control gets this same handler for its own ControlAdded,
        ' so controls added later at any depth are wired too, while children already inside
        ' e.Control when it is added raise nothing here.
        AddHandler e.Control.ControlAdded, AddressOf ChildControls_ControlAdded
        AddHandler e.Control.ControlRemoved, AddressOf ChildControls_ControlRemoved
        AddHandler e.Control.Enter, AddressOf ChildControls_Enter


        '行内のコントロールだった場合
        If IsNumeric(e.Control.Name) = True Then
            ' Any control with a numeric name is cast to Row130923B, so only rows may have numeric
            ' names.
            AddHandler CType(e.Control, Row130923B).CellClick, AddressOf ChildControls_CellClick
            AddHandler CType(e.Control, Row130923B).CellTextChanged, AddressOf ChildControls_CellTextChanged
        End If

    End Sub

    Private Sub ChildControls_ControlRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlRemoved

        If IsNothing(e) = True Then
            Exit Sub
        End If

        If IsNothing(e.Control) = True Then
            Exit Sub
        End If

        ' Undoes ChildControls_ControlAdded; the row events come off only if the control still has
        ' a numeric name at the moment it is removed.
        RemoveHandler e.Control.ControlAdded, AddressOf ChildControls_ControlAdded
        RemoveHandler e.Control.ControlRemoved, AddressOf ChildControls_ControlRemoved
        RemoveHandler e.Control.Enter, AddressOf ChildControls_Enter


        '行内のコントロールだった場合
        If IsNumeric(e.Control.Name) = True Then
            RemoveHandler CType(e.Control, Row130923B).CellClick, AddressOf ChildControls_CellClick
            RemoveHandler CType(e.Control, Row130923B).CellTextChanged, AddressOf ChildControls_CellTextChanged
        End If

    End Sub

#End Region

End Class
