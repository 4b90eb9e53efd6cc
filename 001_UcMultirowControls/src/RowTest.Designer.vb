<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RowTest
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
        Me.GRP_ラジオボタン = New System.Windows.Forms.GroupBox
        Me.LBL_RowHeader = New System.Windows.Forms.Label
        Me.PNL_RDO = New System.Windows.Forms.Panel
        Me.MelravexButton1 = New UserControls.MelravexButton
        Me.MelravexCheckBox1 = New UserControls.MelravexCheckBox
        Me.MelravexCombo1 = New UserControls.MelravexCombo
        Me.MelravexPost1 = New UserControls.MelravexPost
        Me.MelravexDate2 = New UserControls.MelravexDate
        Me.MelravexDate1 = New UserControls.MelravexDate
        Me.MelravexTextBox1 = New UserControls.MelravexTextBox
        Me.RDO2 = New UserControls.MelravexRadioButton
        Me.RDO1 = New UserControls.MelravexRadioButton
        Me.MelravexNumber1 = New UserControls.MelravexNumber
        Me.MelravexRadioButton2 = New UserControls.MelravexRadioButton
        Me.MelravexRadioButton1 = New UserControls.MelravexRadioButton
        Me.GRP_ラジオボタン.SuspendLayout()
        Me.PNL_RDO.SuspendLayout()
        Me.SuspendLayout()
        '
        'GRP_ラジオボタン
        '
        Me.GRP_ラジオボタン.Controls.Add(Me.MelravexRadioButton2)
        Me.GRP_ラジオボタン.Controls.Add(Me.MelravexRadioButton1)
        Me.GRP_ラジオボタン.Location = New System.Drawing.Point(51, 23)
        Me.GRP_ラジオボタン.Name = "GRP_ラジオボタン"
        Me.GRP_ラジオボタン.Size = New System.Drawing.Size(227, 43)
        Me.GRP_ラジオボタン.TabIndex = 115
        Me.GRP_ラジオボタン.TabStop = False
        Me.GRP_ラジオボタン.Text = "ラジオボタン"
        '
        'LBL_RowHeader
        '
        Me.LBL_RowHeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBL_RowHeader.Location = New System.Drawing.Point(3, 3)
        Me.LBL_RowHeader.Name = "LBL_RowHeader"
        Me.LBL_RowHeader.Size = New System.Drawing.Size(42, 63)
        Me.LBL_RowHeader.TabIndex = 121
        Me.LBL_RowHeader.Text = "行番号"
        Me.LBL_RowHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PNL_RDO
        '
        Me.PNL_RDO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PNL_RDO.Controls.Add(Me.RDO2)
        Me.PNL_RDO.Controls.Add(Me.RDO1)
        Me.PNL_RDO.Location = New System.Drawing.Point(284, 39)
        Me.PNL_RDO.Name = "PNL_RDO"
        Me.PNL_RDO.Size = New System.Drawing.Size(124, 20)
        Me.PNL_RDO.TabIndex = 122
        '
        'MelravexButton1
        '
        Me.MelravexButton1.Location = New System.Drawing.Point(658, 3)
        Me.MelravexButton1.Name = "MelravexButton1"
        Me.MelravexButton1.Size = New System.Drawing.Size(75, 23)
        Me.MelravexButton1.TabIndex = 111
        Me.MelravexButton1.Text = "MelravexButton1"
        Me.MelravexButton1.UseVisualStyleBackColor = True
        '
        'MelravexCheckBox1
        '
        Me.MelravexCheckBox1.AutoSize = True
        Me.MelravexCheckBox1.Location = New System.Drawing.Point(559, 6)
        Me.MelravexCheckBox1.Name = "MelravexCheckBox1"
        Me.MelravexCheckBox1.Size = New System.Drawing.Size(99, 17)
        Me.MelravexCheckBox1.TabIndex = 110
        Me.MelravexCheckBox1.Text = "MelravexCheckBox1"
        Me.MelravexCheckBox1.UseVisualStyleBackColor = True
        '
        'MelravexCombo1
        '
        Me.MelravexCombo1.FormattingEnabled = True
        Me.MelravexCombo1.Location = New System.Drawing.Point(432, 3)
        Me.MelravexCombo1.Name = "MelravexCombo1"
        Me.MelravexCombo1.Size = New System.Drawing.Size(121, 21)
        Me.MelravexCombo1.TabIndex = 109
        '
        'MelravexPost1
        '
        Me.MelravexPost1.Location = New System.Drawing.Point(370, 3)
        Me.MelravexPost1.Mask = "000-0000"
        Me.MelravexPost1.Name = "MelravexPost1"
        Me.MelravexPost1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MelravexPost1.Size = New System.Drawing.Size(56, 20)
        Me.MelravexPost1.TabIndex = 104
        '
        'MelravexDate2
        '
        Me.MelravexDate2.Location = New System.Drawing.Point(326, 3)
        Me.MelravexDate2.Mask = "00:00"
        Me.MelravexDate2.Name = "MelravexDate2"
        Me.MelravexDate2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MelravexDate2.Size = New System.Drawing.Size(38, 20)
        Me.MelravexDate2.TabIndex = 103
        '
        'MelravexDate1
        '
        Me.MelravexDate1.Location = New System.Drawing.Point(263, 3)
        Me.MelravexDate1.Mask = "00/00/00"
        Me.MelravexDate1.Name = "MelravexDate1"
        Me.MelravexDate1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MelravexDate1.Size = New System.Drawing.Size(57, 20)
        Me.MelravexDate1.TabIndex = 102
        '
        'MelravexTextBox1
        '
        Me.MelravexTextBox1.Location = New System.Drawing.Point(51, 3)
        Me.MelravexTextBox1.Name = "MelravexTextBox1"
        Me.MelravexTextBox1.Size = New System.Drawing.Size(100, 20)
        Me.MelravexTextBox1.TabIndex = 100
        '
        'RDO2
        '
        Me.RDO2.AutoSize = True
        Me.RDO2.Location = New System.Drawing.Point(64, 0)
        Me.RDO2.Name = "RDO2"
        Me.RDO2.Size = New System.Drawing.Size(55, 17)
        Me.RDO2.TabIndex = 1
        Me.RDO2.TabStop = True
        Me.RDO2.Text = "RDO2"
        Me.RDO2.UseVisualStyleBackColor = True
        '
        'RDO1
        '
        Me.RDO1.AutoSize = True
        Me.RDO1.Location = New System.Drawing.Point(3, 0)
        Me.RDO1.Name = "RDO1"
        Me.RDO1.Size = New System.Drawing.Size(55, 17)
        Me.RDO1.TabIndex = 0
        Me.RDO1.TabStop = True
        Me.RDO1.Text = "RDO1"
        Me.RDO1.UseVisualStyleBackColor = True
        '
        'MelravexNumber1
        '
        Me.MelravexNumber1.DisplayFormat = "#,##0.00"
        Me.MelravexNumber1.Location = New System.Drawing.Point(157, 3)
        Me.MelravexNumber1.Name = "MelravexNumber1"
        Me.MelravexNumber1.PermitChars = New Char() {Global.Microsoft.VisualBasic.ChrW(48), Global.Microsoft.VisualBasic.ChrW(49), Global.Microsoft.VisualBasic.ChrW(50), Global.Microsoft.VisualBasic.ChrW(51), Global.Microsoft.VisualBasic.ChrW(52), Global.Microsoft.VisualBasic.ChrW(53), Global.Microsoft.VisualBasic.ChrW(54), Global.Microsoft.VisualBasic.ChrW(55), Global.Microsoft.VisualBasic.ChrW(56), Global.Microsoft.VisualBasic.ChrW(57), Global.Microsoft.VisualBasic.ChrW(45), Global.Microsoft.VisualBasic.ChrW(46)}
        Me.MelravexNumber1.Size = New System.Drawing.Size(100, 20)
        Me.MelravexNumber1.TabIndex = 101
        Me.MelravexNumber1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MelravexRadioButton2
        '
        Me.MelravexRadioButton2.AutoSize = True
        Me.MelravexRadioButton2.Location = New System.Drawing.Point(113, 16)
        Me.MelravexRadioButton2.Name = "MelravexRadioButton2"
        Me.MelravexRadioButton2.Size = New System.Drawing.Size(108, 17)
        Me.MelravexRadioButton2.TabIndex = 1
        Me.MelravexRadioButton2.TabStop = True
        Me.MelravexRadioButton2.Text = "MelravexRadioButton2"
        Me.MelravexRadioButton2.UseVisualStyleBackColor = True
        '
        'MelravexRadioButton1
        '
        Me.MelravexRadioButton1.AutoSize = True
        Me.MelravexRadioButton1.Location = New System.Drawing.Point(6, 16)
        Me.MelravexRadioButton1.Name = "MelravexRadioButton1"
        Me.MelravexRadioButton1.Size = New System.Drawing.Size(108, 17)
        Me.MelravexRadioButton1.TabIndex = 0
        Me.MelravexRadioButton1.TabStop = True
        Me.MelravexRadioButton1.Text = "MelravexRadioButton1"
        Me.MelravexRadioButton1.UseVisualStyleBackColor = True
        '
        'RowTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.MelravexButton1)
        Me.Controls.Add(Me.MelravexCheckBox1)
        Me.Controls.Add(Me.MelravexCombo1)
        Me.Controls.Add(Me.MelravexPost1)
        Me.Controls.Add(Me.MelravexDate2)
        Me.Controls.Add(Me.MelravexDate1)
        Me.Controls.Add(Me.MelravexTextBox1)
        Me.Controls.Add(Me.PNL_RDO)
        Me.Controls.Add(Me.MelravexNumber1)
        Me.Controls.Add(Me.LBL_RowHeader)
        Me.Controls.Add(Me.GRP_ラジオボタン)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "RowTest"
        Me.Size = New System.Drawing.Size(736, 70)
        Me.GRP_ラジオボタン.ResumeLayout(False)
        Me.GRP_ラジオボタン.PerformLayout()
        Me.PNL_RDO.ResumeLayout(False)
        Me.PNL_RDO.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GRP_ラジオボタン As System.Windows.Forms.GroupBox
    Friend WithEvents LBL_RowHeader As System.Windows.Forms.Label
    Friend WithEvents MelravexNumber1 As UserControls.MelravexNumber
    Friend WithEvents PNL_RDO As System.Windows.Forms.Panel
    Friend WithEvents MelravexTextBox1 As UserControls.MelravexTextBox
    Friend WithEvents MelravexDate1 As UserControls.MelravexDate
    Friend WithEvents MelravexDate2 As UserControls.MelravexDate
    Friend WithEvents MelravexPost1 As UserControls.MelravexPost
    Friend WithEvents MelravexCombo1 As UserControls.MelravexCombo
    Friend WithEvents MelravexCheckBox1 As UserControls.MelravexCheckBox
    Friend WithEvents MelravexButton1 As UserControls.MelravexButton
    Friend WithEvents MelravexRadioButton2 As UserControls.MelravexRadioButton
    Friend WithEvents MelravexRadioButton1 As UserControls.MelravexRadioButton
    Friend WithEvents RDO2 As UserControls.MelravexRadioButton
    Friend WithEvents RDO1 As UserControls.MelravexRadioButton

End Class
