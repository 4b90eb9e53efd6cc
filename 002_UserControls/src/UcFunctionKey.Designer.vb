Namespace UserControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcFunctionKey
    Inherits System.Windows.Forms.UserControl

    'UserControl 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.F01 = New UcButton()
        Me.PNL1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.F02 = New UcButton()
        Me.F03 = New UcButton()
        Me.F04 = New UcButton()
        Me.PNL2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.F05 = New UcButton()
        Me.F06 = New UcButton()
        Me.F07 = New UcButton()
        Me.F08 = New UcButton()
        Me.PNL3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.F09 = New UcButton()
        Me.F10 = New UcButton()
        Me.F11 = New UcButton()
        Me.F12 = New UcButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PNL1.SuspendLayout()
        Me.PNL2.SuspendLayout()
        Me.PNL3.SuspendLayout()
        Me.SuspendLayout()
        '
        'F01
        '
        Me.F01.Location = New System.Drawing.Point(0, 3)
        Me.F01.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.F01.Name = "F01"
        Me.F01.Size = New System.Drawing.Size(35, 35)
        Me.F01.TabIndex = 0
        Me.F01.Text = "F01"
        Me.F01.UseVisualStyleBackColor = True
        '
        'PNL1
        '
        Me.PNL1.AutoScroll = True
        Me.PNL1.Controls.Add(Me.F01)
        Me.PNL1.Controls.Add(Me.F02)
        Me.PNL1.Controls.Add(Me.F03)
        Me.PNL1.Controls.Add(Me.F04)
        Me.PNL1.Location = New System.Drawing.Point(8, 8)
        Me.PNL1.Name = "PNL1"
        Me.PNL1.Size = New System.Drawing.Size(148, 50)
        Me.PNL1.TabIndex = 3
        Me.PNL1.WrapContents = False
        '
        'F02
        '
        Me.F02.Location = New System.Drawing.Point(35, 3)
        Me.F02.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.F02.Name = "F02"
        Me.F02.Size = New System.Drawing.Size(35, 35)
        Me.F02.TabIndex = 1
        Me.F02.Text = "F02"
        Me.F02.UseVisualStyleBackColor = True
        '
        'F03
        '
        Me.F03.Location = New System.Drawing.Point(70, 3)
        Me.F03.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.F03.Name = "F03"
        Me.F03.Size = New System.Drawing.Size(35, 35)
        Me.F03.TabIndex = 4
        Me.F03.Text = "F03"
        Me.F03.UseVisualStyleBackColor = True
        '
        'F04
        '
        Me.F04.Location = New System.Drawing.Point(105, 3)
        Me.F04.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.F04.Name = "F04"
        Me.F04.Size = New System.Drawing.Size(35, 35)
        Me.F04.TabIndex = 5
        Me.F04.Text = "F04"
        Me.F04.UseVisualStyleBackColor = True
        '
        'PNL2
        '
        Me.PNL2.AutoScroll = True
        Me.PNL2.Controls.Add(Me.F05)
        Me.PNL2.Controls.Add(Me.F06)
        Me.PNL2.Controls.Add(Me.F07)
        Me.PNL2.Controls.Add(Me.F08)
        Me.PNL2.Location = New System.Drawing.Point(162, 8)
        Me.PNL2.Name = "PNL2"
        Me.PNL2.Size = New System.Drawing.Size(148, 50)
        Me.PNL2.TabIndex = 4
        Me.PNL2.WrapContents = False
        '
        'F05
        '
        Me.F05.Location = New System.Drawing.Point(0, 3)
        Me.F05.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.F05.Name = "F05"
        Me.F05.Size = New System.Drawing.Size(35, 35)
        Me.F05.TabIndex = 0
        Me.F05.Text = "F05"
        Me.F05.UseVisualStyleBackColor = True
        '
        'F06
        '
        Me.F06.Location = New System.Drawing.Point(35, 3)
        Me.F06.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.F06.Name = "F06"
        Me.F06.Size = New System.Drawing.Size(35, 35)
        Me.F06.TabIndex = 1
        Me.F06.Text = "F06"
        Me.F06.UseVisualStyleBackColor = True
        '
        'F07
        '
        Me.F07.Location = New System.Drawing.Point(70, 3)
        Me.F07.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.F07.Name = "F07"
        Me.F07.Size = New System.Drawing.Size(35, 35)
        Me.F07.TabIndex = 4
        Me.F07.Text = "F07"
        Me.F07.UseVisualStyleBackColor = True
        '
        'F08
        '
        Me.F08.Location = New System.Drawing.Point(105, 3)
        Me.F08.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.F08.Name = "F08"
        Me.F08.Size = New System.Drawing.Size(35, 35)
        Me.F08.TabIndex = 5
        Me.F08.Text = "F08"
        Me.F08.UseVisualStyleBackColor = True
        '
        'PNL3
        '
        Me.PNL3.AutoScroll = True
        Me.PNL3.Controls.Add(Me.F09)
        Me.PNL3.Controls.Add(Me.F10)
        Me.PNL3.Controls.Add(Me.F11)
        Me.PNL3.Controls.Add(Me.F12)
        Me.PNL3.Location = New System.Drawing.Point(316, 8)
        Me.PNL3.Name = "PNL3"
        Me.PNL3.Size = New System.Drawing.Size(148, 50)
        Me.PNL3.TabIndex = 5
        Me.PNL3.WrapContents = False
        '
        'F09
        '
        Me.F09.Location = New System.Drawing.Point(0, 3)
        Me.F09.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.F09.Name = "F09"
        Me.F09.Size = New System.Drawing.Size(35, 35)
        Me.F09.TabIndex = 0
        Me.F09.Text = "F09"
        Me.F09.UseVisualStyleBackColor = True
        '
        'F10
        '
        Me.F10.Location = New System.Drawing.Point(35, 3)
        Me.F10.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.F10.Name = "F10"
        Me.F10.Size = New System.Drawing.Size(35, 35)
        Me.F10.TabIndex = 1
        Me.F10.Text = "F10"
        Me.F10.UseVisualStyleBackColor = True
        '
        'F11
        '
        Me.F11.Location = New System.Drawing.Point(70, 3)
        Me.F11.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.F11.Name = "F11"
        Me.F11.Size = New System.Drawing.Size(35, 35)
        Me.F11.TabIndex = 4
        Me.F11.Text = "F11"
        Me.F11.UseVisualStyleBackColor = True
        '
        'F12
        '
        Me.F12.Location = New System.Drawing.Point(105, 3)
        Me.F12.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.F12.Name = "F12"
        Me.F12.Size = New System.Drawing.Size(35, 35)
        Me.F12.TabIndex = 5
        Me.F12.Text = "F12"
        Me.F12.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'UcFunctionKey
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PNL3)
        Me.Controls.Add(Me.PNL2)
        Me.Controls.Add(Me.PNL1)
        Me.Name = "UcFunctionKey"
        Me.Size = New System.Drawing.Size(471, 63)
        Me.PNL1.ResumeLayout(False)
        Me.PNL2.ResumeLayout(False)
        Me.PNL3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents F01 As UcButton
    Friend WithEvents PNL1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents F02 As UcButton
    Friend WithEvents F03 As UcButton
    Friend WithEvents F04 As UcButton
    Friend WithEvents PNL2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents F05 As UcButton
    Friend WithEvents F06 As UcButton
    Friend WithEvents F07 As UcButton
    Friend WithEvents F08 As UcButton
    Friend WithEvents PNL3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents F09 As UcButton
    Friend WithEvents F10 As UcButton
    Friend WithEvents F11 As UcButton
    Friend WithEvents F12 As UcButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
End Namespace
