' Combo box with the same Enter/Up/Down focus navigation as the other controls, plus optional
' select-all on entry. OnEnter selects the text. When focus arrives by a mouse click, the
' following mouse-down would place the caret and drop that selection, so mFlag marks that case and
' OnMouseDown selects everything again once and clears the flag.
Imports System.ComponentModel

Namespace UserControls
Public Class UcCombo
    Inherits System.Windows.Forms.ComboBox

    Private _highlightText As Boolean = True
    Private _initialValue As String = ""

    <DefaultValue(True)> _
    Public Property HighlightText() As Boolean
        Get
            Return Me._highlightText
        End Get
        Set(ByVal value As Boolean)
            Me._highlightText = value
        End Set
    End Property

    <DefaultValue("")> _
    Public Property InitialValue() As String
        Get
            Return Me._initialValue
        End Get
        Set(ByVal value As String)
            Me._initialValue = value
        End Set
    End Property

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)

        ' Skips navigation if a subscribed KeyDown handler has already set Handled.
        If e.Handled() Then
            Exit Sub
        End If

        Select Case e.KeyCode
            Case Keys.Return
                If Control.ModifierKeys = Keys.Shift Then
                    Me.TopLevelControl.SelectNextControl(Me, False, True, True, True)
                    e.Handled() = True
                Else
                    Me.TopLevelControl.SelectNextControl(Me, True, True, True, True)
                    e.Handled() = True
                End If

            Case Keys.Up
                Me.TopLevelControl.SelectNextControl(Me, False, True, True, True)
                e.Handled() = True
                e.Handled() = True

            Case Keys.Down
                Me.TopLevelControl.SelectNextControl(Me, True, True, True, True)
                e.Handled() = True

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Set only in OnEnter while a mouse button is down and consumed by the next OnMouseDown.
    ''' </summary>
    Private mFlag As Boolean = False

    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        MyBase.OnEnter(e)
        If _highlightText Then
            Me.Focus()
            Me.SelectAll()
            ' No button pressed means the control was entered from the keyboard (e.g. Tab), so the
            ' selection made above stays and no flag is needed.
            If Control.MouseButtons = MouseButtons.None Then
            Else
                mFlag = True
            End If
        End If
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        If _highlightText Then
            If mFlag Then
                Me.SelectAll()
                mFlag = False
            End If
        End If
    End Sub
    
End Class
End Namespace
