' Check box that moves focus through the tab order on Enter (backward with Shift) and on the
' Up/Down arrows, wrapping at the ends. A string InitialValue is stored for outside code but is
' not read here.
Imports System.ComponentModel

Namespace UserControls
Public Class UcCheckBox
    Inherits System.Windows.Forms.CheckBox

    Private _initialValue As String = ""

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

        ' KeyDown handlers run inside MyBase.OnKeyDown, so a handler that sets Handled suppresses
        ' the navigation.
        If e.Handled Then
            Exit Sub
        End If

        Select Case e.KeyCode
            Case Keys.Return
                ' Only Shift alone counts, and any other modifier mix moves forward.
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
   
End Class
End Namespace
