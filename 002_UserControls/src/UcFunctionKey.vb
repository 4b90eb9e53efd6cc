' Turns function keys into FunctionKeyDown events carrying a code from "F01" to "F12", from two
' sources: a timer tick that polls the keyboard through GetAsyncKeyState, and clicks on the
' buttons F01 to F12, which pass their own Name.
Namespace UserControls
Public Class UcFunctionKey
#Region "OCX 事件處理"

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' A negative result means the key is down now; the ElseIf chain reports only the lowest
        ' pressed key per tick, and a held key fires again on each tick.
        If GetAsyncKeyState(Keys.F1) < 0 Then : RaiseEvent FunctionKeyDown("F01")
        ElseIf GetAsyncKeyState(Keys.F2) < 0 Then : RaiseEvent FunctionKeyDown("F02")
        ElseIf GetAsyncKeyState(Keys.F3) < 0 Then : RaiseEvent FunctionKeyDown("F03")
        ElseIf GetAsyncKeyState(Keys.F4) < 0 Then : RaiseEvent FunctionKeyDown("F04")
        ElseIf GetAsyncKeyState(Keys.F5) < 0 Then : RaiseEvent FunctionKeyDown("F05")
        ElseIf GetAsyncKeyState(Keys.F6) < 0 Then : RaiseEvent FunctionKeyDown("F06")
        ElseIf GetAsyncKeyState(Keys.F7) < 0 Then : RaiseEvent FunctionKeyDown("F07")
        ElseIf GetAsyncKeyState(Keys.F8) < 0 Then : RaiseEvent FunctionKeyDown("F08")
        ElseIf GetAsyncKeyState(Keys.F9) < 0 Then : RaiseEvent FunctionKeyDown("F09")
        ElseIf GetAsyncKeyState(Keys.F10) < 0 Then : RaiseEvent FunctionKeyDown("F10")
        ElseIf GetAsyncKeyState(Keys.F11) < 0 Then : RaiseEvent FunctionKeyDown("F11")
        ElseIf GetAsyncKeyState(Keys.F12) < 0 Then : RaiseEvent FunctionKeyDown("F12")
        End If
    End Sub

    Private Declare Function GetAsyncKeyState Lib "user32.dll" (ByVal vKey As Integer) As Integer

#End Region

#Region "自訂事件"
    Public Event FunctionKeyDown(ByVal keyCode As String)

#End Region

    Private Sub BTN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles F01.Click, F02.Click, F03.Click, F04.Click, F05.Click, F06.Click, F07.Click, F08.Click, F09.Click, F10.Click, F11.Click, F12.Click
        ' The raised code is the button's Name, so names must stay "F01" to "F12" to match the
        ' timer codes.
        RaiseEvent FunctionKeyDown(DirectCast(sender, Button).Name)
    End Sub


End Class
End Namespace
