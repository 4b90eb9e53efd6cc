<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcMultirow130924
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.PNL_Row = New System.Windows.Forms.FlowLayoutPanel()
        Me.PNL_Header = New System.Windows.Forms.Panel()
        Me.PNL_Footer = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'PNL_Row
        '
        Me.PNL_Row.AutoScroll = True
        Me.PNL_Row.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PNL_Row.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PNL_Row.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.PNL_Row.Location = New System.Drawing.Point(0, 52)
        Me.PNL_Row.Name = "PNL_Row"
        Me.PNL_Row.Size = New System.Drawing.Size(771, 169)
        Me.PNL_Row.TabIndex = 2
        Me.PNL_Row.WrapContents = False
        '
        'PNL_Header
        '
        Me.PNL_Header.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PNL_Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.PNL_Header.Location = New System.Drawing.Point(0, 0)
        Me.PNL_Header.Name = "PNL_Header"
        Me.PNL_Header.Size = New System.Drawing.Size(771, 52)
        Me.PNL_Header.TabIndex = 5
        '
        'PNL_Footer
        '
        Me.PNL_Footer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PNL_Footer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PNL_Footer.Location = New System.Drawing.Point(0, 221)
        Me.PNL_Footer.Name = "PNL_Footer"
        Me.PNL_Footer.Size = New System.Drawing.Size(771, 33)
        Me.PNL_Footer.TabIndex = 6
        '
        'UcMultirow130924
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PNL_Row)
        Me.Controls.Add(Me.PNL_Footer)
        Me.Controls.Add(Me.PNL_Header)
        Me.Name = "UcMultirow130924"
        Me.Size = New System.Drawing.Size(771, 254)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PNL_Row As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PNL_Header As System.Windows.Forms.Panel
    Friend WithEvents PNL_Footer As System.Windows.Forms.Panel

End Class
