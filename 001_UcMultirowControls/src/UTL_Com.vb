''' <summary>
''' Searches a control's descendants depth-first for one whose Name matches, returning the first
''' match or Nothing.
''' </summary>
Public Class UTL_Com
    Public Shared Function FindControl(ByVal hParent As Windows.Forms.Control, ByVal stName As String) As Windows.Forms.Control
        Dim hcontrol As Windows.Forms.Control
        For Each hcontrol In hParent.Controls
            If hcontrol.HasChildren = True Then
                ' Children are searched before this control's own name, so a nested match wins
                ' over a same-named container.
                Dim hctlFind As Windows.Forms.Control = FindControl(hcontrol, stName)
                If hctlFind Is Nothing = False Then Return hctlFind
            End If
            If hcontrol.Name = stName Then Return hcontrol
        Next
        Return Nothing
    End Function
End Class
