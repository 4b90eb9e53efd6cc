<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcMultirow130923
    Inherits System.Windows.Forms.UserControl

    'UserControl은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PNL_Row = New System.Windows.Forms.FlowLayoutPanel()
        Me.PNL_Header = New System.Windows.Forms.FlowLayoutPanel()
        Me.PNL_Footer = New System.Windows.Forms.FlowLayoutPanel()
        Me.SuspendLayout()
        '
        'PNL_Row
        '
        Me.PNL_Row.AutoScroll = True
        Me.PNL_Row.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PNL_Row.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.PNL_Row.Location = New System.Drawing.Point(0, 67)
        Me.PNL_Row.Name = "PNL_Row"
        Me.PNL_Row.Size = New System.Drawing.Size(444, 80)
        Me.PNL_Row.TabIndex = 2
        Me.PNL_Row.WrapContents = False
        '
        'PNL_Header
        '
        Me.PNL_Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.PNL_Header.Location = New System.Drawing.Point(0, 0)
        Me.PNL_Header.Name = "PNL_Header"
        Me.PNL_Header.Size = New System.Drawing.Size(444, 67)
        Me.PNL_Header.TabIndex = 3
        Me.PNL_Header.Visible = False
        '
        'PNL_Footer
        '
        Me.PNL_Footer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PNL_Footer.Location = New System.Drawing.Point(0, 147)
        Me.PNL_Footer.Name = "PNL_Footer"
        Me.PNL_Footer.Size = New System.Drawing.Size(444, 67)
        Me.PNL_Footer.TabIndex = 4
        Me.PNL_Footer.Visible = False
        '
        'UcMultirow130910
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.PNL_Row)
        Me.Controls.Add(Me.PNL_Footer)
        Me.Controls.Add(Me.PNL_Header)
        Me.Name = "UcMultirow130910"
        Me.Size = New System.Drawing.Size(444, 214)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PNL_Row As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PNL_Header As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PNL_Footer As System.Windows.Forms.FlowLayoutPanel
End Class
