' TextBox base for the numeric box. Every assignment to Text is normalized: Nothing becomes empty,
' carriage returns are removed unless AllowNewlineCharacter is set, and the value is cut to
' MaxLength. Enter, Shift+Enter, Up and Down move focus through the top-level control's tab order.
' When HighlightText is on, entering the box selects all its text. mFlag carries a focus-by-click
' across from OnEnter to OnMouseDown so the selection survives that click.
Option Infer Off
Option Explicit On

Imports System.Windows.Forms
Imports System.ComponentModel

Namespace UserControls
Public Class UcTextBox
    Inherits TextBox
    ''' <summary>
    ''' Return Key Off
    ''' </summary>
    ''' <remarks></remarks>
    Private _allowNewlineCharacter As Boolean = False

    ''' <summary>
    ''' Get Focus all Highlight Text
    ''' </summary>
    ''' <remarks></remarks>
    Private _highlightText As Boolean = True

    ''' <summary>
    ''' フォームのクリア時にセットする値を設定します
    ''' </summary>
    ''' <remarks></remarks>
    Private _initialValue As String = ""


#Region " Text モファティ "

    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal value As String)
            ' Nothing clears the box, as in a plain TextBox.
            If IsNothing(value) Then value = ""
            ' Only CR is removed, so "a" & vbCrLf & "b" becomes "a" & vbLf & "b".
            If Me._allowNewlineCharacter = False Then
                value = value.Replace(vbCr, "")
            End If
            ' Text is cut to MaxLength characters; with MaxLength 5, "123456" is stored as
            ' "12345".
            If value.Length < Me.MaxLength Then
                MyBase.Text = value
            Else
                MyBase.Text = value.Substring(0, Me.MaxLength)
            End If
        End Set
    End Property

#End Region

#Region "Public Property"

    ''' <summary>
    ''' Set Allow NewLine Character.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    ''' <returns>true(AllowExists) / False(UnAllow)</returns>
    <DefaultValue(False)> _
    Public Property AllowNewlineCharacter() As Boolean
        Get
            Return Me._allowNewlineCharacter
        End Get
        Set(ByVal value As Boolean)
            Me._allowNewlineCharacter = value
        End Set
    End Property

    ''' <summary>
    ''' Get Focus all Highlight Text
    ''' </summary>
    ''' <remarks></remarks>
    <DefaultValue(True)> _
    Public Property HighlightText() As Boolean
        Get
            Return Me._highlightText
        End Get
        Set(ByVal value As Boolean)
            Me._highlightText = value
        End Set
    End Property

    ''' <summary>
    ''' フォームのクリア時にセットする値を設定します
    ''' </summary>
    ''' <remarks></remarks>
    <DefaultValue("")> _
    Public Property InitialValue() As String
        Get
            Return Me._initialValue
        End Get
        Set(ByVal value As String)
            Me._initialValue = value
        End Set
    End Property
#End Region

#Region "Overrides KeyDown"
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)

        If e.Handled Then Exit Sub

        Select Case e.KeyCode
            Case Keys.Enter
                ' Shift must be the only modifier held for Enter to move backward.
                If Control.ModifierKeys = Keys.Shift Then
                    Me.TopLevelControl.SelectNextControl(Me, False, True, True, True)
                    e.Handled = True
                Else
                    ' Focus moves forward among tab stops, into nested controls, and wraps around
                    ' at the end.
                    Me.TopLevelControl.SelectNextControl(Me, True, True, True, True)
                    e.Handled = True
                End If
            Case Keys.Up
                Me.TopLevelControl.SelectNextControl(Me, False, True, True, True)
                e.Handled = True
                e.Handled = True
            Case Keys.Down
                Me.TopLevelControl.SelectNextControl(Me, True, True, True, True)
                e.Handled = True
            Case Else
                'Do Nothing
        End Select

    End Sub
#End Region

#Region "Overrides OnEnter"
    ''' <summary>
    ''' Set when focus arrived while a mouse button was down, so that the following MouseDown can
    ''' select the text again once.
    ''' </summary>
    Private mFlag As Boolean = False

    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        MyBase.OnEnter(e)

        If _highlightText = True Then
            Me.SelectAll()
            'ボタン押下時
            If MouseButtons <> Windows.Forms.MouseButtons.None Then
                mFlag = True
            End If
        End If

    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        If _highlightText = True Then
            If mFlag Then
                Me.SelectAll()
                ' The flag is cleared so that later clicks inside the focused box place the caret
                ' normally.
                mFlag = False
            End If
        End If
    End Sub

#End Region

End Class
End Namespace
