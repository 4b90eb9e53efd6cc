' Masked text box that moves focus with Enter, Shift+Enter, Up and Down, and, when HighlightText
' is on, selects all its text on entering. If focus arrives with a mouse press, OnEnter sets mFlag
' so the following OnMouseDown selects everything again once and clears the flag, keeping the
' click from leaving only a caret.
Imports System.ComponentModel

Namespace UserControls
Public Class UcMaskedTextBox
    Inherits System.Windows.Forms.MaskedTextBox

    Public Sub New()
        ' Bool設定
        _highlightText = True
        _initialValue = ""

    End Sub

#Region "自定屬性"
    ' *****************************************************************************
    ' 自定屬性
    ' *****************************************************************************
    Private _highlightText As Boolean
    <DefaultValue(True)> _
    Public Property HighlightText() As Boolean
        Get
            Return _highlightText
        End Get
        Set(ByVal value As Boolean)
            _highlightText = value
        End Set
    End Property

    Private _initialValue As String
    <DefaultValue("")> _
    Public Property InitialValue() As String
        Get
            Return _initialValue
        End Get
        Set(ByVal value As String)
            _initialValue = value
        End Set
    End Property

#End Region

#Region "原生事件"
    ' *****************************************************************************
    ' 原生事件
    ' *****************************************************************************
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)
        ' A base handler or KeyDown subscriber that sets Handled skips the navigation below.
        If e.Handled = True Then Return

        Select Case e.KeyCode
            Case Keys.Return
                ' Exact comparison: Shift with Ctrl or Alt also held goes forward instead.
                If Control.ModifierKeys = Keys.Shift Then
                    ' Arguments: backward, tab stops only, into nested containers, wrap from first
                    ' to last.
                    Me.TopLevelControl.SelectNextControl(Me, False, True, True, True)
                    e.Handled = True
                Else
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

        End Select

    End Sub

    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        MyBase.OnEnter(e)
        If _highlightText Then
            Focus()
            SelectAll()
            ' MouseButtons is the current button state, so a set bit here means the focus came
            ' with a mouse press.
            If MouseButtons <> Windows.Forms.MouseButtons.None Then mFlag = True
        End If
    End Sub

    ''' <summary>
    ''' Set only by OnEnter and cleared by the first OnMouseDown after it.
    ''' </summary>
    Private mFlag As Boolean = False

    Protected Overrides Sub OnMouseDown(e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        If _highlightText Then
            If mFlag Then
                SelectAll()
                mFlag = False
            End If
        End If
    End Sub

#End Region


End Class
End Namespace
