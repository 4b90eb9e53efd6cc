' Makes a button behave like a form field for keyboard navigation. Enter and the Up/Down arrows
' move focus through the tab order instead of being taken by the button, and Space clicks it.
' OnPreviewKeyDown must first mark these keys as input keys, or they never reach OnKeyDown.
Imports System.ComponentModel

Namespace UserControls
Public Class UcButton
    Inherits System.Windows.Forms.Button

    Private _occurKeyDownEvent As Boolean = True

    <DefaultValue(True)> _
    Public Property OccurKeyDownEvent() As Boolean
        Get
            Return Me._occurKeyDownEvent
        End Get
        Set(ByVal value As Boolean)
            Me._occurKeyDownEvent = value
        End Set
    End Property


    Protected Overrides Sub OnPreviewKeyDown(ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        MyBase.OnPreviewKeyDown(e)
        Select Case e.KeyCode
            Case Keys.Return, Keys.Left, Keys.Up, Keys.Right, Keys.Down
                If _occurKeyDownEvent Then e.IsInputKey = True
        End Select
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)

        ' Skips navigation when a KeyDown handler on the form has already set Handled.
        If e.Handled Then
            Exit Sub
        End If

        Select Case e.KeyCode
            Case Keys.Return
                ' This is an exact comparison, so only Shift alone goes backward and
                ' Shift+Ctrl+Enter moves forward.
                If Control.ModifierKeys = Keys.Shift Then
                    ' Arguments are backward, tab-stop controls only, include nested children, and
                    ' wrap around at the ends.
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

            Case Keys.Space
                Me.PerformClick()

            Case Else

        End Select

    End Sub

End Class
End Namespace
