' Masked text box that empties its text during validation whenever IsDate rejects the current
' text.
Namespace UserControls
Public Class UcDate
    Inherits UserControls.UcMaskedTextBox

    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnValidating(e)
        If IsDate(Me.Text) = False Then
            Me.Text = ""
        End If
    End Sub
End Class
End Namespace
