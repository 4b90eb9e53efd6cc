Imports System.Reflection

''' <summary>
''' Opens TestControl's Form1 as the program does and reaches its controls by name.
''' </summary>
Friend Module FormHelper

    Function OpenForm1() As TestControl.Form1
        Dim form As New TestControl.Form1
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>Each name is looked for anywhere below the control found before it.</summary>
    Function Find(Of T As Control)(ByVal parent As Control, ByVal ParamArray path As String()) As T
        Dim ctl As Control = parent
        For Each name As String In path
            ctl = ctl.Controls.Find(name, True)(0)
        Next
        Return DirectCast(ctl, T)
    End Function

    Sub Click(ByVal form As Control, ByVal ParamArray path As String())
        Find(Of Button)(form, path).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Calls a protected member as Windows Forms does when the user acts.</summary>
    Function Raise(ByVal ctl As Control, ByVal member As String, ByVal ParamArray args As Object()) As Object
        Dim result As Object = ctl.GetType().GetMethod(member, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctl, args)
        Application.DoEvents()
        Return result
    End Function

    ''' <summary>Focus moved to the control, with what that raises handled.</summary>
    Sub Enter(ByVal ctl As Control)
        ctl.Focus()
        Application.DoEvents()
    End Sub

    Sub Press(ByVal ctl As Control, ByVal key As Keys)
        Raise(ctl, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    ''' <summary>A typed character, as WM_CHAR brings it.</summary>
    Sub Type(ByVal ctl As Control, ByVal text As String)
        For Each ch As Char In text
            Raise(ctl, "WndProc", Message.Create(ctl.Handle, &H102, New IntPtr(AscW(ch)), IntPtr.Zero))
        Next
    End Sub

    Function Focused(ByVal form As Form) As Control
        Dim ctl As Control = form.ActiveControl
        While TypeOf ctl Is ContainerControl AndAlso DirectCast(ctl, ContainerControl).ActiveControl IsNot Nothing
            ctl = DirectCast(ctl, ContainerControl).ActiveControl
        End While
        Return ctl
    End Function

End Module
