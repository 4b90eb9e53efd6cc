<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GRP_ラジオボタン = New System.Windows.Forms.GroupBox()
        Me.UcRadioButton2 = New UserControls.UcRadioButton()
        Me.UcRadioButton1 = New UserControls.UcRadioButton()
        Me.LBL_RowHeader = New System.Windows.Forms.Label()
        Me.TXT_設定行 = New UserControls.UcTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.UcCheckBox1 = New UserControls.UcCheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TXT_コンボ設定用 = New UserControls.UcTextBox()
        Me.UcPost1 = New UserControls.UcPost()
        Me.UcDate2 = New UserControls.UcDate()
        Me.UcDate1 = New UserControls.UcDate()
        Me.UcNumber1 = New UserControls.UcNumber()
        Me.UcTextBox1 = New UserControls.UcTextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TXT_数値合計 = New UserControls.UcNumber()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TXT_取得行 = New UserControls.UcTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TXT_アクティブセル = New UserControls.UcTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TXT_アクティブ行 = New UserControls.UcTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.TXT_指定行 = New UserControls.UcTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.UcButton1 = New UserControls.UcButton()
        Me.PNL_RDO = New System.Windows.Forms.Panel()
        Me.RDO1 = New UserControls.UcRadioButton()
        Me.RDO2 = New UserControls.UcRadioButton()
        Me.UcMultirowTest1 = New UcMultirowControls.UcMultirowTest()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.GRP_ラジオボタン.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.PNL_RDO.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(80, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(574, 23)
        Me.Button2.TabIndex = 0
        Me.Button2.TabStop = False
        Me.Button2.Text = "MultiRowから値を取得します。"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.Location = New System.Drawing.Point(51, 33)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 45)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(501, 43)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(150, 23)
        Me.Button1.TabIndex = 13
        Me.Button1.TabStop = False
        Me.Button1.Text = "MultiRowに値を設定します。"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PNL_RDO)
        Me.Panel1.Controls.Add(Me.GRP_ラジオボタン)
        Me.Panel1.Controls.Add(Me.LBL_RowHeader)
        Me.Panel1.Controls.Add(Me.TXT_設定行)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.UcCheckBox1)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.TXT_コンボ設定用)
        Me.Panel1.Controls.Add(Me.UcPost1)
        Me.Panel1.Controls.Add(Me.UcDate2)
        Me.Panel1.Controls.Add(Me.UcDate1)
        Me.Panel1.Controls.Add(Me.UcNumber1)
        Me.Panel1.Controls.Add(Me.UcTextBox1)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Location = New System.Drawing.Point(12, 26)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(782, 69)
        Me.Panel1.TabIndex = 2
        '
        'GRP_ラジオボタン
        '
        Me.GRP_ラジオボタン.Controls.Add(Me.UcRadioButton2)
        Me.GRP_ラジオボタン.Controls.Add(Me.UcRadioButton1)
        Me.GRP_ラジオボタン.Location = New System.Drawing.Point(51, 29)
        Me.GRP_ラジオボタン.Name = "GRP_ラジオボタン"
        Me.GRP_ラジオボタン.Size = New System.Drawing.Size(227, 37)
        Me.GRP_ラジオボタン.TabIndex = 8
        Me.GRP_ラジオボタン.TabStop = False
        Me.GRP_ラジオボタン.Text = "ラジオボタン"
        '
        'UcRadioButton2
        '
        Me.UcRadioButton2.AutoSize = True
        Me.UcRadioButton2.Location = New System.Drawing.Point(117, 14)
        Me.UcRadioButton2.Name = "UcRadioButton2"
        Me.UcRadioButton2.Size = New System.Drawing.Size(104, 17)
        Me.UcRadioButton2.TabIndex = 1
        Me.UcRadioButton2.TabStop = True
        Me.UcRadioButton2.Text = "UcRadioButton2"
        Me.UcRadioButton2.UseVisualStyleBackColor = True
        '
        'UcRadioButton1
        '
        Me.UcRadioButton1.AutoSize = True
        Me.UcRadioButton1.Location = New System.Drawing.Point(7, 14)
        Me.UcRadioButton1.Name = "UcRadioButton1"
        Me.UcRadioButton1.Size = New System.Drawing.Size(104, 17)
        Me.UcRadioButton1.TabIndex = 0
        Me.UcRadioButton1.TabStop = True
        Me.UcRadioButton1.Text = "UcRadioButton1"
        Me.UcRadioButton1.UseVisualStyleBackColor = True
        '
        'LBL_RowHeader
        '
        Me.LBL_RowHeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBL_RowHeader.Location = New System.Drawing.Point(3, 3)
        Me.LBL_RowHeader.Name = "LBL_RowHeader"
        Me.LBL_RowHeader.Size = New System.Drawing.Size(42, 63)
        Me.LBL_RowHeader.TabIndex = 0
        Me.LBL_RowHeader.Text = "行番号"
        Me.LBL_RowHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TXT_設定行
        '
        Me.TXT_設定行.Location = New System.Drawing.Point(473, 45)
        Me.TXT_設定行.MaxLength = 5
        Me.TXT_設定行.Name = "TXT_設定行"
        Me.TXT_設定行.Size = New System.Drawing.Size(28, 20)
        Me.TXT_設定行.TabIndex = 12
        Me.TXT_設定行.Text = "0"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(430, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 13)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "設定行"
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Location = New System.Drawing.Point(660, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 63)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "MultiRowのセルをクリックしてみてください"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UcCheckBox1
        '
        Me.UcCheckBox1.AutoSize = True
        Me.UcCheckBox1.Location = New System.Drawing.Point(559, 5)
        Me.UcCheckBox1.Name = "UcCheckBox1"
        Me.UcCheckBox1.Size = New System.Drawing.Size(95, 17)
        Me.UcCheckBox1.TabIndex = 7
        Me.UcCheckBox1.Text = "UcCheckBox1"
        Me.UcCheckBox1.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(430, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(131, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "※1行目だけコンボリスト有"
        '
        'TXT_コンボ設定用
        '
        Me.TXT_コンボ設定用.Location = New System.Drawing.Point(432, 3)
        Me.TXT_コンボ設定用.MaxLength = 5
        Me.TXT_コンボ設定用.Name = "TXT_コンボ設定用"
        Me.TXT_コンボ設定用.Size = New System.Drawing.Size(121, 20)
        Me.TXT_コンボ設定用.TabIndex = 6
        Me.TXT_コンボ設定用.Text = "002"
        '
        'UcPost1
        '
        Me.UcPost1.Location = New System.Drawing.Point(370, 3)
        Me.UcPost1.Mask = "000-0000"
        Me.UcPost1.Name = "UcPost1"
        Me.UcPost1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.UcPost1.Size = New System.Drawing.Size(56, 20)
        Me.UcPost1.TabIndex = 5
        '
        'UcDate2
        '
        Me.UcDate2.Location = New System.Drawing.Point(326, 3)
        Me.UcDate2.Mask = "00:00"
        Me.UcDate2.Name = "UcDate2"
        Me.UcDate2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.UcDate2.Size = New System.Drawing.Size(38, 20)
        Me.UcDate2.TabIndex = 4
        '
        'UcDate1
        '
        Me.UcDate1.Location = New System.Drawing.Point(263, 3)
        Me.UcDate1.Mask = "00/00/00"
        Me.UcDate1.Name = "UcDate1"
        Me.UcDate1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.UcDate1.Size = New System.Drawing.Size(57, 20)
        Me.UcDate1.TabIndex = 3
        '
        'UcNumber1
        '
        Me.UcNumber1.DisplayFormat = "#,##0.00"
        Me.UcNumber1.Location = New System.Drawing.Point(157, 3)
        Me.UcNumber1.Name = "UcNumber1"
        Me.UcNumber1.PermitChars = New Char() {Global.Microsoft.VisualBasic.ChrW(48), Global.Microsoft.VisualBasic.ChrW(49), Global.Microsoft.VisualBasic.ChrW(50), Global.Microsoft.VisualBasic.ChrW(51), Global.Microsoft.VisualBasic.ChrW(52), Global.Microsoft.VisualBasic.ChrW(53), Global.Microsoft.VisualBasic.ChrW(54), Global.Microsoft.VisualBasic.ChrW(55), Global.Microsoft.VisualBasic.ChrW(56), Global.Microsoft.VisualBasic.ChrW(57), Global.Microsoft.VisualBasic.ChrW(45), Global.Microsoft.VisualBasic.ChrW(46)}
        Me.UcNumber1.Size = New System.Drawing.Size(100, 20)
        Me.UcNumber1.TabIndex = 2
        Me.UcNumber1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'UcTextBox1
        '
        Me.UcTextBox1.Location = New System.Drawing.Point(51, 3)
        Me.UcTextBox1.MaxLength = 5
        Me.UcTextBox1.Name = "UcTextBox1"
        Me.UcTextBox1.Size = New System.Drawing.Size(100, 20)
        Me.UcTextBox1.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TextBox9)
        Me.Panel2.Controls.Add(Me.TXT_数値合計)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.TextBox8)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.TXT_取得行)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.TextBox7)
        Me.Panel2.Controls.Add(Me.TextBox6)
        Me.Panel2.Controls.Add(Me.TextBox5)
        Me.Panel2.Controls.Add(Me.TextBox4)
        Me.Panel2.Controls.Add(Me.TextBox3)
        Me.Panel2.Controls.Add(Me.TextBox2)
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Location = New System.Drawing.Point(12, 417)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(782, 136)
        Me.Panel2.TabIndex = 4
        '
        'TXT_数値合計
        '
        Me.TXT_数値合計.DisplayFormat = "#,##0.00"
        Me.TXT_数値合計.Location = New System.Drawing.Point(635, 113)
        Me.TXT_数値合計.Name = "TXT_数値合計"
        Me.TXT_数値合計.PermitChars = New Char() {Global.Microsoft.VisualBasic.ChrW(48), Global.Microsoft.VisualBasic.ChrW(49), Global.Microsoft.VisualBasic.ChrW(50), Global.Microsoft.VisualBasic.ChrW(51), Global.Microsoft.VisualBasic.ChrW(52), Global.Microsoft.VisualBasic.ChrW(53), Global.Microsoft.VisualBasic.ChrW(54), Global.Microsoft.VisualBasic.ChrW(55), Global.Microsoft.VisualBasic.ChrW(56), Global.Microsoft.VisualBasic.ChrW(57), Global.Microsoft.VisualBasic.ChrW(45), Global.Microsoft.VisualBasic.ChrW(46)}
        Me.TXT_数値合計.Size = New System.Drawing.Size(100, 20)
        Me.TXT_数値合計.TabIndex = 29
        Me.TXT_数値合計.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(532, 110)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(97, 23)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "  数値合計:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox8.Location = New System.Drawing.Point(51, 84)
        Me.TextBox8.Multiline = True
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(227, 43)
        Me.TextBox8.TabIndex = 27
        Me.TextBox8.TabStop = False
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Location = New System.Drawing.Point(3, 33)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(42, 94)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "行番号"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TXT_取得行
        '
        Me.TXT_取得行.Location = New System.Drawing.Point(46, 6)
        Me.TXT_取得行.MaxLength = 5
        Me.TXT_取得行.Name = "TXT_取得行"
        Me.TXT_取得行.Size = New System.Drawing.Size(28, 20)
        Me.TXT_取得行.TabIndex = 25
        Me.TXT_取得行.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 9)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 13)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "取得行"
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox7.Location = New System.Drawing.Point(660, 3)
        Me.TextBox7.Multiline = True
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(75, 74)
        Me.TextBox7.TabIndex = 7
        Me.TextBox7.TabStop = False
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox6.Location = New System.Drawing.Point(559, 32)
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(95, 45)
        Me.TextBox6.TabIndex = 6
        Me.TextBox6.TabStop = False
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox5.Location = New System.Drawing.Point(433, 32)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(121, 45)
        Me.TextBox5.TabIndex = 5
        Me.TextBox5.TabStop = False
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox4.Location = New System.Drawing.Point(370, 32)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(56, 45)
        Me.TextBox4.TabIndex = 4
        Me.TextBox4.TabStop = False
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox3.Location = New System.Drawing.Point(263, 32)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(101, 45)
        Me.TextBox3.TabIndex = 3
        Me.TextBox3.TabStop = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox2.Location = New System.Drawing.Point(157, 33)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 45)
        Me.TextBox2.TabIndex = 2
        Me.TextBox2.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(60, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "文字"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(166, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "数値"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.TXT_アクティブセル)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TXT_アクティブ行)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(800, 98)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(185, 75)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "アクティブ（行・セル）"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(95, 45)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(84, 23)
        Me.Button4.TabIndex = 5
        Me.Button4.TabStop = False
        Me.Button4.Text = "設定"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(6, 45)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(84, 23)
        Me.Button3.TabIndex = 4
        Me.Button3.TabStop = False
        Me.Button3.Text = "取得"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TXT_アクティブセル
        '
        Me.TXT_アクティブセル.Location = New System.Drawing.Point(82, 19)
        Me.TXT_アクティブセル.MaxLength = 500
        Me.TXT_アクティブセル.Name = "TXT_アクティブセル"
        Me.TXT_アクティブセル.Size = New System.Drawing.Size(97, 20)
        Me.TXT_アクティブセル.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(55, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "セル"
        '
        'TXT_アクティブ行
        '
        Me.TXT_アクティブ行.Location = New System.Drawing.Point(25, 19)
        Me.TXT_アクティブ行.MaxLength = 5
        Me.TXT_アクティブ行.Name = "TXT_アクティブ行"
        Me.TXT_アクティブ行.Size = New System.Drawing.Size(30, 20)
        Me.TXT_アクティブ行.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "行"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button6)
        Me.GroupBox2.Controls.Add(Me.TXT_指定行)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Location = New System.Drawing.Point(800, 179)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(185, 72)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "行（追加・削除）"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(95, 42)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(84, 23)
        Me.Button6.TabIndex = 3
        Me.Button6.TabStop = False
        Me.Button6.Text = "行削除"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'TXT_指定行
        '
        Me.TXT_指定行.Location = New System.Drawing.Point(51, 16)
        Me.TXT_指定行.MaxLength = 5
        Me.TXT_指定行.Name = "TXT_指定行"
        Me.TXT_指定行.Size = New System.Drawing.Size(30, 20)
        Me.TXT_指定行.TabIndex = 1
        Me.TXT_指定行.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "指定行"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(6, 42)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(84, 23)
        Me.Button5.TabIndex = 2
        Me.Button5.TabStop = False
        Me.Button5.Text = "行追加"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(272, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "日付・時間"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(442, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "コンボボックス"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(568, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "チェックボックス"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(669, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 13)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "<クリックイベント>"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(379, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(55, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "郵便番号"
        '
        'UcButton1
        '
        Me.UcButton1.Location = New System.Drawing.Point(858, 530)
        Me.UcButton1.Name = "UcButton1"
        Me.UcButton1.Size = New System.Drawing.Size(127, 23)
        Me.UcButton1.TabIndex = 14
        Me.UcButton1.TabStop = False
        Me.UcButton1.Text = "FunctionKeyサンプルへ"
        Me.UcButton1.UseVisualStyleBackColor = True
        '
        'PNL_RDO
        '
        Me.PNL_RDO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PNL_RDO.Controls.Add(Me.RDO2)
        Me.PNL_RDO.Controls.Add(Me.RDO1)
        Me.PNL_RDO.Location = New System.Drawing.Point(284, 43)
        Me.PNL_RDO.Name = "PNL_RDO"
        Me.PNL_RDO.Size = New System.Drawing.Size(126, 18)
        Me.PNL_RDO.TabIndex = 9
        '
        'RDO1
        '
        Me.RDO1.AutoSize = True
        Me.RDO1.Location = New System.Drawing.Point(3, -1)
        Me.RDO1.Name = "RDO1"
        Me.RDO1.Size = New System.Drawing.Size(55, 17)
        Me.RDO1.TabIndex = 1
        Me.RDO1.TabStop = True
        Me.RDO1.Text = "RDO1"
        Me.RDO1.UseVisualStyleBackColor = True
        '
        'RDO2
        '
        Me.RDO2.AutoSize = True
        Me.RDO2.Location = New System.Drawing.Point(64, -1)
        Me.RDO2.Name = "RDO2"
        Me.RDO2.Size = New System.Drawing.Size(55, 17)
        Me.RDO2.TabIndex = 2
        Me.RDO2.TabStop = True
        Me.RDO2.Text = "RDO2"
        Me.RDO2.UseVisualStyleBackColor = True
        '
        'UcMultirowTest1
        '
        Me.UcMultirowTest1.FooterVisible = True
        Me.UcMultirowTest1.HeaderVisible = True
        Me.UcMultirowTest1.Location = New System.Drawing.Point(12, 98)
        Me.UcMultirowTest1.MaxMrow = 3
        Me.UcMultirowTest1.Name = "UcMultirowTest1"
        Me.UcMultirowTest1.Size = New System.Drawing.Size(782, 313)
        Me.UcMultirowTest1.TabIndex = 3
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox9.Location = New System.Drawing.Point(284, 84)
        Me.TextBox9.Multiline = True
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(126, 43)
        Me.TextBox9.TabIndex = 30
        Me.TextBox9.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(995, 565)
        Me.Controls.Add(Me.UcButton1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.UcMultirowTest1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Name = "Form1"
        Me.Text = "※動作確認用フォームです。"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GRP_ラジオボタン.ResumeLayout(False)
        Me.GRP_ラジオボタン.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.PNL_RDO.ResumeLayout(False)
        Me.PNL_RDO.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UcTextBox1 As UserControls.UcTextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents UcNumber1 As UserControls.UcNumber
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TXT_アクティブ行 As UserControls.UcTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TXT_アクティブセル As UserControls.UcTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents UcMultirowTest1 As UcMultirowControls.UcMultirowTest
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TXT_指定行 As UserControls.UcTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents UcDate1 As UserControls.UcDate
    Friend WithEvents UcDate2 As UserControls.UcDate
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents UcPost1 As UserControls.UcPost
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_コンボ設定用 As UserControls.UcTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents UcCheckBox1 As UserControls.UcCheckBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TXT_設定行 As UserControls.UcTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TXT_取得行 As UserControls.UcTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GRP_ラジオボタン As System.Windows.Forms.GroupBox
    Friend WithEvents UcRadioButton2 As UserControls.UcRadioButton
    Friend WithEvents UcRadioButton1 As UserControls.UcRadioButton
    Friend WithEvents LBL_RowHeader As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents UcButton1 As UserControls.UcButton
    Friend WithEvents TXT_数値合計 As UserControls.UcNumber
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PNL_RDO As System.Windows.Forms.Panel
    Friend WithEvents RDO2 As UserControls.UcRadioButton
    Friend WithEvents RDO1 As UserControls.UcRadioButton
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox

End Class
