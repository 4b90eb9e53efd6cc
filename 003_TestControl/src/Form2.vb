''' <summary>
''' ファンクションキーサンプル画面
''' </summary>
Public Class Form2

    ''' <summary>
    ''' 押されたファンクションキーを表示する
    ''' </summary>
    Private Sub UcFunctionKey1_FunctionKeyDown(ByVal keyCode As String) Handles UcFunctionKey1.FunctionKeyDown
        Label1.Text = keyCode
    End Sub

End Class
