<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcMultirowTest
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PNL_Row = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TXT_数値合計F = New UserControls.MelravexNumber()
        Me.PNL_Header = New System.Windows.Forms.Panel()
        Me.PNL_Footer = New System.Windows.Forms.Panel()
        Me.TXT_数値合計H = New UserControls.MelravexNumber()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PNL_Header.SuspendLayout()
        Me.PNL_Footer.SuspendLayout()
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
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(589, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(181, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ここはヘッダーです。"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(68, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "数値合計:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TXT_数値合計F
        '
        Me.TXT_数値合計F.CellMateName = "MelravexNumber1"
        Me.TXT_数値合計F.DisplayFormat = "#,##0.00"
        Me.TXT_数値合計F.Location = New System.Drawing.Point(157, 3)
        Me.TXT_数値合計F.Name = "TXT_数値合計F"
        Me.TXT_数値合計F.PermitChars = New Char() {Global.Microsoft.VisualBasic.ChrW(48), Global.Microsoft.VisualBasic.ChrW(49), Global.Microsoft.VisualBasic.ChrW(50), Global.Microsoft.VisualBasic.ChrW(51), Global.Microsoft.VisualBasic.ChrW(52), Global.Microsoft.VisualBasic.ChrW(53), Global.Microsoft.VisualBasic.ChrW(54), Global.Microsoft.VisualBasic.ChrW(55), Global.Microsoft.VisualBasic.ChrW(56), Global.Microsoft.VisualBasic.ChrW(57), Global.Microsoft.VisualBasic.ChrW(45), Global.Microsoft.VisualBasic.ChrW(46)}
        Me.TXT_数値合計F.Size = New System.Drawing.Size(100, 20)
        Me.TXT_数値合計F.TabIndex = 2
        Me.TXT_数値合計F.TabStop = False
        Me.TXT_数値合計F.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PNL_Header
        '
        Me.PNL_Header.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PNL_Header.Controls.Add(Me.Label3)
        Me.PNL_Header.Controls.Add(Me.TXT_数値合計H)
        Me.PNL_Header.Controls.Add(Me.Label1)
        Me.PNL_Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.PNL_Header.Location = New System.Drawing.Point(0, 0)
        Me.PNL_Header.Name = "PNL_Header"
        Me.PNL_Header.Size = New System.Drawing.Size(771, 52)
        Me.PNL_Header.TabIndex = 5
        '
        'PNL_Footer
        '
        Me.PNL_Footer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PNL_Footer.Controls.Add(Me.Label2)
        Me.PNL_Footer.Controls.Add(Me.TXT_数値合計F)
        Me.PNL_Footer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PNL_Footer.Location = New System.Drawing.Point(0, 221)
        Me.PNL_Footer.Name = "PNL_Footer"
        Me.PNL_Footer.Size = New System.Drawing.Size(771, 33)
        Me.PNL_Footer.TabIndex = 6
        '
        'TXT_数値合計H
        '
        Me.TXT_数値合計H.CellMateName = "MelravexNumber1"
        Me.TXT_数値合計H.DisplayFormat = "#,##0.00"
        Me.TXT_数値合計H.Location = New System.Drawing.Point(157, 26)
        Me.TXT_数値合計H.Name = "TXT_数値合計H"
        Me.TXT_数値合計H.PermitChars = New Char() {Global.Microsoft.VisualBasic.ChrW(48), Global.Microsoft.VisualBasic.ChrW(49), Global.Microsoft.VisualBasic.ChrW(50), Global.Microsoft.VisualBasic.ChrW(51), Global.Microsoft.VisualBasic.ChrW(52), Global.Microsoft.VisualBasic.ChrW(53), Global.Microsoft.VisualBasic.ChrW(54), Global.Microsoft.VisualBasic.ChrW(55), Global.Microsoft.VisualBasic.ChrW(56), Global.Microsoft.VisualBasic.ChrW(57), Global.Microsoft.VisualBasic.ChrW(45), Global.Microsoft.VisualBasic.ChrW(46)}
        Me.TXT_数値合計H.Size = New System.Drawing.Size(100, 20)
        Me.TXT_数値合計H.TabIndex = 3
        Me.TXT_数値合計H.TabStop = False
        Me.TXT_数値合計H.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(68, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 23)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "数値合計:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UcMultirowTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PNL_Row)
        Me.Controls.Add(Me.PNL_Footer)
        Me.Controls.Add(Me.PNL_Header)
        Me.Name = "UcMultirowTest"
        Me.Size = New System.Drawing.Size(771, 254)
        Me.PNL_Header.ResumeLayout(False)
        Me.PNL_Header.PerformLayout()
        Me.PNL_Footer.ResumeLayout(False)
        Me.PNL_Footer.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PNL_Row As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TXT_数値合計F As UserControls.MelravexNumber
    Friend WithEvents PNL_Header As System.Windows.Forms.Panel
    Friend WithEvents PNL_Footer As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TXT_数値合計H As UserControls.MelravexNumber

End Class
