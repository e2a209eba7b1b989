Partial Class Form31
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form31))
        Me.btnInitialize = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtGyoutouKinsokuCharacters2 = New System.Windows.Forms.TextBox()
        Me.txtGyoumatsuKinsokuCharacters = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtGyoutouKinsokuCharacters = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnListClear = New System.Windows.Forms.Button()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtGaijiList = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.chkKaiPageOnly = New System.Windows.Forms.CheckBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtChiisaimojiKakkoChr = New System.Windows.Forms.TextBox()
        Me.chkChiisaimojiKakkoFlag = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtWarichuuKakkoChr = New System.Windows.Forms.TextBox()
        Me.chkWarichuuKakkoFlag = New System.Windows.Forms.CheckBox()
        Me.chkKakkoShift = New System.Windows.Forms.CheckBox()
        Me.chkDoAccent = New System.Windows.Forms.CheckBox()
        Me.chkRubyShift = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtNoJoinCharacters = New System.Windows.Forms.TextBox()
        Me.txtNoOrikaeshiCharacters = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chkGyoutouKinsoku2 = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkKuzushiji = New System.Windows.Forms.CheckBox()
        Me.chkRemoveRubySpace = New System.Windows.Forms.CheckBox()
        Me.chkShikirisen = New System.Windows.Forms.CheckBox()
        Me.chkNoFontSizeChuuki = New System.Windows.Forms.CheckBox()
        Me.chkClipJoinFlag = New System.Windows.Forms.CheckBox()
        Me.chkWordWrap = New System.Windows.Forms.CheckBox()
        Me.chkKinsoku = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.chkReplaceHanToZen = New System.Windows.Forms.CheckBox()
        Me.chkReplaceKE = New System.Windows.Forms.CheckBox()
        Me.chkShowSpace = New System.Windows.Forms.CheckBox()
        Me.numTatechuuyokoMax = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkReplace1 = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.chkReplace4 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkReplace3 = New System.Windows.Forms.CheckBox()
        Me.chkReplace2 = New System.Windows.Forms.CheckBox()
        Me.chkCReplaceMenkuten = New System.Windows.Forms.CheckBox()
        Me.chkCReplaceKakko = New System.Windows.Forms.CheckBox()
        Me.chkTateChuuYokoS = New System.Windows.Forms.CheckBox()
        Me.chkTateChuuYokoDakuten = New System.Windows.Forms.CheckBox()
        Me.chkReplace5 = New System.Windows.Forms.CheckBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.chkCReplaceNum = New System.Windows.Forms.CheckBox()
        Me.chkTateChuuYokoQandE = New System.Windows.Forms.CheckBox()
        Me.chkCReplaceUnicode = New System.Windows.Forms.CheckBox()
        Me.chkCReplaceGaijiList = New System.Windows.Forms.CheckBox()
        Me.chkTateChuuYokoNum = New System.Windows.Forms.CheckBox()
        Me.chkCReplaceKogaki = New System.Windows.Forms.CheckBox()
        Me.chkCReplaceDakuten = New System.Windows.Forms.CheckBox()
        Me.chkCReplaceQandE = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.chkKakkoRuby = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtReplStringAfter10 = New System.Windows.Forms.TextBox()
        Me.txtReplStringBefore10 = New System.Windows.Forms.TextBox()
        Me.chkReplFlag10 = New System.Windows.Forms.CheckBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtReplStringAfter9 = New System.Windows.Forms.TextBox()
        Me.txtReplStringBefore9 = New System.Windows.Forms.TextBox()
        Me.chkReplFlag9 = New System.Windows.Forms.CheckBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtReplStringAfter8 = New System.Windows.Forms.TextBox()
        Me.txtReplStringBefore8 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.chkReplFlag8 = New System.Windows.Forms.CheckBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtReplStringAfter7 = New System.Windows.Forms.TextBox()
        Me.txtReplStringBefore7 = New System.Windows.Forms.TextBox()
        Me.chkReplFlag7 = New System.Windows.Forms.CheckBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtReplStringAfter6 = New System.Windows.Forms.TextBox()
        Me.txtReplStringBefore6 = New System.Windows.Forms.TextBox()
        Me.chkReplFlag6 = New System.Windows.Forms.CheckBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtReplStringAfter5 = New System.Windows.Forms.TextBox()
        Me.txtReplStringBefore5 = New System.Windows.Forms.TextBox()
        Me.chkReplFlag5 = New System.Windows.Forms.CheckBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtReplStringAfter4 = New System.Windows.Forms.TextBox()
        Me.txtReplStringBefore4 = New System.Windows.Forms.TextBox()
        Me.chkReplFlag4 = New System.Windows.Forms.CheckBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtReplStringAfter3 = New System.Windows.Forms.TextBox()
        Me.txtReplStringBefore3 = New System.Windows.Forms.TextBox()
        Me.chkReplFlag3 = New System.Windows.Forms.CheckBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtReplStringAfter2 = New System.Windows.Forms.TextBox()
        Me.txtReplStringBefore2 = New System.Windows.Forms.TextBox()
        Me.chkReplFlag2 = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtReplStringAfter1 = New System.Windows.Forms.TextBox()
        Me.txtReplStringBefore1 = New System.Windows.Forms.TextBox()
        Me.chkReplFlag1 = New System.Windows.Forms.CheckBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkNonAozora = New System.Windows.Forms.CheckBox()
        Me.lblNonAozora = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.numTatechuuyokoMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnInitialize
        '
        Me.btnInitialize.Location = New System.Drawing.Point(6, 493)
        Me.btnInitialize.Name = "btnInitialize"
        Me.btnInitialize.Size = New System.Drawing.Size(111, 26)
        Me.btnInitialize.TabIndex = 124
        Me.btnInitialize.Text = "テキスト処理初期化"
        Me.btnInitialize.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(293, 492)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(80, 26)
        Me.btnOk.TabIndex = 25
        Me.btnOk.Text = "決定"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(376, 492)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 26)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(29, 46)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(0, 12)
        Me.Label22.TabIndex = 110
        '
        'txtGyoutouKinsokuCharacters2
        '
        Me.txtGyoutouKinsokuCharacters2.Location = New System.Drawing.Point(96, 43)
        Me.txtGyoutouKinsokuCharacters2.Name = "txtGyoutouKinsokuCharacters2"
        Me.txtGyoutouKinsokuCharacters2.Size = New System.Drawing.Size(273, 19)
        Me.txtGyoutouKinsokuCharacters2.TabIndex = 101
        '
        'txtGyoumatsuKinsokuCharacters
        '
        Me.txtGyoumatsuKinsokuCharacters.Location = New System.Drawing.Point(96, 68)
        Me.txtGyoumatsuKinsokuCharacters.Name = "txtGyoumatsuKinsokuCharacters"
        Me.txtGyoumatsuKinsokuCharacters.Size = New System.Drawing.Size(273, 19)
        Me.txtGyoumatsuKinsokuCharacters.TabIndex = 102
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(29, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 12)
        Me.Label5.TabIndex = 107
        '
        'txtGyoutouKinsokuCharacters
        '
        Me.txtGyoutouKinsokuCharacters.Location = New System.Drawing.Point(96, 18)
        Me.txtGyoutouKinsokuCharacters.Name = "txtGyoutouKinsokuCharacters"
        Me.txtGyoutouKinsokuCharacters.Size = New System.Drawing.Size(273, 19)
        Me.txtGyoutouKinsokuCharacters.TabIndex = 100
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(29, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 12)
        Me.Label2.TabIndex = 105
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.btnListClear)
        Me.TabPage1.Controls.Add(Me.Label73)
        Me.TabPage1.Controls.Add(Me.txtGaijiList)
        Me.TabPage1.Controls.Add(Me.Label74)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(460, 464)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Text = "外字置換リスト"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.DimGray
        Me.Button1.Location = New System.Drawing.Point(284, 32)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(150, 18)
        Me.Button1.TabIndex = 144
        Me.Button1.Text = "「外字注記処理について」参照"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnListClear
        '
        Me.btnListClear.Location = New System.Drawing.Point(18, 421)
        Me.btnListClear.Name = "btnListClear"
        Me.btnListClear.Size = New System.Drawing.Size(129, 23)
        Me.btnListClear.TabIndex = 129
        Me.btnListClear.Text = "外字置換リスト初期化"
        Me.btnListClear.UseVisualStyleBackColor = True
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(16, 14)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(370, 12)
        Me.Label73.TabIndex = 126
        Me.Label73.Text = "注記内に特定の文字列が含まれるとき、指定したunicode文字を表示します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtGaijiList
        '
        Me.txtGaijiList.Location = New System.Drawing.Point(18, 69)
        Me.txtGaijiList.MaxLength = 0
        Me.txtGaijiList.Multiline = True
        Me.txtGaijiList.Name = "txtGaijiList"
        Me.txtGaijiList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtGaijiList.Size = New System.Drawing.Size(408, 346)
        Me.txtGaijiList.TabIndex = 125
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(16, 54)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(246, 12)
        Me.Label74.TabIndex = 127
        Me.Label74.Text = "文字列1 文字列2 / unicode (16進4桁または5桁)"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.chkKaiPageOnly)
        Me.TabPage3.Controls.Add(Me.Label36)
        Me.TabPage3.Controls.Add(Me.txtChiisaimojiKakkoChr)
        Me.TabPage3.Controls.Add(Me.chkChiisaimojiKakkoFlag)
        Me.TabPage3.Controls.Add(Me.Label23)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.txtWarichuuKakkoChr)
        Me.TabPage3.Controls.Add(Me.chkWarichuuKakkoFlag)
        Me.TabPage3.Controls.Add(Me.chkKakkoShift)
        Me.TabPage3.Controls.Add(Me.chkDoAccent)
        Me.TabPage3.Controls.Add(Me.chkRubyShift)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Controls.Add(Me.Label25)
        Me.TabPage3.Controls.Add(Me.txtNoJoinCharacters)
        Me.TabPage3.Controls.Add(Me.txtNoOrikaeshiCharacters)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.chkGyoutouKinsoku2)
        Me.TabPage3.Controls.Add(Me.Label27)
        Me.TabPage3.Controls.Add(Me.GroupBox11)
        Me.TabPage3.Controls.Add(Me.chkKuzushiji)
        Me.TabPage3.Controls.Add(Me.chkRemoveRubySpace)
        Me.TabPage3.Controls.Add(Me.chkShikirisen)
        Me.TabPage3.Controls.Add(Me.chkNoFontSizeChuuki)
        Me.TabPage3.Controls.Add(Me.chkClipJoinFlag)
        Me.TabPage3.Controls.Add(Me.chkWordWrap)
        Me.TabPage3.Controls.Add(Me.chkKinsoku)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(460, 464)
        Me.TabPage3.TabIndex = 5
        Me.TabPage3.Text = "禁則処理 他"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'chkKaiPageOnly
        '
        Me.chkKaiPageOnly.AutoSize = True
        Me.chkKaiPageOnly.Location = New System.Drawing.Point(23, 406)
        Me.chkKaiPageOnly.Name = "chkKaiPageOnly"
        Me.chkKaiPageOnly.Size = New System.Drawing.Size(374, 16)
        Me.chkKaiPageOnly.TabIndex = 245
        Me.chkKaiPageOnly.Text = "単ページ表示では、「改丁」・「改見開き」 は 「改ページ」 と同じ処理にする"
        Me.chkKaiPageOnly.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(349, 347)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(39, 12)
        Me.Label36.TabIndex = 244
        Me.Label36.Text = "で表示"
        '
        'txtChiisaimojiKakkoChr
        '
        Me.txtChiisaimojiKakkoChr.Location = New System.Drawing.Point(319, 343)
        Me.txtChiisaimojiKakkoChr.Name = "txtChiisaimojiKakkoChr"
        Me.txtChiisaimojiKakkoChr.Size = New System.Drawing.Size(24, 19)
        Me.txtChiisaimojiKakkoChr.TabIndex = 243
        '
        'chkChiisaimojiKakkoFlag
        '
        Me.chkChiisaimojiKakkoFlag.AutoSize = True
        Me.chkChiisaimojiKakkoFlag.Location = New System.Drawing.Point(23, 346)
        Me.chkChiisaimojiKakkoFlag.Name = "chkChiisaimojiKakkoFlag"
        Me.chkChiisaimojiKakkoFlag.Size = New System.Drawing.Size(299, 16)
        Me.chkChiisaimojiKakkoFlag.TabIndex = 242
        Me.chkChiisaimojiKakkoFlag.Text = "［＃○段階小さい文字］～［＃小さい文字終わり］を、括弧"
        Me.chkChiisaimojiKakkoFlag.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(39, 440)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(261, 12)
        Me.Label23.TabIndex = 241
        Me.Label23.Text = "閉じ括弧の直後の句読点を、上方へ1/2文字分シフト"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(60, 196)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(99, 12)
        Me.Label21.TabIndex = 240
        Me.Label21.Text = "行末で折り返さない"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(149, 327)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(39, 12)
        Me.Label20.TabIndex = 239
        Me.Label20.Text = "で表示"
        '
        'txtWarichuuKakkoChr
        '
        Me.txtWarichuuKakkoChr.Location = New System.Drawing.Point(119, 324)
        Me.txtWarichuuKakkoChr.MaxLength = 2
        Me.txtWarichuuKakkoChr.Name = "txtWarichuuKakkoChr"
        Me.txtWarichuuKakkoChr.Size = New System.Drawing.Size(24, 19)
        Me.txtWarichuuKakkoChr.TabIndex = 238
        Me.txtWarichuuKakkoChr.Text = "〔〕"
        '
        'chkWarichuuKakkoFlag
        '
        Me.chkWarichuuKakkoFlag.AutoSize = True
        Me.chkWarichuuKakkoFlag.Location = New System.Drawing.Point(23, 326)
        Me.chkWarichuuKakkoFlag.Name = "chkWarichuuKakkoFlag"
        Me.chkWarichuuKakkoFlag.Size = New System.Drawing.Size(97, 16)
        Me.chkWarichuuKakkoFlag.TabIndex = 237
        Me.chkWarichuuKakkoFlag.Text = "割り注を、括弧"
        Me.chkWarichuuKakkoFlag.UseVisualStyleBackColor = True
        '
        'chkKakkoShift
        '
        Me.chkKakkoShift.AutoSize = True
        Me.chkKakkoShift.Location = New System.Drawing.Point(23, 426)
        Me.chkKakkoShift.Name = "chkKakkoShift"
        Me.chkKakkoShift.Size = New System.Drawing.Size(353, 16)
        Me.chkKakkoShift.TabIndex = 235
        Me.chkKakkoShift.Text = "句読点または閉じ括弧の直後の閉じ括弧を、上方へ1/2文字分シフト"
        Me.chkKakkoShift.UseVisualStyleBackColor = True
        '
        'chkDoAccent
        '
        Me.chkDoAccent.AutoSize = True
        Me.chkDoAccent.Location = New System.Drawing.Point(216, 286)
        Me.chkDoAccent.Name = "chkDoAccent"
        Me.chkDoAccent.Size = New System.Drawing.Size(92, 16)
        Me.chkDoAccent.TabIndex = 234
        Me.chkDoAccent.Text = "アクセント分解"
        Me.chkDoAccent.UseVisualStyleBackColor = True
        '
        'chkRubyShift
        '
        Me.chkRubyShift.AutoSize = True
        Me.chkRubyShift.Location = New System.Drawing.Point(216, 306)
        Me.chkRubyShift.Name = "chkRubyShift"
        Me.chkRubyShift.Size = New System.Drawing.Size(172, 16)
        Me.chkRubyShift.TabIndex = 233
        Me.chkRubyShift.Text = "重なるルビ・注記をずらして表示"
        Me.chkRubyShift.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.DimGray
        Me.Label15.Location = New System.Drawing.Point(152, 41)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(272, 12)
        Me.Label15.TabIndex = 147
        Me.Label15.Text = "これを指定したときは、行末余白を150%以上にして下さい"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(60, 258)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(156, 12)
        Me.Label13.TabIndex = 145
        Me.Label13.Text = "の場合は、改行除去を行わない"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(60, 244)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(195, 12)
        Me.Label12.TabIndex = 144
        Me.Label12.Text = "次行の先頭が 空白 または 右記の文字"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(60, 182)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(199, 12)
        Me.Label11.TabIndex = 143
        Me.Label11.Text = "右記の文字のみの行は仕切線と見なし、"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(71, 262)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 12)
        Me.Label3.TabIndex = 142
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(71, 250)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(0, 12)
        Me.Label25.TabIndex = 141
        '
        'txtNoJoinCharacters
        '
        Me.txtNoJoinCharacters.Location = New System.Drawing.Point(270, 248)
        Me.txtNoJoinCharacters.Name = "txtNoJoinCharacters"
        Me.txtNoJoinCharacters.Size = New System.Drawing.Size(154, 19)
        Me.txtNoJoinCharacters.TabIndex = 140
        '
        'txtNoOrikaeshiCharacters
        '
        Me.txtNoOrikaeshiCharacters.Location = New System.Drawing.Point(270, 186)
        Me.txtNoOrikaeshiCharacters.Name = "txtNoOrikaeshiCharacters"
        Me.txtNoOrikaeshiCharacters.Size = New System.Drawing.Size(154, 19)
        Me.txtNoOrikaeshiCharacters.TabIndex = 138
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 8.0!)
        Me.Label17.ForeColor = System.Drawing.Color.DimGray
        Me.Label17.Location = New System.Drawing.Point(177, 38)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(0, 11)
        Me.Label17.TabIndex = 101
        '
        'chkGyoutouKinsoku2
        '
        Me.chkGyoutouKinsoku2.AutoSize = True
        Me.chkGyoutouKinsoku2.Location = New System.Drawing.Point(42, 40)
        Me.chkGyoutouKinsoku2.Name = "chkGyoutouKinsoku2"
        Me.chkGyoutouKinsoku2.Size = New System.Drawing.Size(96, 16)
        Me.chkGyoutouKinsoku2.TabIndex = 1
        Me.chkGyoutouKinsoku2.Text = "二重行頭禁則"
        Me.chkGyoutouKinsoku2.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(71, 172)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(0, 12)
        Me.Label27.TabIndex = 139
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label10)
        Me.GroupBox11.Controls.Add(Me.Label8)
        Me.GroupBox11.Controls.Add(Me.Label7)
        Me.GroupBox11.Controls.Add(Me.Label2)
        Me.GroupBox11.Controls.Add(Me.txtGyoutouKinsokuCharacters)
        Me.GroupBox11.Controls.Add(Me.Label5)
        Me.GroupBox11.Controls.Add(Me.txtGyoumatsuKinsokuCharacters)
        Me.GroupBox11.Controls.Add(Me.txtGyoutouKinsokuCharacters2)
        Me.GroupBox11.Controls.Add(Me.Label22)
        Me.GroupBox11.Location = New System.Drawing.Point(55, 62)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(381, 95)
        Me.GroupBox11.TabIndex = 137
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "対象文字"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(13, 71)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 113
        Me.Label10.Text = "行末禁則"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 12)
        Me.Label8.TabIndex = 112
        Me.Label8.Text = "二重行頭禁則"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 111
        Me.Label7.Text = "行頭禁則"
        '
        'chkKuzushiji
        '
        Me.chkKuzushiji.AutoSize = True
        Me.chkKuzushiji.Location = New System.Drawing.Point(23, 386)
        Me.chkKuzushiji.Name = "chkKuzushiji"
        Me.chkKuzushiji.Size = New System.Drawing.Size(234, 16)
        Me.chkKuzushiji.TabIndex = 136
        Me.chkKuzushiji.Text = "くずし字（草書体文字）注記をルビとして表示"
        Me.chkKuzushiji.UseVisualStyleBackColor = True
        '
        'chkRemoveRubySpace
        '
        Me.chkRemoveRubySpace.AutoSize = True
        Me.chkRemoveRubySpace.Location = New System.Drawing.Point(23, 306)
        Me.chkRemoveRubySpace.Name = "chkRemoveRubySpace"
        Me.chkRemoveRubySpace.Size = New System.Drawing.Size(121, 16)
        Me.chkRemoveRubySpace.TabIndex = 130
        Me.chkRemoveRubySpace.Text = "ルビ中の空白を除去"
        Me.chkRemoveRubySpace.UseVisualStyleBackColor = True
        '
        'chkShikirisen
        '
        Me.chkShikirisen.AutoSize = True
        Me.chkShikirisen.Location = New System.Drawing.Point(23, 163)
        Me.chkShikirisen.Name = "chkShikirisen"
        Me.chkShikirisen.Size = New System.Drawing.Size(60, 16)
        Me.chkShikirisen.TabIndex = 133
        Me.chkShikirisen.Text = "仕切線"
        Me.chkShikirisen.UseVisualStyleBackColor = True
        '
        'chkNoFontSizeChuuki
        '
        Me.chkNoFontSizeChuuki.AutoSize = True
        Me.chkNoFontSizeChuuki.Location = New System.Drawing.Point(23, 366)
        Me.chkNoFontSizeChuuki.Name = "chkNoFontSizeChuuki"
        Me.chkNoFontSizeChuuki.Size = New System.Drawing.Size(246, 16)
        Me.chkNoFontSizeChuuki.TabIndex = 135
        Me.chkNoFontSizeChuuki.Text = "見出し注記では、フォントサイズ拡大を行わない"
        Me.chkNoFontSizeChuuki.UseVisualStyleBackColor = True
        '
        'chkClipJoinFlag
        '
        Me.chkClipJoinFlag.AutoSize = True
        Me.chkClipJoinFlag.Location = New System.Drawing.Point(23, 225)
        Me.chkClipJoinFlag.Name = "chkClipJoinFlag"
        Me.chkClipJoinFlag.Size = New System.Drawing.Size(331, 16)
        Me.chkClipJoinFlag.TabIndex = 116
        Me.chkClipJoinFlag.Text = "改行除去 （HTMLファイル または クリップボード の場合のみ有効）"
        Me.chkClipJoinFlag.UseVisualStyleBackColor = True
        '
        'chkWordWrap
        '
        Me.chkWordWrap.AutoSize = True
        Me.chkWordWrap.Location = New System.Drawing.Point(23, 286)
        Me.chkWordWrap.Name = "chkWordWrap"
        Me.chkWordWrap.Size = New System.Drawing.Size(76, 16)
        Me.chkWordWrap.TabIndex = 115
        Me.chkWordWrap.Text = "ワードラップ"
        Me.chkWordWrap.UseVisualStyleBackColor = True
        '
        'chkKinsoku
        '
        Me.chkKinsoku.AutoSize = True
        Me.chkKinsoku.Location = New System.Drawing.Point(23, 18)
        Me.chkKinsoku.Name = "chkKinsoku"
        Me.chkKinsoku.Size = New System.Drawing.Size(126, 16)
        Me.chkKinsoku.TabIndex = 114
        Me.chkKinsoku.Text = "行頭・行末禁則処理"
        Me.chkKinsoku.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.chkReplaceHanToZen)
        Me.TabPage2.Controls.Add(Me.chkReplaceKE)
        Me.TabPage2.Controls.Add(Me.chkShowSpace)
        Me.TabPage2.Controls.Add(Me.numTatechuuyokoMax)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.btnHelp)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.chkReplace1)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.chkReplace4)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.chkReplace3)
        Me.TabPage2.Controls.Add(Me.chkReplace2)
        Me.TabPage2.Controls.Add(Me.chkCReplaceMenkuten)
        Me.TabPage2.Controls.Add(Me.chkCReplaceKakko)
        Me.TabPage2.Controls.Add(Me.chkTateChuuYokoS)
        Me.TabPage2.Controls.Add(Me.chkTateChuuYokoDakuten)
        Me.TabPage2.Controls.Add(Me.chkReplace5)
        Me.TabPage2.Controls.Add(Me.Label76)
        Me.TabPage2.Controls.Add(Me.chkCReplaceNum)
        Me.TabPage2.Controls.Add(Me.chkTateChuuYokoQandE)
        Me.TabPage2.Controls.Add(Me.chkCReplaceUnicode)
        Me.TabPage2.Controls.Add(Me.chkCReplaceGaijiList)
        Me.TabPage2.Controls.Add(Me.chkTateChuuYokoNum)
        Me.TabPage2.Controls.Add(Me.chkCReplaceKogaki)
        Me.TabPage2.Controls.Add(Me.chkCReplaceDakuten)
        Me.TabPage2.Controls.Add(Me.chkCReplaceQandE)
        Me.TabPage2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(460, 464)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "外字･置き換え 他"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DimGray
        Me.Label24.Location = New System.Drawing.Point(62, 335)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(343, 11)
        Me.Label24.TabIndex = 231
        Me.Label24.Text = "(前または後に半角空白があるときは、欧文中の単語と見なし、縦中横にしない)"
        '
        'chkReplaceHanToZen
        '
        Me.chkReplaceHanToZen.AutoSize = True
        Me.chkReplaceHanToZen.Location = New System.Drawing.Point(45, 222)
        Me.chkReplaceHanToZen.Name = "chkReplaceHanToZen"
        Me.chkReplaceHanToZen.Size = New System.Drawing.Size(215, 16)
        Me.chkReplaceHanToZen.TabIndex = 230
        Me.chkReplaceHanToZen.Text = "半角1文字の縦中横を全角文字で表示"
        Me.chkReplaceHanToZen.UseVisualStyleBackColor = True
        '
        'chkReplaceKE
        '
        Me.chkReplaceKE.AutoSize = True
        Me.chkReplaceKE.Location = New System.Drawing.Point(45, 426)
        Me.chkReplaceKE.Name = "chkReplaceKE"
        Me.chkReplaceKE.Size = New System.Drawing.Size(120, 16)
        Me.chkReplaceKE.TabIndex = 229
        Me.chkReplaceKE.Text = "「ヶ」 を 「ケ」 で表示"
        Me.chkReplaceKE.UseVisualStyleBackColor = True
        '
        'chkShowSpace
        '
        Me.chkShowSpace.AutoSize = True
        Me.chkShowSpace.Location = New System.Drawing.Point(217, 426)
        Me.chkShowSpace.Name = "chkShowSpace"
        Me.chkShowSpace.Size = New System.Drawing.Size(111, 16)
        Me.chkShowSpace.TabIndex = 228
        Me.chkShowSpace.Text = "空白を □ で表示"
        Me.chkShowSpace.UseVisualStyleBackColor = True
        '
        'numTatechuuyokoMax
        '
        Me.numTatechuuyokoMax.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numTatechuuyokoMax.Location = New System.Drawing.Point(167, 195)
        Me.numTatechuuyokoMax.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numTatechuuyokoMax.Name = "numTatechuuyokoMax"
        Me.numTatechuuyokoMax.Size = New System.Drawing.Size(42, 22)
        Me.numTatechuuyokoMax.TabIndex = 146
        Me.numTatechuuyokoMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numTatechuuyokoMax.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(44, 200)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(108, 12)
        Me.Label19.TabIndex = 145
        Me.Label19.Text = "実行する最大文字数"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(17, 183)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 12)
        Me.Label16.TabIndex = 144
        Me.Label16.Text = "縦中横注記"
        '
        'btnHelp
        '
        Me.btnHelp.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHelp.ForeColor = System.Drawing.Color.DimGray
        Me.btnHelp.Location = New System.Drawing.Point(288, 6)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(150, 18)
        Me.btnHelp.TabIndex = 143
        Me.btnHelp.Text = "「外字注記処理について」参照"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(156, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(211, 12)
        Me.Label6.TabIndex = 128
        Me.Label6.Text = "※［＃第３水準1-94-69］   ※［＃1-2-22］"
        '
        'chkReplace1
        '
        Me.chkReplace1.AutoSize = True
        Me.chkReplace1.Location = New System.Drawing.Point(45, 410)
        Me.chkReplace1.Name = "chkReplace1"
        Me.chkReplace1.Size = New System.Drawing.Size(92, 16)
        Me.chkReplace1.TabIndex = 9
        Me.chkReplace1.Text = "≪ ≫  → 《 》"
        Me.chkReplace1.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(17, 17)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 12)
        Me.Label18.TabIndex = 99
        Me.Label18.Text = "外字注記"
        '
        'chkReplace4
        '
        Me.chkReplace4.AutoSize = True
        Me.chkReplace4.Location = New System.Drawing.Point(45, 394)
        Me.chkReplace4.Name = "chkReplace4"
        Me.chkReplace4.Size = New System.Drawing.Size(104, 16)
        Me.chkReplace4.TabIndex = 12
        Me.chkReplace4.Text = """ """ & "     → 〝 〟"
        Me.chkReplace4.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 363)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "置き換え表示"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(135, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(283, 12)
        Me.Label4.TabIndex = 127
        Me.Label4.Text = "※［＃unicode3431］  ※［＃U+3431］  ※［＃UCS-3431］"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(17, 256)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "自動縦中横"
        '
        'chkReplace3
        '
        Me.chkReplace3.AutoSize = True
        Me.chkReplace3.Location = New System.Drawing.Point(217, 410)
        Me.chkReplace3.Name = "chkReplace3"
        Me.chkReplace3.Size = New System.Drawing.Size(88, 16)
        Me.chkReplace3.TabIndex = 11
        Me.chkReplace3.Text = "<< >> → 《 》"
        Me.chkReplace3.UseVisualStyleBackColor = True
        '
        'chkReplace2
        '
        Me.chkReplace2.AutoSize = True
        Me.chkReplace2.Location = New System.Drawing.Point(217, 394)
        Me.chkReplace2.Name = "chkReplace2"
        Me.chkReplace2.Size = New System.Drawing.Size(88, 16)
        Me.chkReplace2.TabIndex = 10
        Me.chkReplace2.Text = "〈 〉    → 《 》"
        Me.chkReplace2.UseVisualStyleBackColor = True
        '
        'chkCReplaceMenkuten
        '
        Me.chkCReplaceMenkuten.AutoSize = True
        Me.chkCReplaceMenkuten.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkCReplaceMenkuten.Location = New System.Drawing.Point(45, 48)
        Me.chkCReplaceMenkuten.Name = "chkCReplaceMenkuten"
        Me.chkCReplaceMenkuten.Size = New System.Drawing.Size(89, 16)
        Me.chkCReplaceMenkuten.TabIndex = 118
        Me.chkCReplaceMenkuten.Text = "面区点番号"
        Me.chkCReplaceMenkuten.UseVisualStyleBackColor = True
        '
        'chkCReplaceKakko
        '
        Me.chkCReplaceKakko.AutoSize = True
        Me.chkCReplaceKakko.Location = New System.Drawing.Point(45, 150)
        Me.chkCReplaceKakko.Name = "chkCReplaceKakko"
        Me.chkCReplaceKakko.Size = New System.Drawing.Size(197, 16)
        Me.chkCReplaceKakko.TabIndex = 125
        Me.chkCReplaceKakko.Text = " ※［＃括弧５］   ※［＃括弧付き５］"
        Me.chkCReplaceKakko.UseVisualStyleBackColor = True
        '
        'chkTateChuuYokoS
        '
        Me.chkTateChuuYokoS.AutoSize = True
        Me.chkTateChuuYokoS.Location = New System.Drawing.Point(45, 287)
        Me.chkTateChuuYokoS.Name = "chkTateChuuYokoS"
        Me.chkTateChuuYokoS.Size = New System.Drawing.Size(104, 16)
        Me.chkTateChuuYokoS.TabIndex = 122
        Me.chkTateChuuYokoS.Text = "’ｓ ’Ｓ    ｓ’ Ｓ’"
        Me.chkTateChuuYokoS.UseVisualStyleBackColor = True
        '
        'chkTateChuuYokoDakuten
        '
        Me.chkTateChuuYokoDakuten.AutoSize = True
        Me.chkTateChuuYokoDakuten.Location = New System.Drawing.Point(45, 271)
        Me.chkTateChuuYokoDakuten.Name = "chkTateChuuYokoDakuten"
        Me.chkTateChuuYokoDakuten.Size = New System.Drawing.Size(260, 16)
        Me.chkTateChuuYokoDakuten.TabIndex = 121
        Me.chkTateChuuYokoDakuten.Text = "ひらかな+ ゛　ひらかな+ ゜　カタカナ+ ゛　カタカナ+ ゜"
        Me.chkTateChuuYokoDakuten.UseVisualStyleBackColor = True
        '
        'chkReplace5
        '
        Me.chkReplace5.AutoSize = True
        Me.chkReplace5.Location = New System.Drawing.Point(45, 378)
        Me.chkReplace5.Name = "chkReplace5"
        Me.chkReplace5.Size = New System.Drawing.Size(313, 16)
        Me.chkReplace5.TabIndex = 8
        Me.chkReplace5.Text = "全角？？　！？　？！　！！　！！！→ 半角 ?? !? ?! !! !!!"
        Me.chkReplace5.UseVisualStyleBackColor = True
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.DimGray
        Me.Label76.Location = New System.Drawing.Point(147, 66)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(139, 11)
        Me.Label76.TabIndex = 109
        Me.Label76.Text = " (「外字置換リスト」タブで設定)"
        '
        'chkCReplaceNum
        '
        Me.chkCReplaceNum.AutoSize = True
        Me.chkCReplaceNum.Location = New System.Drawing.Point(45, 134)
        Me.chkCReplaceNum.Name = "chkCReplaceNum"
        Me.chkCReplaceNum.Size = New System.Drawing.Size(385, 16)
        Me.chkCReplaceNum.TabIndex = 15
        Me.chkCReplaceNum.Text = " ※［＃丸Ａ］   Ａ［＃「Ａ」は丸囲み］   ※［＃四角Ａ］   ※［＃ローマ数字７］"
        Me.chkCReplaceNum.UseVisualStyleBackColor = True
        '
        'chkTateChuuYokoQandE
        '
        Me.chkTateChuuYokoQandE.AutoSize = True
        Me.chkTateChuuYokoQandE.Location = New System.Drawing.Point(45, 303)
        Me.chkTateChuuYokoQandE.Name = "chkTateChuuYokoQandE"
        Me.chkTateChuuYokoQandE.Size = New System.Drawing.Size(310, 16)
        Me.chkTateChuuYokoQandE.TabIndex = 120
        Me.chkTateChuuYokoQandE.Text = "??  !?  ?!   !!  !!!   および 全角文字に挟まれた単独の ? と ! "
        Me.chkTateChuuYokoQandE.UseVisualStyleBackColor = True
        '
        'chkCReplaceUnicode
        '
        Me.chkCReplaceUnicode.AutoSize = True
        Me.chkCReplaceUnicode.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkCReplaceUnicode.Location = New System.Drawing.Point(45, 32)
        Me.chkCReplaceUnicode.Name = "chkCReplaceUnicode"
        Me.chkCReplaceUnicode.Size = New System.Drawing.Size(70, 16)
        Me.chkCReplaceUnicode.TabIndex = 13
        Me.chkCReplaceUnicode.Text = "unicode"
        Me.chkCReplaceUnicode.UseVisualStyleBackColor = True
        '
        'chkCReplaceGaijiList
        '
        Me.chkCReplaceGaijiList.AutoSize = True
        Me.chkCReplaceGaijiList.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkCReplaceGaijiList.Location = New System.Drawing.Point(45, 64)
        Me.chkCReplaceGaijiList.Name = "chkCReplaceGaijiList"
        Me.chkCReplaceGaijiList.Size = New System.Drawing.Size(103, 16)
        Me.chkCReplaceGaijiList.TabIndex = 17
        Me.chkCReplaceGaijiList.Text = "外字置換リスト"
        Me.chkCReplaceGaijiList.UseVisualStyleBackColor = True
        '
        'chkTateChuuYokoNum
        '
        Me.chkTateChuuYokoNum.AutoSize = True
        Me.chkTateChuuYokoNum.Location = New System.Drawing.Point(45, 319)
        Me.chkTateChuuYokoNum.Name = "chkTateChuuYokoNum"
        Me.chkTateChuuYokoNum.Size = New System.Drawing.Size(264, 16)
        Me.chkTateChuuYokoNum.TabIndex = 119
        Me.chkTateChuuYokoNum.Text = "1文字の半角英数字   2文字の半角英数字と + -"
        Me.chkTateChuuYokoNum.UseVisualStyleBackColor = True
        '
        'chkCReplaceKogaki
        '
        Me.chkCReplaceKogaki.AutoSize = True
        Me.chkCReplaceKogaki.Location = New System.Drawing.Point(45, 102)
        Me.chkCReplaceKogaki.Name = "chkCReplaceKogaki"
        Me.chkCReplaceKogaki.Size = New System.Drawing.Size(353, 16)
        Me.chkCReplaceKogaki.TabIndex = 124
        Me.chkCReplaceKogaki.Text = " ※［＃小書き片仮名ト］   ※［＃小書き「ト」］    ト［＃「ト」は小書き］"
        Me.chkCReplaceKogaki.UseVisualStyleBackColor = True
        '
        'chkCReplaceDakuten
        '
        Me.chkCReplaceDakuten.AutoSize = True
        Me.chkCReplaceDakuten.Location = New System.Drawing.Point(45, 118)
        Me.chkCReplaceDakuten.Name = "chkCReplaceDakuten"
        Me.chkCReplaceDakuten.Size = New System.Drawing.Size(371, 16)
        Me.chkCReplaceDakuten.TabIndex = 16
        Me.chkCReplaceDakuten.Text = " ※［＃濁点付き平仮名あ］   ※［＃濁点付き「あ」］   あ［＃「あ」に濁点］"
        Me.chkCReplaceDakuten.UseVisualStyleBackColor = True
        '
        'chkCReplaceQandE
        '
        Me.chkCReplaceQandE.AutoSize = True
        Me.chkCReplaceQandE.Location = New System.Drawing.Point(45, 86)
        Me.chkCReplaceQandE.Name = "chkCReplaceQandE"
        Me.chkCReplaceQandE.Size = New System.Drawing.Size(352, 16)
        Me.chkCReplaceQandE.TabIndex = 14
        Me.chkCReplaceQandE.Text = " ※［＃二重感嘆符］   ※［＃三重感嘆符］   ※［＃感嘆符疑問符］"
        Me.chkCReplaceQandE.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(1, 0)
        Me.TabControl1.MaximumSize = New System.Drawing.Size(468, 490)
        Me.TabControl1.MinimumSize = New System.Drawing.Size(468, 490)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(468, 490)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox3)
        Me.TabPage5.Controls.Add(Me.GroupBox2)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(460, 464)
        Me.TabPage5.TabIndex = 7
        Me.TabPage5.Text = "文字列置換・（ ）でルビ"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label43)
        Me.GroupBox3.Controls.Add(Me.Label57)
        Me.GroupBox3.Controls.Add(Me.Label58)
        Me.GroupBox3.Controls.Add(Me.Label59)
        Me.GroupBox3.Controls.Add(Me.Label60)
        Me.GroupBox3.Controls.Add(Me.Label61)
        Me.GroupBox3.Controls.Add(Me.Label63)
        Me.GroupBox3.Controls.Add(Me.Label52)
        Me.GroupBox3.Controls.Add(Me.Label53)
        Me.GroupBox3.Controls.Add(Me.Label54)
        Me.GroupBox3.Controls.Add(Me.Label55)
        Me.GroupBox3.Controls.Add(Me.Label51)
        Me.GroupBox3.Controls.Add(Me.Label42)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.chkKakkoRuby)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 209)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(424, 241)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "（　） でルビを指定"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(66, 63)
        Me.Label43.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(169, 12)
        Me.Label43.TabIndex = 32
        Me.Label43.Text = "青空文庫形式の処理を行います。"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(78, 214)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(144, 12)
        Me.Label57.TabIndex = 31
        Me.Label57.Text = "(3) （　）が行頭から始まるもの"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(78, 191)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(179, 12)
        Me.Label58.TabIndex = 30
        Me.Label58.Text = "　　　全角/半角スペース、TABコード"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(90, 202)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(5, 12)
        Me.Label59.TabIndex = 29
        Me.Label59.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(78, 178)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(271, 12)
        Me.Label60.TabIndex = 28
        Me.Label60.Text = "　　　、。，．・：；？！〔｛〈《「『【≪〝〕｝〉》」』】≫〟…‥―"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(78, 158)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(197, 12)
        Me.Label61.TabIndex = 27
        Me.Label61.Text = "(2) （　）の直前に下記の文字がある場合"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(90, 158)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(5, 12)
        Me.Label63.TabIndex = 25
        Me.Label63.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(78, 135)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(128, 12)
        Me.Label52.TabIndex = 24
        Me.Label52.Text = "　　　ー・ヽヾゝゞ丶／＼″"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(78, 122)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(302, 12)
        Me.Label53.TabIndex = 23
        Me.Label53.Text = "　　　ひらかな、カタカナ、全角アルファベット、全角/半角スペース"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(78, 102)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(206, 12)
        Me.Label54.TabIndex = 22
        Me.Label54.Text = "(1) （　）の中に下記以外の文字を含むもの"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(90, 122)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(5, 12)
        Me.Label55.TabIndex = 21
        Me.Label55.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(66, 79)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(323, 12)
        Me.Label51.TabIndex = 20
        Me.Label51.Text = "下の場合はルビではないと判断し、（　）→《　》の置換は行いません。"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(66, 47)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(344, 12)
        Me.Label42.TabIndex = 18
        Me.Label42.Text = "ルビを（　）で示しているテキストを、青空文庫形式の《　》に置換したのち、"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(78, 78)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(5, 12)
        Me.Label34.TabIndex = 17
        Me.Label34.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'chkKakkoRuby
        '
        Me.chkKakkoRuby.BackColor = System.Drawing.Color.Transparent
        Me.chkKakkoRuby.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkKakkoRuby.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkKakkoRuby.Location = New System.Drawing.Point(34, 24)
        Me.chkKakkoRuby.Name = "chkKakkoRuby"
        Me.chkKakkoRuby.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkKakkoRuby.Size = New System.Drawing.Size(193, 15)
        Me.chkKakkoRuby.TabIndex = 16
        Me.chkKakkoRuby.Text = "（　） によるルビの指定を有効にする"
        Me.chkKakkoRuby.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label46)
        Me.GroupBox2.Controls.Add(Me.txtReplStringAfter10)
        Me.GroupBox2.Controls.Add(Me.txtReplStringBefore10)
        Me.GroupBox2.Controls.Add(Me.chkReplFlag10)
        Me.GroupBox2.Controls.Add(Me.Label47)
        Me.GroupBox2.Controls.Add(Me.txtReplStringAfter9)
        Me.GroupBox2.Controls.Add(Me.txtReplStringBefore9)
        Me.GroupBox2.Controls.Add(Me.chkReplFlag9)
        Me.GroupBox2.Controls.Add(Me.Label48)
        Me.GroupBox2.Controls.Add(Me.txtReplStringAfter8)
        Me.GroupBox2.Controls.Add(Me.txtReplStringBefore8)
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Controls.Add(Me.chkReplFlag8)
        Me.GroupBox2.Controls.Add(Me.Label49)
        Me.GroupBox2.Controls.Add(Me.txtReplStringAfter7)
        Me.GroupBox2.Controls.Add(Me.txtReplStringBefore7)
        Me.GroupBox2.Controls.Add(Me.chkReplFlag7)
        Me.GroupBox2.Controls.Add(Me.Label50)
        Me.GroupBox2.Controls.Add(Me.txtReplStringAfter6)
        Me.GroupBox2.Controls.Add(Me.txtReplStringBefore6)
        Me.GroupBox2.Controls.Add(Me.chkReplFlag6)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.Label44)
        Me.GroupBox2.Controls.Add(Me.txtReplStringAfter5)
        Me.GroupBox2.Controls.Add(Me.txtReplStringBefore5)
        Me.GroupBox2.Controls.Add(Me.chkReplFlag5)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.txtReplStringAfter4)
        Me.GroupBox2.Controls.Add(Me.txtReplStringBefore4)
        Me.GroupBox2.Controls.Add(Me.chkReplFlag4)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.txtReplStringAfter3)
        Me.GroupBox2.Controls.Add(Me.txtReplStringBefore3)
        Me.GroupBox2.Controls.Add(Me.chkReplFlag3)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.txtReplStringAfter2)
        Me.GroupBox2.Controls.Add(Me.txtReplStringBefore2)
        Me.GroupBox2.Controls.Add(Me.chkReplFlag2)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.txtReplStringAfter1)
        Me.GroupBox2.Controls.Add(Me.txtReplStringBefore1)
        Me.GroupBox2.Controls.Add(Me.chkReplFlag1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 10)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(424, 183)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "文字列置換"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(318, 120)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(17, 12)
        Me.Label46.TabIndex = 46
        Me.Label46.Text = "→"
        '
        'txtReplStringAfter10
        '
        Me.txtReplStringAfter10.Location = New System.Drawing.Point(336, 117)
        Me.txtReplStringAfter10.Name = "txtReplStringAfter10"
        Me.txtReplStringAfter10.Size = New System.Drawing.Size(74, 19)
        Me.txtReplStringAfter10.TabIndex = 45
        '
        'txtReplStringBefore10
        '
        Me.txtReplStringBefore10.Location = New System.Drawing.Point(242, 117)
        Me.txtReplStringBefore10.Name = "txtReplStringBefore10"
        Me.txtReplStringBefore10.Size = New System.Drawing.Size(74, 19)
        Me.txtReplStringBefore10.TabIndex = 44
        '
        'chkReplFlag10
        '
        Me.chkReplFlag10.AutoSize = True
        Me.chkReplFlag10.Location = New System.Drawing.Point(220, 120)
        Me.chkReplFlag10.Name = "chkReplFlag10"
        Me.chkReplFlag10.Size = New System.Drawing.Size(15, 14)
        Me.chkReplFlag10.TabIndex = 43
        Me.chkReplFlag10.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(318, 96)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(17, 12)
        Me.Label47.TabIndex = 42
        Me.Label47.Text = "→"
        '
        'txtReplStringAfter9
        '
        Me.txtReplStringAfter9.Location = New System.Drawing.Point(336, 93)
        Me.txtReplStringAfter9.Name = "txtReplStringAfter9"
        Me.txtReplStringAfter9.Size = New System.Drawing.Size(74, 19)
        Me.txtReplStringAfter9.TabIndex = 41
        '
        'txtReplStringBefore9
        '
        Me.txtReplStringBefore9.Location = New System.Drawing.Point(242, 93)
        Me.txtReplStringBefore9.Name = "txtReplStringBefore9"
        Me.txtReplStringBefore9.Size = New System.Drawing.Size(74, 19)
        Me.txtReplStringBefore9.TabIndex = 40
        '
        'chkReplFlag9
        '
        Me.chkReplFlag9.AutoSize = True
        Me.chkReplFlag9.Location = New System.Drawing.Point(220, 96)
        Me.chkReplFlag9.Name = "chkReplFlag9"
        Me.chkReplFlag9.Size = New System.Drawing.Size(15, 14)
        Me.chkReplFlag9.TabIndex = 39
        Me.chkReplFlag9.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(318, 72)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(17, 12)
        Me.Label48.TabIndex = 38
        Me.Label48.Text = "→"
        '
        'txtReplStringAfter8
        '
        Me.txtReplStringAfter8.Location = New System.Drawing.Point(336, 69)
        Me.txtReplStringAfter8.Name = "txtReplStringAfter8"
        Me.txtReplStringAfter8.Size = New System.Drawing.Size(74, 19)
        Me.txtReplStringAfter8.TabIndex = 37
        '
        'txtReplStringBefore8
        '
        Me.txtReplStringBefore8.Location = New System.Drawing.Point(242, 69)
        Me.txtReplStringBefore8.Name = "txtReplStringBefore8"
        Me.txtReplStringBefore8.Size = New System.Drawing.Size(74, 19)
        Me.txtReplStringBefore8.TabIndex = 36
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.DimGray
        Me.Label45.Location = New System.Drawing.Point(42, 159)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(119, 12)
        Me.Label45.TabIndex = 26
        Me.Label45.Text = "変更することもできます。"
        '
        'chkReplFlag8
        '
        Me.chkReplFlag8.AutoSize = True
        Me.chkReplFlag8.Location = New System.Drawing.Point(220, 72)
        Me.chkReplFlag8.Name = "chkReplFlag8"
        Me.chkReplFlag8.Size = New System.Drawing.Size(15, 14)
        Me.chkReplFlag8.TabIndex = 35
        Me.chkReplFlag8.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(318, 48)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(17, 12)
        Me.Label49.TabIndex = 34
        Me.Label49.Text = "→"
        '
        'txtReplStringAfter7
        '
        Me.txtReplStringAfter7.Location = New System.Drawing.Point(336, 45)
        Me.txtReplStringAfter7.Name = "txtReplStringAfter7"
        Me.txtReplStringAfter7.Size = New System.Drawing.Size(74, 19)
        Me.txtReplStringAfter7.TabIndex = 33
        '
        'txtReplStringBefore7
        '
        Me.txtReplStringBefore7.Location = New System.Drawing.Point(242, 45)
        Me.txtReplStringBefore7.Name = "txtReplStringBefore7"
        Me.txtReplStringBefore7.Size = New System.Drawing.Size(74, 19)
        Me.txtReplStringBefore7.TabIndex = 32
        '
        'chkReplFlag7
        '
        Me.chkReplFlag7.AutoSize = True
        Me.chkReplFlag7.Location = New System.Drawing.Point(220, 48)
        Me.chkReplFlag7.Name = "chkReplFlag7"
        Me.chkReplFlag7.Size = New System.Drawing.Size(15, 14)
        Me.chkReplFlag7.TabIndex = 31
        Me.chkReplFlag7.UseVisualStyleBackColor = True
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(318, 24)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(17, 12)
        Me.Label50.TabIndex = 30
        Me.Label50.Text = "→"
        '
        'txtReplStringAfter6
        '
        Me.txtReplStringAfter6.Location = New System.Drawing.Point(336, 21)
        Me.txtReplStringAfter6.Name = "txtReplStringAfter6"
        Me.txtReplStringAfter6.Size = New System.Drawing.Size(74, 19)
        Me.txtReplStringAfter6.TabIndex = 29
        '
        'txtReplStringBefore6
        '
        Me.txtReplStringBefore6.Location = New System.Drawing.Point(242, 21)
        Me.txtReplStringBefore6.Name = "txtReplStringBefore6"
        Me.txtReplStringBefore6.Size = New System.Drawing.Size(74, 19)
        Me.txtReplStringBefore6.TabIndex = 28
        '
        'chkReplFlag6
        '
        Me.chkReplFlag6.AutoSize = True
        Me.chkReplFlag6.Location = New System.Drawing.Point(220, 24)
        Me.chkReplFlag6.Name = "chkReplFlag6"
        Me.chkReplFlag6.Size = New System.Drawing.Size(15, 14)
        Me.chkReplFlag6.TabIndex = 27
        Me.chkReplFlag6.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.DimGray
        Me.Label37.Location = New System.Drawing.Point(42, 144)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(360, 12)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "文字列置換は、ルビや注記の処理に先立って実行されるので、ルビや注記を"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(110, 120)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(17, 12)
        Me.Label44.TabIndex = 24
        Me.Label44.Text = "→"
        '
        'txtReplStringAfter5
        '
        Me.txtReplStringAfter5.Location = New System.Drawing.Point(128, 117)
        Me.txtReplStringAfter5.Name = "txtReplStringAfter5"
        Me.txtReplStringAfter5.Size = New System.Drawing.Size(74, 19)
        Me.txtReplStringAfter5.TabIndex = 23
        '
        'txtReplStringBefore5
        '
        Me.txtReplStringBefore5.Location = New System.Drawing.Point(34, 117)
        Me.txtReplStringBefore5.Name = "txtReplStringBefore5"
        Me.txtReplStringBefore5.Size = New System.Drawing.Size(74, 19)
        Me.txtReplStringBefore5.TabIndex = 22
        '
        'chkReplFlag5
        '
        Me.chkReplFlag5.AutoSize = True
        Me.chkReplFlag5.Location = New System.Drawing.Point(13, 117)
        Me.chkReplFlag5.Name = "chkReplFlag5"
        Me.chkReplFlag5.Size = New System.Drawing.Size(15, 14)
        Me.chkReplFlag5.TabIndex = 21
        Me.chkReplFlag5.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(110, 96)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(17, 12)
        Me.Label41.TabIndex = 18
        Me.Label41.Text = "→"
        '
        'txtReplStringAfter4
        '
        Me.txtReplStringAfter4.Location = New System.Drawing.Point(128, 93)
        Me.txtReplStringAfter4.Name = "txtReplStringAfter4"
        Me.txtReplStringAfter4.Size = New System.Drawing.Size(74, 19)
        Me.txtReplStringAfter4.TabIndex = 17
        '
        'txtReplStringBefore4
        '
        Me.txtReplStringBefore4.Location = New System.Drawing.Point(34, 93)
        Me.txtReplStringBefore4.Name = "txtReplStringBefore4"
        Me.txtReplStringBefore4.Size = New System.Drawing.Size(74, 19)
        Me.txtReplStringBefore4.TabIndex = 16
        '
        'chkReplFlag4
        '
        Me.chkReplFlag4.AutoSize = True
        Me.chkReplFlag4.Location = New System.Drawing.Point(13, 93)
        Me.chkReplFlag4.Name = "chkReplFlag4"
        Me.chkReplFlag4.Size = New System.Drawing.Size(15, 14)
        Me.chkReplFlag4.TabIndex = 15
        Me.chkReplFlag4.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(110, 72)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(17, 12)
        Me.Label40.TabIndex = 14
        Me.Label40.Text = "→"
        '
        'txtReplStringAfter3
        '
        Me.txtReplStringAfter3.Location = New System.Drawing.Point(128, 69)
        Me.txtReplStringAfter3.Name = "txtReplStringAfter3"
        Me.txtReplStringAfter3.Size = New System.Drawing.Size(74, 19)
        Me.txtReplStringAfter3.TabIndex = 13
        '
        'txtReplStringBefore3
        '
        Me.txtReplStringBefore3.Location = New System.Drawing.Point(34, 69)
        Me.txtReplStringBefore3.Name = "txtReplStringBefore3"
        Me.txtReplStringBefore3.Size = New System.Drawing.Size(74, 19)
        Me.txtReplStringBefore3.TabIndex = 12
        '
        'chkReplFlag3
        '
        Me.chkReplFlag3.AutoSize = True
        Me.chkReplFlag3.Location = New System.Drawing.Point(13, 69)
        Me.chkReplFlag3.Name = "chkReplFlag3"
        Me.chkReplFlag3.Size = New System.Drawing.Size(15, 14)
        Me.chkReplFlag3.TabIndex = 11
        Me.chkReplFlag3.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(110, 48)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(17, 12)
        Me.Label39.TabIndex = 10
        Me.Label39.Text = "→"
        '
        'txtReplStringAfter2
        '
        Me.txtReplStringAfter2.Location = New System.Drawing.Point(128, 45)
        Me.txtReplStringAfter2.Name = "txtReplStringAfter2"
        Me.txtReplStringAfter2.Size = New System.Drawing.Size(74, 19)
        Me.txtReplStringAfter2.TabIndex = 9
        '
        'txtReplStringBefore2
        '
        Me.txtReplStringBefore2.Location = New System.Drawing.Point(34, 45)
        Me.txtReplStringBefore2.Name = "txtReplStringBefore2"
        Me.txtReplStringBefore2.Size = New System.Drawing.Size(74, 19)
        Me.txtReplStringBefore2.TabIndex = 8
        '
        'chkReplFlag2
        '
        Me.chkReplFlag2.AutoSize = True
        Me.chkReplFlag2.Location = New System.Drawing.Point(13, 45)
        Me.chkReplFlag2.Name = "chkReplFlag2"
        Me.chkReplFlag2.Size = New System.Drawing.Size(15, 14)
        Me.chkReplFlag2.TabIndex = 7
        Me.chkReplFlag2.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(110, 24)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(17, 12)
        Me.Label38.TabIndex = 6
        Me.Label38.Text = "→"
        '
        'txtReplStringAfter1
        '
        Me.txtReplStringAfter1.Location = New System.Drawing.Point(128, 21)
        Me.txtReplStringAfter1.Name = "txtReplStringAfter1"
        Me.txtReplStringAfter1.Size = New System.Drawing.Size(74, 19)
        Me.txtReplStringAfter1.TabIndex = 5
        '
        'txtReplStringBefore1
        '
        Me.txtReplStringBefore1.Location = New System.Drawing.Point(34, 21)
        Me.txtReplStringBefore1.Name = "txtReplStringBefore1"
        Me.txtReplStringBefore1.Size = New System.Drawing.Size(74, 19)
        Me.txtReplStringBefore1.TabIndex = 4
        '
        'chkReplFlag1
        '
        Me.chkReplFlag1.AutoSize = True
        Me.chkReplFlag1.Location = New System.Drawing.Point(13, 21)
        Me.chkReplFlag1.Name = "chkReplFlag1"
        Me.chkReplFlag1.Size = New System.Drawing.Size(15, 14)
        Me.chkReplFlag1.TabIndex = 3
        Me.chkReplFlag1.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(460, 464)
        Me.TabPage4.TabIndex = 6
        Me.TabPage4.Text = "非青空文庫"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkNonAozora)
        Me.GroupBox1.Controls.Add(Me.lblNonAozora)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(424, 268)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "非青空文庫形式"
        '
        'chkNonAozora
        '
        Me.chkNonAozora.AutoSize = True
        Me.chkNonAozora.Location = New System.Drawing.Point(34, 28)
        Me.chkNonAozora.Name = "chkNonAozora"
        Me.chkNonAozora.Size = New System.Drawing.Size(239, 16)
        Me.chkNonAozora.TabIndex = 0
        Me.chkNonAozora.Text = "青空文庫形式のルビや注記などを処理しない"
        Me.chkNonAozora.UseVisualStyleBackColor = True
        '
        'lblNonAozora
        '
        Me.lblNonAozora.AutoSize = True
        Me.lblNonAozora.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNonAozora.ForeColor = System.Drawing.Color.Blue
        Me.lblNonAozora.Location = New System.Drawing.Point(72, 232)
        Me.lblNonAozora.Name = "lblNonAozora"
        Me.lblNonAozora.Size = New System.Drawing.Size(244, 16)
        Me.lblNonAozora.TabIndex = 9
        Me.lblNonAozora.Text = "青空文庫形式の処理を行いません"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(56, 152)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(260, 12)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "(6)  ""底本：「……」""の添え書きの前で改ページしない"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(56, 57)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(271, 12)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "(1)  ""《》"" や ""｜"" を、ルビとして処理せず、そのまま表示"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.DimGray
        Me.Label33.Location = New System.Drawing.Point(32, 209)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(160, 12)
        Me.Label33.TabIndex = 7
        Me.Label33.Text = "ワードラップ などは実行されます。"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(56, 133)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(309, 12)
        Me.Label35.TabIndex = 10
        Me.Label35.Text = "(5)  ""【テキスト中に現れる記号について】"" の凡例をそのまま表示"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.DimGray
        Me.Label28.Location = New System.Drawing.Point(32, 194)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(358, 12)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "場合に指定します。　行頭・行末禁則処理、自動縦中横、置き換え表示、"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(56, 76)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(247, 12)
        Me.Label30.TabIndex = 4
        Me.Label30.Text = "(2)  ""［＃……］"" の注記を処理せず、そのまま表示"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.DimGray
        Me.Label26.Location = New System.Drawing.Point(32, 179)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(339, 12)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "青空文庫形式でないテキストで、ルビや注記の解釈・処理をさせたくない"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(56, 95)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(307, 12)
        Me.Label31.TabIndex = 5
        Me.Label31.Text = "(3)  ""／＼"" と ""／″＼"" で表記される「踊り字」をそのまま表示"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(56, 114)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(337, 12)
        Me.Label32.TabIndex = 6
        Me.Label32.Text = "(4)  ""〔　〕"" に囲まれた欧文のアクセント分解を処理せず、そのまま表示"
        '
        'Form31
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(468, 523)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnInitialize)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(484, 562)
        Me.MinimumSize = New System.Drawing.Size(467, 562)
        Me.Name = "Form31"
        Me.ShowInTaskbar = False
        Me.Text = "テキスト処理"
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.numTatechuuyokoMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
