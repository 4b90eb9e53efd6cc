' Numeric-entry text box built on UcTextBox: it filters typed characters and pasted text against
' PermitChars, rejects non-numeric text when focus leaves, and reformats accepted text with
' DisplayFormat. Typed characters are caught as WM_CHAR in WndProc and passed to OnChar, which can
' suppress them. Pastes arrive either as WM_PASTE or as Ctrl+V in ProcessCmdKey, and both go
' through OnPaste and GetPermitedString. The constructor fills PermitChars with digits, minus and
' dot, so filtering is on by default.
Option Explicit On
Option Infer Off

Imports System.Windows.Forms
Imports System.ComponentModel

Namespace UserControls
Public Class UcNumber
    Inherits UcTextBox
    ''' <summary>
    ''' Format string passed to Decimal.ToString in OnValidated; the empty default gives the plain
    ''' decimal form.
    ''' </summary>
    Private _displayFormat As String = ""
    <DefaultValue("")> _
    Public Property DisplayFormat() As String

        Get
            Return _displayFormat
        End Get
        Set(ByVal value As String)
            _displayFormat = value
        End Set
    End Property

    ''' <summary>
    ''' フォーカスが外れた場合
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnValidating(e)
        ' Empty text is allowed. Any other non-numeric text cancels validation, which keeps focus
        ' here, and the box is cleared so the user must type again.
        If Not IsNumeric(Me.Text) AndAlso Me.Text <> "" Then
            e.Cancel = True
            Me.Text = ""
        End If
    End Sub

    Protected Overrides Sub OnValidated(ByVal e As System.EventArgs)

        MyBase.OnValidated(e)
        If Me.Text <> "" Then
            ' Runs only after validation passed, so the text is numeric; for example "1234.5" with
            ' format "N2" becomes "1,234.50" under an en-US culture.
            Me.Text = CDec(Me.Text).ToString(_displayFormat)
        End If

    End Sub

    Private _PermitChars() As Char

#Region " パブリック プロパティ "

    ''' <summary>
    ''' 許容文字配列を取得または設定します
    ''' </summary>
    Public Property PermitChars() As Char()
        Get
            Return _PermitChars
        End Get
        Set(ByVal value As Char())
            _PermitChars = value
        End Set
    End Property

#End Region

#Region " オーバーライド メソッド "

    ''' <summary>
    ''' Windows メッセージを処理します
    ''' </summary>
    ''' <param name="m">処理するメッセージ</param>
    Protected Overrides Sub WndProc(ByRef m As Message)

        Select Case m.Msg

            Case &H102I
                ' For WM_CHAR, WParam holds the character code. Returning when Handled skips
                ' MyBase.WndProc, so the native edit never receives the character.
                Dim e As KeyPressEventArgs = _
                    New KeyPressEventArgs(ChrW(m.WParam.ToInt32()))
                Me.OnChar(e)
                If e.Handled Then Return

            ' WM_PASTE is taken over only when a non-empty PermitChars is set; otherwise the
            ' native paste runs unfiltered.
            Case &H302I
                If Me.PermitChars IsNot Nothing AndAlso 0 < Me.PermitChars.Length Then
                    Me.OnPaste(New EventArgs())
                    Return
                End If

        End Select

        MyBase.WndProc(m)

    End Sub

    ''' <summary>
    ''' Ctrl+V を WM_PASTE と同じ貼り付け処理に渡します（WM_PASTE を送らずに貼り付けるテキストボックス用）
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean

        ' Ctrl+V goes to the same OnPaste as WM_PASTE, and returning True marks the key as
        ' consumed.
        If keyData = (Keys.Control Or Keys.V) _
            AndAlso Me.PermitChars IsNot Nothing AndAlso 0 < Me.PermitChars.Length Then
            Me.OnPaste(New EventArgs())
            Return True
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)

    End Function

#End Region

#Region " イベント処理 "

    ''' <summary>
    ''' 文字キーが押された時の処理を行います
    ''' </summary>
    ''' <param name="e">イベントデータ</param>
    Protected Overridable Sub OnChar(ByVal e As KeyPressEventArgs)

        'BSやDELの許可
        If Char.IsControl(e.KeyChar) Then Return

        '小数点が1つだけ許可
        If e.KeyChar = "." Then

            ' A dot is refused when the current Text already contains one, so at most one decimal
            ' point can be typed.
            If Me.Text.IndexOf("."c) <> -1 Then
                e.Handled = True
            End If

        End If
        '数値以外のキーの入力を禁止（PermitChars 未設定時は WM_PASTE と同じく制限なし）
        If Me.PermitChars IsNot Nothing AndAlso Not HasPermitChars(e.KeyChar(), Me.PermitChars) Then
            e.Handled = True
        End If


    End Sub

    ''' <summary>
    ''' クリップボードの文字列が貼り付けられた時の処理を行います
    ''' </summary>
    ''' <param name="e">イベントデータ</param>
    Protected Overridable Sub OnPaste(ByVal e As EventArgs)

        ' TryCast yields Nothing when the clipboard holds no text, and then nothing is pasted.
        Dim strClipBoard As String = _
            TryCast(Clipboard.GetDataObject().GetData(DataFormats.Text), String)

        If strClipBoard IsNot Nothing Then
            ' Replaces the selection, or inserts at the caret, with only the permitted characters;
            ' for example "12a-3" becomes "12-3".
            Me.SelectedText = _
                GetPermitedString(strClipBoard, Me.PermitChars)
        End If

    End Sub

#End Region

#Region " プライベート メソッド "

    ''' <summary>
    ''' チェック対象文字列が許容文字のいずれかに該当するか返します
    ''' </summary>
    ''' <param name="chTarget">チェック対象文字列</param>
    ''' <param name="chPermits">許容文字配列</param>
    ''' <returns>該当する場合 True 、該当しない場合 False</returns>
    Private Shared Function HasPermitChars(ByVal chTarget As Char, _
        ByVal chPermits As Char()) As Boolean

        ' Linear scan of the permitted array, twelve entries with the constructor default.
        For Each ch As Char In chPermits
            If chTarget = ch Then Return True
        Next
        Return False

    End Function

    ''' <summary>
    ''' 文字列から許容文字以外を除去して返します
    ''' </summary>
    ''' <param name="stTarget">対象文字列</param>
    ''' <param name="chPermits">許容文字配列</param>
    ''' <returns>許容文字以外を除去した文字列</returns>
    Private Shared Function GetPermitedString(ByVal stTarget As String, _
        ByVal chPermits As Char()) As String

        Dim stPermited As String = String.Empty
        For Each ch As Char In stTarget
            ' Characters outside the set are dropped and order is kept; an empty result inserts
            ' nothing.
            If HasPermitChars(ch, chPermits) Then stPermited += ch
        Next
        Return stPermited

    End Function

#End Region

    Public Sub New()
        ' Default set: the ten digits plus "-" and ".".
        Me.PermitChars = New Char(11) {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "-", "."}
        ' Numbers are shown right-aligned.
        MyBase.TextAlign = HorizontalAlignment.Right
    End Sub

End Class
End Namespace
