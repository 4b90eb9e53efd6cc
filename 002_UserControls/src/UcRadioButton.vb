' Radio button that carries an InitialValue string for form clearing and moves focus through the
' top-level control's tab order on Enter, Shift+Enter, Up and Down, in the same way UcTextBox
' does.
Option Infer Off
Option Explicit On

Imports System.Windows.Forms
Imports System.ComponentModel

Namespace UserControls
Public Class UcRadioButton
    Inherits RadioButton


#Region " Public Property "
    Private _initialValue As String = ""

    ''' <summary>
    ''' フォームのクリア時にセットする値を設定します
    ''' </summary>
    ''' <value>The InitialValue.</value>
    ''' <returns>The InitialValue</returns>
    ''' <remarks></remarks>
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

#Region "Overrides KeyDown"
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)

        ' Keys that an earlier KeyDown handler has already consumed are left alone.
        If e.Handled Then Exit Sub

        Select Case e.KeyCode
            Case Keys.Enter
                ' This is an exact match, so Shift must be the only modifier held;
                ' Ctrl+Shift+Enter moves forward.
                If Control.ModifierKeys = Keys.Shift Then
                    ' The arguments mean backward, tab stops only, nested controls included, and
                    ' wrap around at the ends.
                    TopLevelControl.SelectNextControl(Me, False, True, True, True)
                    e.Handled = True
                Else
                    TopLevelControl.SelectNextControl(Me, True, True, True, True)
                    e.Handled = True
                End If
            Case Keys.Up
                ' Up moves backward and Down moves forward in the tab order of the whole top-level
                ' control.
                TopLevelControl.SelectNextControl(Me, False, True, True, True)
                e.Handled = True
                e.Handled = True
            Case Keys.Down
                TopLevelControl.SelectNextControl(Me, True, True, True, True)
                e.Handled = True
            Case Else
                'Do Nothing
        End Select

    End Sub
#End Region

End Class
End Namespace
