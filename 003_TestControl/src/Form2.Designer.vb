<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.UcFunctionKey1 = New UserControls.UcFunctionKey()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'UcFunctionKey1
        '
        Me.UcFunctionKey1.AutoSize = True
        Me.UcFunctionKey1.Location = New System.Drawing.Point(12, 12)
        Me.UcFunctionKey1.Name = "UcFunctionKey1"
        Me.UcFunctionKey1.Size = New System.Drawing.Size(471, 63)
        Me.UcFunctionKey1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(20, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(495, 121)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.UcFunctionKey1)
        Me.Name = "Form2"
        Me.Text = "FunctionKeyサンプル"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UcFunctionKey1 As UserControls.UcFunctionKey
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
