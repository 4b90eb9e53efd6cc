Imports System.Windows.Forms

Namespace UserControls
Public Class MelravexRadioButton : Inherits UcRadioButton

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' An already handled key is neither navigated nor passed on.
        If e.Handled Then Exit Sub
        Select Case e.KeyCode
            Case Keys.Enter
                'Shift enter, move to pre control
                If ModifierKeys <> Keys.Shift Then GoTo EndHere
                FNC_SEL_PRE_CTL()
                e.Handled = True
            Case Keys.Up
                FNC_SEL_PRE_CTL()
                e.Handled = True
            Case Else
EndHere:
                MyBase.OnKeyDown(e)
        End Select

    End Sub

    ' Focus goes back from the radio button's container (GroupBox or Panel).
    Private Sub FNC_SEL_PRE_CTL()
        Call New UTL_Melravex().FNC_SEL_PRE_CTL(Me)
    End Sub

End Class
End Namespace
