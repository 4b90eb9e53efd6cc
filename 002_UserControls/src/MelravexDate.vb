Imports System.Windows.Forms

Namespace UserControls
Public Class MelravexDate : Inherits UcDate
    '----------------------------------------------------------------------------------------------------
    'Need to set 'crlkProperty' determine whether in tab'

    'ONLY need to set one, cause both of them will work in the VM
    '----------------------------------------------------------------------------------------------------
    Private Sub FNC_SEL_PRE_CTL()
        'IN VM
        If TypeName(TopLevelControl.GetNextControl(Me, False)) = "RowTest" Then
            ' A RowTest just before this field marks a row; what precedes RowTest decides how far
            ' back focus goes.
            If TopLevelControl.GetNextControl(TopLevelControl.GetNextControl(Me, False), False).Name = "PNL_Row" Then
                ' Selection starts before the control preceding PNL_Row, so both RowTest and
                ' PNL_Row are skipped.
                TopLevelControl.SelectNextControl(TopLevelControl.GetNextControl(TopLevelControl.GetNextControl(TopLevelControl.GetNextControl(Me, False), False), False), False, True, True, True)
            Else
                TopLevelControl.SelectNextControl(TopLevelControl.GetNextControl(Me, False), False, True, True, True)
            End If
        Else
            'HERE NOT IN VM
            TopLevelControl.SelectNextControl(Me, False, True, True, True)
        End If
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.Handled Then Exit Sub
        Select Case e.KeyCode
            ' Only Shift alone qualifies; any other modifier falls through to base handling.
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
End Class
End Namespace
