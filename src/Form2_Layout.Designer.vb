Partial Class Form2
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnInitialize = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnProofReadingHelp = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnKogakikanaColor = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lblKogakikanaColor = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnGaijiColor = New System.Windows.Forms.Button()
        Me.btnTextGroup2Color = New System.Windows.Forms.Button()
        Me.btnTextGroup1Color = New System.Windows.Forms.Button()
        Me.btnKatakanaColor = New System.Windows.Forms.Button()
        Me.btnDainisuijunColor = New System.Windows.Forms.Button()
        Me.btnHenkakuColor = New System.Windows.Forms.Button()
        Me.txtTextGroup1 = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblTextGroup1Color = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lblGaijiColor = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtTextGroup2 = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblTextGroup2Color = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblKatakanaColor = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblDainisuijunColor = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.lblHankakuColor = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkProofreadingMode = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.txtHtmlExtension = New System.Windows.Forms.TextBox()
        Me.txtTextExtension = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbnUpdateAuto = New System.Windows.Forms.RadioButton()
        Me.rbnUpdateManual = New System.Windows.Forms.RadioButton()
        Me.chkCheckUpdate = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkTopMostFlag = New System.Windows.Forms.CheckBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.rbnName2 = New System.Windows.Forms.RadioButton()
        Me.rbnName1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.chkShowToolTips = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.numFontSize = New System.Windows.Forms.NumericUpDown()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.rbnNo = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.rbnArchive = New System.Windows.Forms.RadioButton()
        Me.rbnFolder = New System.Windows.Forms.RadioButton()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmb40 = New System.Windows.Forms.ComboBox()
        Me.cmb6 = New System.Windows.Forms.ComboBox()
        Me.cmb43 = New System.Windows.Forms.ComboBox()
        Me.cmb42 = New System.Windows.Forms.ComboBox()
        Me.cmb47 = New System.Windows.Forms.ComboBox()
        Me.cmb35 = New System.Windows.Forms.ComboBox()
        Me.cmb39 = New System.Windows.Forms.ComboBox()
        Me.cmb3 = New System.Windows.Forms.ComboBox()
        Me.cmb34 = New System.Windows.Forms.ComboBox()
        Me.cmb33 = New System.Windows.Forms.ComboBox()
        Me.cmb31 = New System.Windows.Forms.ComboBox()
        Me.cmb38 = New System.Windows.Forms.ComboBox()
        Me.cmb41 = New System.Windows.Forms.ComboBox()
        Me.cmb36 = New System.Windows.Forms.ComboBox()
        Me.cmb45 = New System.Windows.Forms.ComboBox()
        Me.cmb30 = New System.Windows.Forms.ComboBox()
        Me.cmb29 = New System.Windows.Forms.ComboBox()
        Me.cmb44 = New System.Windows.Forms.ComboBox()
        Me.cmb28 = New System.Windows.Forms.ComboBox()
        Me.cmb27 = New System.Windows.Forms.ComboBox()
        Me.cmb26 = New System.Windows.Forms.ComboBox()
        Me.cmb25 = New System.Windows.Forms.ComboBox()
        Me.cmb24 = New System.Windows.Forms.ComboBox()
        Me.cmb23 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmb37 = New System.Windows.Forms.ComboBox()
        Me.cmb14 = New System.Windows.Forms.ComboBox()
        Me.cmb13 = New System.Windows.Forms.ComboBox()
        Me.cmb32 = New System.Windows.Forms.ComboBox()
        Me.cmb22 = New System.Windows.Forms.ComboBox()
        Me.cmb21 = New System.Windows.Forms.ComboBox()
        Me.cmb20 = New System.Windows.Forms.ComboBox()
        Me.cmb19 = New System.Windows.Forms.ComboBox()
        Me.cmb18 = New System.Windows.Forms.ComboBox()
        Me.cmb17 = New System.Windows.Forms.ComboBox()
        Me.cmb16 = New System.Windows.Forms.ComboBox()
        Me.cmb15 = New System.Windows.Forms.ComboBox()
        Me.cmb12 = New System.Windows.Forms.ComboBox()
        Me.cmb11 = New System.Windows.Forms.ComboBox()
        Me.cmb10 = New System.Windows.Forms.ComboBox()
        Me.cmb9 = New System.Windows.Forms.ComboBox()
        Me.cmb8 = New System.Windows.Forms.ComboBox()
        Me.cmb7 = New System.Windows.Forms.ComboBox()
        Me.cmb46 = New System.Windows.Forms.ComboBox()
        Me.cmb5 = New System.Windows.Forms.ComboBox()
        Me.cmb4 = New System.Windows.Forms.ComboBox()
        Me.cmb2 = New System.Windows.Forms.ComboBox()
        Me.cmb1 = New System.Windows.Forms.ComboBox()
        Me.cmb0 = New System.Windows.Forms.ComboBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.label6 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.chkTouchPanelMode = New System.Windows.Forms.CheckBox()
        Me.grpTouchPanelMode = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.chkTopEndFunction = New System.Windows.Forms.CheckBox()
        Me.chkClickMenuAndBar = New System.Windows.Forms.CheckBox()
        Me.chkLeftClickChuuki = New System.Windows.Forms.CheckBox()
        Me.chkRightSideBack = New System.Windows.Forms.CheckBox()
        Me.chkMousePointerInvisible = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbnAutoHideOff = New System.Windows.Forms.RadioButton()
        Me.rbnAutoHideOn = New System.Windows.Forms.RadioButton()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.rbnWheelLine = New System.Windows.Forms.RadioButton()
        Me.rbnWheelPage = New System.Windows.Forms.RadioButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.numFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.grpTouchPanelMode.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(346, 503)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 26)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(273, 503)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(67, 26)
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = "決定"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnInitialize
        '
        Me.btnInitialize.Location = New System.Drawing.Point(6, 503)
        Me.btnInitialize.Name = "btnInitialize"
        Me.btnInitialize.Size = New System.Drawing.Size(98, 26)
        Me.btnInitialize.TabIndex = 24
        Me.btnInitialize.Text = "機能設定初期化"
        Me.btnInitialize.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(414, 475)
        Me.TabPage2.TabIndex = 9
        Me.TabPage2.Text = "拡張子・校正モード"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnProofReadingHelp)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.btnKogakikanaColor)
        Me.GroupBox5.Controls.Add(Me.Panel6)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.btnGaijiColor)
        Me.GroupBox5.Controls.Add(Me.btnTextGroup2Color)
        Me.GroupBox5.Controls.Add(Me.btnTextGroup1Color)
        Me.GroupBox5.Controls.Add(Me.btnKatakanaColor)
        Me.GroupBox5.Controls.Add(Me.btnDainisuijunColor)
        Me.GroupBox5.Controls.Add(Me.btnHenkakuColor)
        Me.GroupBox5.Controls.Add(Me.txtTextGroup1)
        Me.GroupBox5.Controls.Add(Me.Panel2)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.Panel5)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.txtTextGroup2)
        Me.GroupBox5.Controls.Add(Me.Panel4)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.Panel3)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.Panel1)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Panel8)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.chkProofreadingMode)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Location = New System.Drawing.Point(15, 182)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(380, 280)
        Me.GroupBox5.TabIndex = 428
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "校正モード"
        '
        'btnProofReadingHelp
        '
        Me.btnProofReadingHelp.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnProofReadingHelp.ForeColor = System.Drawing.Color.DimGray
        Me.btnProofReadingHelp.Location = New System.Drawing.Point(181, 59)
        Me.btnProofReadingHelp.Name = "btnProofReadingHelp"
        Me.btnProofReadingHelp.Size = New System.Drawing.Size(130, 18)
        Me.btnProofReadingHelp.TabIndex = 462
        Me.btnProofReadingHelp.Text = "「校正モードについて」参照"
        Me.btnProofReadingHelp.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(19, 38)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(258, 12)
        Me.Label13.TabIndex = 461
        Me.Label13.Text = "(指定が重複する場合は、後の指定が優先されます。)"
        '
        'btnKogakikanaColor
        '
        Me.btnKogakikanaColor.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKogakikanaColor.Location = New System.Drawing.Point(331, 125)
        Me.btnKogakikanaColor.Name = "btnKogakikanaColor"
        Me.btnKogakikanaColor.Size = New System.Drawing.Size(20, 16)
        Me.btnKogakikanaColor.TabIndex = 431
        Me.btnKogakikanaColor.Text = "…"
        Me.btnKogakikanaColor.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Silver
        Me.Panel6.Controls.Add(Me.lblKogakikanaColor)
        Me.Panel6.Location = New System.Drawing.Point(295, 126)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(31, 14)
        Me.Panel6.TabIndex = 460
        '
        'lblKogakikanaColor
        '
        Me.lblKogakikanaColor.AutoSize = True
        Me.lblKogakikanaColor.ForeColor = System.Drawing.Color.Black
        Me.lblKogakikanaColor.Location = New System.Drawing.Point(1, 1)
        Me.lblKogakikanaColor.Name = "lblKogakikanaColor"
        Me.lblKogakikanaColor.Size = New System.Drawing.Size(29, 12)
        Me.lblKogakikanaColor.TabIndex = 186
        Me.lblKogakikanaColor.Text = "□□"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(71, 127)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(151, 12)
        Me.Label15.TabIndex = 459
        Me.Label15.Text = "小書きひらかな・小書きカタカナ"
        '
        'btnGaijiColor
        '
        Me.btnGaijiColor.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGaijiColor.Location = New System.Drawing.Point(331, 165)
        Me.btnGaijiColor.Name = "btnGaijiColor"
        Me.btnGaijiColor.Size = New System.Drawing.Size(20, 16)
        Me.btnGaijiColor.TabIndex = 433
        Me.btnGaijiColor.Text = "…"
        Me.btnGaijiColor.UseVisualStyleBackColor = True
        '
        'btnTextGroup2Color
        '
        Me.btnTextGroup2Color.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnTextGroup2Color.Location = New System.Drawing.Point(331, 227)
        Me.btnTextGroup2Color.Name = "btnTextGroup2Color"
        Me.btnTextGroup2Color.Size = New System.Drawing.Size(20, 16)
        Me.btnTextGroup2Color.TabIndex = 435
        Me.btnTextGroup2Color.Text = "…"
        Me.btnTextGroup2Color.UseVisualStyleBackColor = True
        '
        'btnTextGroup1Color
        '
        Me.btnTextGroup1Color.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnTextGroup1Color.Location = New System.Drawing.Point(331, 185)
        Me.btnTextGroup1Color.Name = "btnTextGroup1Color"
        Me.btnTextGroup1Color.Size = New System.Drawing.Size(20, 16)
        Me.btnTextGroup1Color.TabIndex = 434
        Me.btnTextGroup1Color.Text = "…"
        Me.btnTextGroup1Color.UseVisualStyleBackColor = True
        '
        'btnKatakanaColor
        '
        Me.btnKatakanaColor.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKatakanaColor.Location = New System.Drawing.Point(331, 105)
        Me.btnKatakanaColor.Name = "btnKatakanaColor"
        Me.btnKatakanaColor.Size = New System.Drawing.Size(20, 16)
        Me.btnKatakanaColor.TabIndex = 430
        Me.btnKatakanaColor.Text = "…"
        Me.btnKatakanaColor.UseVisualStyleBackColor = True
        '
        'btnDainisuijunColor
        '
        Me.btnDainisuijunColor.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDainisuijunColor.Location = New System.Drawing.Point(331, 145)
        Me.btnDainisuijunColor.Name = "btnDainisuijunColor"
        Me.btnDainisuijunColor.Size = New System.Drawing.Size(20, 16)
        Me.btnDainisuijunColor.TabIndex = 432
        Me.btnDainisuijunColor.Text = "…"
        Me.btnDainisuijunColor.UseVisualStyleBackColor = True
        '
        'btnHenkakuColor
        '
        Me.btnHenkakuColor.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHenkakuColor.Location = New System.Drawing.Point(331, 84)
        Me.btnHenkakuColor.Name = "btnHenkakuColor"
        Me.btnHenkakuColor.Size = New System.Drawing.Size(20, 16)
        Me.btnHenkakuColor.TabIndex = 429
        Me.btnHenkakuColor.Text = "…"
        Me.btnHenkakuColor.UseVisualStyleBackColor = True
        '
        'txtTextGroup1
        '
        Me.txtTextGroup1.Location = New System.Drawing.Point(72, 203)
        Me.txtTextGroup1.Name = "txtTextGroup1"
        Me.txtTextGroup1.Size = New System.Drawing.Size(288, 19)
        Me.txtTextGroup1.TabIndex = 427
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Silver
        Me.Panel2.Controls.Add(Me.lblTextGroup1Color)
        Me.Panel2.Location = New System.Drawing.Point(295, 186)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(31, 14)
        Me.Panel2.TabIndex = 451
        '
        'lblTextGroup1Color
        '
        Me.lblTextGroup1Color.AutoSize = True
        Me.lblTextGroup1Color.ForeColor = System.Drawing.Color.Black
        Me.lblTextGroup1Color.Location = New System.Drawing.Point(1, 1)
        Me.lblTextGroup1Color.Name = "lblTextGroup1Color"
        Me.lblTextGroup1Color.Size = New System.Drawing.Size(29, 12)
        Me.lblTextGroup1Color.TabIndex = 186
        Me.lblTextGroup1Color.Text = "□□"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(71, 187)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(112, 12)
        Me.Label16.TabIndex = 450
        Me.Label16.Text = "下に指定した文字（１）"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Silver
        Me.Panel5.Controls.Add(Me.lblGaijiColor)
        Me.Panel5.Location = New System.Drawing.Point(295, 166)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(31, 14)
        Me.Panel5.TabIndex = 448
        '
        'lblGaijiColor
        '
        Me.lblGaijiColor.AutoSize = True
        Me.lblGaijiColor.ForeColor = System.Drawing.Color.Black
        Me.lblGaijiColor.Location = New System.Drawing.Point(1, 1)
        Me.lblGaijiColor.Name = "lblGaijiColor"
        Me.lblGaijiColor.Size = New System.Drawing.Size(29, 12)
        Me.lblGaijiColor.TabIndex = 186
        Me.lblGaijiColor.Text = "□□"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(71, 167)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(108, 12)
        Me.Label25.TabIndex = 447
        Me.Label25.Text = "shiftJISコード外文字"
        '
        'txtTextGroup2
        '
        Me.txtTextGroup2.Location = New System.Drawing.Point(72, 245)
        Me.txtTextGroup2.Name = "txtTextGroup2"
        Me.txtTextGroup2.Size = New System.Drawing.Size(288, 19)
        Me.txtTextGroup2.TabIndex = 428
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Silver
        Me.Panel4.Controls.Add(Me.lblTextGroup2Color)
        Me.Panel4.Location = New System.Drawing.Point(295, 228)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(31, 14)
        Me.Panel4.TabIndex = 444
        '
        'lblTextGroup2Color
        '
        Me.lblTextGroup2Color.AutoSize = True
        Me.lblTextGroup2Color.ForeColor = System.Drawing.Color.Black
        Me.lblTextGroup2Color.Location = New System.Drawing.Point(1, 1)
        Me.lblTextGroup2Color.Name = "lblTextGroup2Color"
        Me.lblTextGroup2Color.Size = New System.Drawing.Size(29, 12)
        Me.lblTextGroup2Color.TabIndex = 186
        Me.lblTextGroup2Color.Text = "□□"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(71, 229)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(112, 12)
        Me.Label22.TabIndex = 443
        Me.Label22.Text = "下に指定した文字（２）"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Silver
        Me.Panel3.Controls.Add(Me.lblKatakanaColor)
        Me.Panel3.Location = New System.Drawing.Point(295, 106)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(31, 14)
        Me.Panel3.TabIndex = 438
        '
        'lblKatakanaColor
        '
        Me.lblKatakanaColor.AutoSize = True
        Me.lblKatakanaColor.ForeColor = System.Drawing.Color.Black
        Me.lblKatakanaColor.Location = New System.Drawing.Point(1, 1)
        Me.lblKatakanaColor.Name = "lblKatakanaColor"
        Me.lblKatakanaColor.Size = New System.Drawing.Size(29, 12)
        Me.lblKatakanaColor.TabIndex = 186
        Me.lblKatakanaColor.Text = "□□"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(70, 107)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(110, 12)
        Me.Label18.TabIndex = 437
        Me.Label18.Text = "カタカナ （""ー""を含む）"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Controls.Add(Me.lblDainisuijunColor)
        Me.Panel1.Location = New System.Drawing.Point(295, 146)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(31, 14)
        Me.Panel1.TabIndex = 435
        '
        'lblDainisuijunColor
        '
        Me.lblDainisuijunColor.AutoSize = True
        Me.lblDainisuijunColor.ForeColor = System.Drawing.Color.Black
        Me.lblDainisuijunColor.Location = New System.Drawing.Point(1, 1)
        Me.lblDainisuijunColor.Name = "lblDainisuijunColor"
        Me.lblDainisuijunColor.Size = New System.Drawing.Size(29, 12)
        Me.lblDainisuijunColor.TabIndex = 186
        Me.lblDainisuijunColor.Text = "□□"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(71, 147)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 12)
        Me.Label14.TabIndex = 434
        Me.Label14.Text = "第二水準漢字"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Silver
        Me.Panel8.Controls.Add(Me.lblHankakuColor)
        Me.Panel8.Location = New System.Drawing.Point(295, 86)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(31, 14)
        Me.Panel8.TabIndex = 432
        '
        'lblHankakuColor
        '
        Me.lblHankakuColor.AutoSize = True
        Me.lblHankakuColor.ForeColor = System.Drawing.Color.Black
        Me.lblHankakuColor.Location = New System.Drawing.Point(1, 1)
        Me.lblHankakuColor.Name = "lblHankakuColor"
        Me.lblHankakuColor.Size = New System.Drawing.Size(29, 12)
        Me.lblHankakuColor.TabIndex = 186
        Me.lblHankakuColor.Text = "□□"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(70, 86)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 431
        Me.Label12.Text = "半角文字"
        '
        'chkProofreadingMode
        '
        Me.chkProofreadingMode.AutoSize = True
        Me.chkProofreadingMode.Location = New System.Drawing.Point(39, 61)
        Me.chkProofreadingMode.Name = "chkProofreadingMode"
        Me.chkProofreadingMode.Size = New System.Drawing.Size(104, 16)
        Me.chkProofreadingMode.TabIndex = 426
        Me.chkProofreadingMode.Text = "校正モードにする"
        Me.chkProofreadingMode.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(17, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(283, 12)
        Me.Label11.TabIndex = 428
        Me.Label11.Text = "主フォントを、字種によって色分け表示させることができます。"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label70)
        Me.GroupBox4.Controls.Add(Me.Label96)
        Me.GroupBox4.Controls.Add(Me.txtHtmlExtension)
        Me.GroupBox4.Controls.Add(Me.txtTextExtension)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Controls.Add(Me.Label68)
        Me.GroupBox4.Location = New System.Drawing.Point(15, 15)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(380, 161)
        Me.GroupBox4.TabIndex = 427
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "拡張子"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(17, 24)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(357, 12)
        Me.Label70.TabIndex = 423
        Me.Label70.Text = "読み込み可能なファイルであるかどうかを、拡張子のみで判断しているので、"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(17, 38)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(242, 12)
        Me.Label96.TabIndex = 426
        Me.Label96.Text = "必要に応じて下の拡張子リストに追加してください。"
        '
        'txtHtmlExtension
        '
        Me.txtHtmlExtension.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHtmlExtension.Location = New System.Drawing.Point(37, 124)
        Me.txtHtmlExtension.Name = "txtHtmlExtension"
        Me.txtHtmlExtension.Size = New System.Drawing.Size(323, 22)
        Me.txtHtmlExtension.TabIndex = 425
        Me.txtHtmlExtension.Text = ".htm .html .ttx"
        '
        'txtTextExtension
        '
        Me.txtTextExtension.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTextExtension.Location = New System.Drawing.Point(37, 77)
        Me.txtTextExtension.Name = "txtTextExtension"
        Me.txtTextExtension.Size = New System.Drawing.Size(323, 22)
        Me.txtTextExtension.TabIndex = 424
        Me.txtTextExtension.Text = ".txt"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(37, 63)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(205, 12)
        Me.Label40.TabIndex = 421
        Me.Label40.Text = "テキストファイルとして読み込み込む拡張子"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(37, 109)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(176, 12)
        Me.Label68.TabIndex = 422
        Me.Label68.Text = "HTMLファイルとして読み込む拡張子"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.GroupBox3)
        Me.TabPage7.Controls.Add(Me.GroupBox1)
        Me.TabPage7.Controls.Add(Me.GroupBox15)
        Me.TabPage7.Controls.Add(Me.GroupBox9)
        Me.TabPage7.Controls.Add(Me.GroupBox8)
        Me.TabPage7.Controls.Add(Me.GroupBox7)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(414, 475)
        Me.TabPage7.TabIndex = 8
        Me.TabPage7.Text = "動作調整"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbnUpdateAuto)
        Me.GroupBox3.Controls.Add(Me.rbnUpdateManual)
        Me.GroupBox3.Controls.Add(Me.chkCheckUpdate)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Location = New System.Drawing.Point(15, 146)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(380, 84)
        Me.GroupBox3.TabIndex = 420
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "更新チェック"
        '
        'rbnUpdateAuto
        '
        Me.rbnUpdateAuto.AutoSize = True
        Me.rbnUpdateAuto.Location = New System.Drawing.Point(212, 56)
        Me.rbnUpdateAuto.Name = "rbnUpdateAuto"
        Me.rbnUpdateAuto.Size = New System.Drawing.Size(145, 16)
        Me.rbnUpdateAuto.TabIndex = 3
        Me.rbnUpdateAuto.TabStop = True
        Me.rbnUpdateAuto.Text = "自動的に再読み込みする"
        Me.rbnUpdateAuto.UseVisualStyleBackColor = True
        '
        'rbnUpdateManual
        '
        Me.rbnUpdateManual.AutoSize = True
        Me.rbnUpdateManual.Location = New System.Drawing.Point(56, 56)
        Me.rbnUpdateManual.Name = "rbnUpdateManual"
        Me.rbnUpdateManual.Size = New System.Drawing.Size(142, 16)
        Me.rbnUpdateManual.TabIndex = 2
        Me.rbnUpdateManual.TabStop = True
        Me.rbnUpdateManual.Text = "再読み込みするか尋ねる"
        Me.rbnUpdateManual.UseVisualStyleBackColor = True
        '
        'chkCheckUpdate
        '
        Me.chkCheckUpdate.AutoSize = True
        Me.chkCheckUpdate.Checked = True
        Me.chkCheckUpdate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCheckUpdate.Location = New System.Drawing.Point(33, 38)
        Me.chkCheckUpdate.Name = "chkCheckUpdate"
        Me.chkCheckUpdate.Size = New System.Drawing.Size(107, 16)
        Me.chkCheckUpdate.TabIndex = 1
        Me.chkCheckUpdate.Text = "更新チェックを行う"
        Me.chkCheckUpdate.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(299, 12)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "表示中のファイルが更新されたかチェックし、再読み込みします。"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.chkTopMostFlag)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 314)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(380, 66)
        Me.GroupBox1.TabIndex = 419
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ウインドウ表示調整"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(281, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "検索、選択ビューア、ヘルプのウインドウ表示を調整します。"
        '
        'chkTopMostFlag
        '
        Me.chkTopMostFlag.AutoSize = True
        Me.chkTopMostFlag.Location = New System.Drawing.Point(33, 38)
        Me.chkTopMostFlag.Name = "chkTopMostFlag"
        Me.chkTopMostFlag.Size = New System.Drawing.Size(300, 16)
        Me.chkTopMostFlag.TabIndex = 0
        Me.chkTopMostFlag.Text = "通常モードのときも、常に主ウインドウより前面に表示にする"
        Me.chkTopMostFlag.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.rbnName2)
        Me.GroupBox15.Controls.Add(Me.rbnName1)
        Me.GroupBox15.Location = New System.Drawing.Point(15, 15)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(380, 48)
        Me.GroupBox15.TabIndex = 414
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "青空文庫インデックス 「名前を付けて保存」のファイル名形式"
        '
        'rbnName2
        '
        Me.rbnName2.AutoSize = True
        Me.rbnName2.Location = New System.Drawing.Point(173, 20)
        Me.rbnName2.Name = "rbnName2"
        Me.rbnName2.Size = New System.Drawing.Size(121, 16)
        Me.rbnName2.TabIndex = 1
        Me.rbnName2.TabStop = True
        Me.rbnName2.Text = "あ [著者名] 作品名"
        Me.rbnName2.UseVisualStyleBackColor = True
        '
        'rbnName1
        '
        Me.rbnName1.AutoSize = True
        Me.rbnName1.Location = New System.Drawing.Point(33, 20)
        Me.rbnName1.Name = "rbnName1"
        Me.rbnName1.Size = New System.Drawing.Size(107, 16)
        Me.rbnName1.TabIndex = 0
        Me.rbnName1.TabStop = True
        Me.rbnName1.Text = "[著者名] 作品名"
        Me.rbnName1.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label69)
        Me.GroupBox9.Controls.Add(Me.chkShowToolTips)
        Me.GroupBox9.Location = New System.Drawing.Point(15, 240)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(380, 64)
        Me.GroupBox9.TabIndex = 418
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "tool tip 制御"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(15, 20)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(339, 12)
        Me.Label69.TabIndex = 325
        Me.Label69.Text = "メニューやクイックボタン等の tool tip が煩わしいとき、チェックを外します。"
        '
        'chkShowToolTips
        '
        Me.chkShowToolTips.AutoSize = True
        Me.chkShowToolTips.Checked = True
        Me.chkShowToolTips.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowToolTips.Location = New System.Drawing.Point(35, 38)
        Me.chkShowToolTips.Name = "chkShowToolTips"
        Me.chkShowToolTips.Size = New System.Drawing.Size(112, 16)
        Me.chkShowToolTips.TabIndex = 404
        Me.chkShowToolTips.Text = "tool tipを表示する"
        Me.chkShowToolTips.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label95)
        Me.GroupBox8.Controls.Add(Me.Label32)
        Me.GroupBox8.Controls.Add(Me.numFontSize)
        Me.GroupBox8.Controls.Add(Me.Label71)
        Me.GroupBox8.Location = New System.Drawing.Point(15, 73)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(380, 63)
        Me.GroupBox8.TabIndex = 417
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "フォントサイズ"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(15, 36)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(156, 12)
        Me.Label95.TabIndex = 404
        Me.Label95.Text = "使用するフォントのサイズ (共用)"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(15, 20)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(272, 12)
        Me.Label32.TabIndex = 317
        Me.Label32.Text = "履歴・お気に入り、選択ビューア、テキスト参照、ヘルプ で"
        '
        'numFontSize
        '
        Me.numFontSize.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numFontSize.Location = New System.Drawing.Point(292, 24)
        Me.numFontSize.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numFontSize.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.numFontSize.Name = "numFontSize"
        Me.numFontSize.Size = New System.Drawing.Size(37, 22)
        Me.numFontSize.TabIndex = 403
        Me.numFontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numFontSize.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(335, 29)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(30, 12)
        Me.Label71.TabIndex = 327
        Me.Label71.Text = "point"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.rbnNo)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.rbnArchive)
        Me.GroupBox7.Controls.Add(Me.rbnFolder)
        Me.GroupBox7.Location = New System.Drawing.Point(15, 390)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(380, 67)
        Me.GroupBox7.TabIndex = 416
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "続きのファイルの自動読み込み"
        '
        'rbnNo
        '
        Me.rbnNo.AutoSize = True
        Me.rbnNo.Location = New System.Drawing.Point(33, 38)
        Me.rbnNo.Name = "rbnNo"
        Me.rbnNo.Size = New System.Drawing.Size(65, 16)
        Me.rbnNo.TabIndex = 409
        Me.rbnNo.TabStop = True
        Me.rbnNo.Text = "行わない"
        Me.rbnNo.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(315, 12)
        Me.Label7.TabIndex = 408
        Me.Label7.Text = "テキストの先頭・末尾で、自動的に続きのファイルを読み込みます。"
        '
        'rbnArchive
        '
        Me.rbnArchive.AutoSize = True
        Me.rbnArchive.Location = New System.Drawing.Point(250, 38)
        Me.rbnArchive.Name = "rbnArchive"
        Me.rbnArchive.Size = New System.Drawing.Size(80, 16)
        Me.rbnArchive.TabIndex = 407
        Me.rbnArchive.TabStop = True
        Me.rbnArchive.Text = "同じ書庫内"
        Me.rbnArchive.UseVisualStyleBackColor = True
        '
        'rbnFolder
        '
        Me.rbnFolder.AutoSize = True
        Me.rbnFolder.Location = New System.Drawing.Point(134, 38)
        Me.rbnFolder.Name = "rbnFolder"
        Me.rbnFolder.Size = New System.Drawing.Size(91, 16)
        Me.rbnFolder.TabIndex = 406
        Me.rbnFolder.TabStop = True
        Me.rbnFolder.Text = "同じフォルダ内"
        Me.rbnFolder.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.cmb40)
        Me.TabPage1.Controls.Add(Me.cmb6)
        Me.TabPage1.Controls.Add(Me.cmb43)
        Me.TabPage1.Controls.Add(Me.cmb42)
        Me.TabPage1.Controls.Add(Me.cmb47)
        Me.TabPage1.Controls.Add(Me.cmb35)
        Me.TabPage1.Controls.Add(Me.cmb39)
        Me.TabPage1.Controls.Add(Me.cmb3)
        Me.TabPage1.Controls.Add(Me.cmb34)
        Me.TabPage1.Controls.Add(Me.cmb33)
        Me.TabPage1.Controls.Add(Me.cmb31)
        Me.TabPage1.Controls.Add(Me.cmb38)
        Me.TabPage1.Controls.Add(Me.cmb41)
        Me.TabPage1.Controls.Add(Me.cmb36)
        Me.TabPage1.Controls.Add(Me.cmb45)
        Me.TabPage1.Controls.Add(Me.cmb30)
        Me.TabPage1.Controls.Add(Me.cmb29)
        Me.TabPage1.Controls.Add(Me.cmb44)
        Me.TabPage1.Controls.Add(Me.cmb28)
        Me.TabPage1.Controls.Add(Me.cmb27)
        Me.TabPage1.Controls.Add(Me.cmb26)
        Me.TabPage1.Controls.Add(Me.cmb25)
        Me.TabPage1.Controls.Add(Me.cmb24)
        Me.TabPage1.Controls.Add(Me.cmb23)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.cmb37)
        Me.TabPage1.Controls.Add(Me.cmb14)
        Me.TabPage1.Controls.Add(Me.cmb13)
        Me.TabPage1.Controls.Add(Me.cmb32)
        Me.TabPage1.Controls.Add(Me.cmb22)
        Me.TabPage1.Controls.Add(Me.cmb21)
        Me.TabPage1.Controls.Add(Me.cmb20)
        Me.TabPage1.Controls.Add(Me.cmb19)
        Me.TabPage1.Controls.Add(Me.cmb18)
        Me.TabPage1.Controls.Add(Me.cmb17)
        Me.TabPage1.Controls.Add(Me.cmb16)
        Me.TabPage1.Controls.Add(Me.cmb15)
        Me.TabPage1.Controls.Add(Me.cmb12)
        Me.TabPage1.Controls.Add(Me.cmb11)
        Me.TabPage1.Controls.Add(Me.cmb10)
        Me.TabPage1.Controls.Add(Me.cmb9)
        Me.TabPage1.Controls.Add(Me.cmb8)
        Me.TabPage1.Controls.Add(Me.cmb7)
        Me.TabPage1.Controls.Add(Me.cmb46)
        Me.TabPage1.Controls.Add(Me.cmb5)
        Me.TabPage1.Controls.Add(Me.cmb4)
        Me.TabPage1.Controls.Add(Me.cmb2)
        Me.TabPage1.Controls.Add(Me.cmb1)
        Me.TabPage1.Controls.Add(Me.cmb0)
        Me.TabPage1.Controls.Add(Me.Label102)
        Me.TabPage1.Controls.Add(Me.Label72)
        Me.TabPage1.Controls.Add(Me.Label92)
        Me.TabPage1.Controls.Add(Me.Label91)
        Me.TabPage1.Controls.Add(Me.Label90)
        Me.TabPage1.Controls.Add(Me.Label89)
        Me.TabPage1.Controls.Add(Me.Label88)
        Me.TabPage1.Controls.Add(Me.Label87)
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.TabPage1.Controls.Add(Me.Label85)
        Me.TabPage1.Controls.Add(Me.Label64)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label63)
        Me.TabPage1.Controls.Add(Me.Label84)
        Me.TabPage1.Controls.Add(Me.Label47)
        Me.TabPage1.Controls.Add(Me.label6)
        Me.TabPage1.Controls.Add(Me.Label60)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.Label67)
        Me.TabPage1.Controls.Add(Me.Label66)
        Me.TabPage1.Controls.Add(Me.Label62)
        Me.TabPage1.Controls.Add(Me.Label61)
        Me.TabPage1.Controls.Add(Me.Label59)
        Me.TabPage1.Controls.Add(Me.Label58)
        Me.TabPage1.Controls.Add(Me.Label57)
        Me.TabPage1.Controls.Add(Me.Label56)
        Me.TabPage1.Controls.Add(Me.Label55)
        Me.TabPage1.Controls.Add(Me.Label54)
        Me.TabPage1.Controls.Add(Me.Label53)
        Me.TabPage1.Controls.Add(Me.Label52)
        Me.TabPage1.Controls.Add(Me.Label51)
        Me.TabPage1.Controls.Add(Me.Label50)
        Me.TabPage1.Controls.Add(Me.Label49)
        Me.TabPage1.Controls.Add(Me.Label48)
        Me.TabPage1.Controls.Add(Me.Label46)
        Me.TabPage1.Controls.Add(Me.Label45)
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.TabPage1.Controls.Add(Me.Label43)
        Me.TabPage1.Controls.Add(Me.Label42)
        Me.TabPage1.Controls.Add(Me.Label41)
        Me.TabPage1.Controls.Add(Me.Label39)
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.TabPage1.Controls.Add(Me.Label36)
        Me.TabPage1.Controls.Add(Me.Label35)
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(414, 475)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Text = "ショートカットキー"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(211, 260)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 12)
        Me.Label9.TabIndex = 284
        Me.Label9.Text = "履歴･お気に入り"
        '
        'cmb40
        '
        Me.cmb40.FormattingEnabled = True
        Me.cmb40.Location = New System.Drawing.Point(297, 446)
        Me.cmb40.Name = "cmb40"
        Me.cmb40.Size = New System.Drawing.Size(100, 20)
        Me.cmb40.TabIndex = 282
        '
        'cmb6
        '
        Me.cmb6.FormattingEnabled = True
        Me.cmb6.Location = New System.Drawing.Point(297, 428)
        Me.cmb6.Name = "cmb6"
        Me.cmb6.Size = New System.Drawing.Size(100, 20)
        Me.cmb6.TabIndex = 273
        '
        'cmb43
        '
        Me.cmb43.FormattingEnabled = True
        Me.cmb43.Location = New System.Drawing.Point(297, 409)
        Me.cmb43.Name = "cmb43"
        Me.cmb43.Size = New System.Drawing.Size(100, 20)
        Me.cmb43.TabIndex = 272
        '
        'cmb42
        '
        Me.cmb42.FormattingEnabled = True
        Me.cmb42.Location = New System.Drawing.Point(297, 390)
        Me.cmb42.Name = "cmb42"
        Me.cmb42.Size = New System.Drawing.Size(100, 20)
        Me.cmb42.TabIndex = 271
        '
        'cmb47
        '
        Me.cmb47.FormattingEnabled = True
        Me.cmb47.Location = New System.Drawing.Point(297, 371)
        Me.cmb47.Name = "cmb47"
        Me.cmb47.Size = New System.Drawing.Size(100, 20)
        Me.cmb47.TabIndex = 281
        '
        'cmb35
        '
        Me.cmb35.FormattingEnabled = True
        Me.cmb35.Location = New System.Drawing.Point(297, 352)
        Me.cmb35.Name = "cmb35"
        Me.cmb35.Size = New System.Drawing.Size(100, 20)
        Me.cmb35.TabIndex = 280
        '
        'cmb39
        '
        Me.cmb39.FormattingEnabled = True
        Me.cmb39.Location = New System.Drawing.Point(297, 333)
        Me.cmb39.Name = "cmb39"
        Me.cmb39.Size = New System.Drawing.Size(100, 20)
        Me.cmb39.TabIndex = 279
        '
        'cmb3
        '
        Me.cmb3.FormattingEnabled = True
        Me.cmb3.Location = New System.Drawing.Point(297, 314)
        Me.cmb3.Name = "cmb3"
        Me.cmb3.Size = New System.Drawing.Size(100, 20)
        Me.cmb3.TabIndex = 278
        '
        'cmb34
        '
        Me.cmb34.FormattingEnabled = True
        Me.cmb34.Location = New System.Drawing.Point(297, 296)
        Me.cmb34.Name = "cmb34"
        Me.cmb34.Size = New System.Drawing.Size(100, 20)
        Me.cmb34.TabIndex = 277
        '
        'cmb33
        '
        Me.cmb33.FormattingEnabled = True
        Me.cmb33.Location = New System.Drawing.Point(297, 277)
        Me.cmb33.Name = "cmb33"
        Me.cmb33.Size = New System.Drawing.Size(100, 20)
        Me.cmb33.TabIndex = 276
        '
        'cmb31
        '
        Me.cmb31.FormattingEnabled = True
        Me.cmb31.Location = New System.Drawing.Point(297, 258)
        Me.cmb31.Name = "cmb31"
        Me.cmb31.Size = New System.Drawing.Size(100, 20)
        Me.cmb31.TabIndex = 275
        '
        'cmb38
        '
        Me.cmb38.FormattingEnabled = True
        Me.cmb38.Location = New System.Drawing.Point(297, 239)
        Me.cmb38.Name = "cmb38"
        Me.cmb38.Size = New System.Drawing.Size(100, 20)
        Me.cmb38.TabIndex = 274
        '
        'cmb41
        '
        Me.cmb41.FormattingEnabled = True
        Me.cmb41.Location = New System.Drawing.Point(297, 220)
        Me.cmb41.Name = "cmb41"
        Me.cmb41.Size = New System.Drawing.Size(100, 20)
        Me.cmb41.TabIndex = 270
        '
        'cmb36
        '
        Me.cmb36.FormattingEnabled = True
        Me.cmb36.Location = New System.Drawing.Point(297, 201)
        Me.cmb36.Name = "cmb36"
        Me.cmb36.Size = New System.Drawing.Size(100, 20)
        Me.cmb36.TabIndex = 269
        '
        'cmb45
        '
        Me.cmb45.FormattingEnabled = True
        Me.cmb45.Location = New System.Drawing.Point(297, 182)
        Me.cmb45.Name = "cmb45"
        Me.cmb45.Size = New System.Drawing.Size(100, 20)
        Me.cmb45.TabIndex = 268
        '
        'cmb30
        '
        Me.cmb30.FormattingEnabled = True
        Me.cmb30.Location = New System.Drawing.Point(297, 163)
        Me.cmb30.Name = "cmb30"
        Me.cmb30.Size = New System.Drawing.Size(100, 20)
        Me.cmb30.TabIndex = 267
        '
        'cmb29
        '
        Me.cmb29.FormattingEnabled = True
        Me.cmb29.Location = New System.Drawing.Point(297, 144)
        Me.cmb29.Name = "cmb29"
        Me.cmb29.Size = New System.Drawing.Size(100, 20)
        Me.cmb29.TabIndex = 266
        '
        'cmb44
        '
        Me.cmb44.FormattingEnabled = True
        Me.cmb44.Location = New System.Drawing.Point(297, 125)
        Me.cmb44.Name = "cmb44"
        Me.cmb44.Size = New System.Drawing.Size(100, 20)
        Me.cmb44.TabIndex = 265
        '
        'cmb28
        '
        Me.cmb28.FormattingEnabled = True
        Me.cmb28.Location = New System.Drawing.Point(297, 106)
        Me.cmb28.Name = "cmb28"
        Me.cmb28.Size = New System.Drawing.Size(100, 20)
        Me.cmb28.TabIndex = 283
        '
        'cmb27
        '
        Me.cmb27.FormattingEnabled = True
        Me.cmb27.Location = New System.Drawing.Point(297, 87)
        Me.cmb27.Name = "cmb27"
        Me.cmb27.Size = New System.Drawing.Size(100, 20)
        Me.cmb27.TabIndex = 264
        '
        'cmb26
        '
        Me.cmb26.FormattingEnabled = True
        Me.cmb26.Location = New System.Drawing.Point(297, 68)
        Me.cmb26.Name = "cmb26"
        Me.cmb26.Size = New System.Drawing.Size(100, 20)
        Me.cmb26.TabIndex = 263
        '
        'cmb25
        '
        Me.cmb25.FormattingEnabled = True
        Me.cmb25.Location = New System.Drawing.Point(297, 49)
        Me.cmb25.Name = "cmb25"
        Me.cmb25.Size = New System.Drawing.Size(100, 20)
        Me.cmb25.TabIndex = 262
        '
        'cmb24
        '
        Me.cmb24.FormattingEnabled = True
        Me.cmb24.Location = New System.Drawing.Point(297, 30)
        Me.cmb24.Name = "cmb24"
        Me.cmb24.Size = New System.Drawing.Size(100, 20)
        Me.cmb24.TabIndex = 261
        '
        'cmb23
        '
        Me.cmb23.FormattingEnabled = True
        Me.cmb23.Location = New System.Drawing.Point(297, 11)
        Me.cmb23.Name = "cmb23"
        Me.cmb23.Size = New System.Drawing.Size(100, 20)
        Me.cmb23.TabIndex = 260
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(211, 222)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 12)
        Me.Label8.TabIndex = 259
        Me.Label8.Text = "続きのファイル"
        '
        'cmb37
        '
        Me.cmb37.FormattingEnabled = True
        Me.cmb37.Location = New System.Drawing.Point(92, 446)
        Me.cmb37.Name = "cmb37"
        Me.cmb37.Size = New System.Drawing.Size(100, 20)
        Me.cmb37.TabIndex = 235
        '
        'cmb14
        '
        Me.cmb14.FormattingEnabled = True
        Me.cmb14.Location = New System.Drawing.Point(92, 428)
        Me.cmb14.Name = "cmb14"
        Me.cmb14.Size = New System.Drawing.Size(100, 20)
        Me.cmb14.TabIndex = 218
        '
        'cmb13
        '
        Me.cmb13.FormattingEnabled = True
        Me.cmb13.Location = New System.Drawing.Point(92, 409)
        Me.cmb13.Name = "cmb13"
        Me.cmb13.Size = New System.Drawing.Size(100, 20)
        Me.cmb13.TabIndex = 217
        '
        'cmb32
        '
        Me.cmb32.FormattingEnabled = True
        Me.cmb32.Location = New System.Drawing.Point(92, 390)
        Me.cmb32.Name = "cmb32"
        Me.cmb32.Size = New System.Drawing.Size(100, 20)
        Me.cmb32.TabIndex = 216
        '
        'cmb22
        '
        Me.cmb22.FormattingEnabled = True
        Me.cmb22.Location = New System.Drawing.Point(92, 371)
        Me.cmb22.Name = "cmb22"
        Me.cmb22.Size = New System.Drawing.Size(100, 20)
        Me.cmb22.TabIndex = 226
        '
        'cmb21
        '
        Me.cmb21.FormattingEnabled = True
        Me.cmb21.Location = New System.Drawing.Point(92, 352)
        Me.cmb21.Name = "cmb21"
        Me.cmb21.Size = New System.Drawing.Size(100, 20)
        Me.cmb21.TabIndex = 225
        '
        'cmb20
        '
        Me.cmb20.FormattingEnabled = True
        Me.cmb20.Location = New System.Drawing.Point(92, 333)
        Me.cmb20.Name = "cmb20"
        Me.cmb20.Size = New System.Drawing.Size(100, 20)
        Me.cmb20.TabIndex = 224
        '
        'cmb19
        '
        Me.cmb19.FormattingEnabled = True
        Me.cmb19.Location = New System.Drawing.Point(92, 314)
        Me.cmb19.Name = "cmb19"
        Me.cmb19.Size = New System.Drawing.Size(100, 20)
        Me.cmb19.TabIndex = 223
        '
        'cmb18
        '
        Me.cmb18.FormattingEnabled = True
        Me.cmb18.Location = New System.Drawing.Point(92, 296)
        Me.cmb18.Name = "cmb18"
        Me.cmb18.Size = New System.Drawing.Size(100, 20)
        Me.cmb18.TabIndex = 222
        '
        'cmb17
        '
        Me.cmb17.FormattingEnabled = True
        Me.cmb17.Location = New System.Drawing.Point(92, 277)
        Me.cmb17.Name = "cmb17"
        Me.cmb17.Size = New System.Drawing.Size(100, 20)
        Me.cmb17.TabIndex = 221
        '
        'cmb16
        '
        Me.cmb16.FormattingEnabled = True
        Me.cmb16.Location = New System.Drawing.Point(92, 258)
        Me.cmb16.Name = "cmb16"
        Me.cmb16.Size = New System.Drawing.Size(100, 20)
        Me.cmb16.TabIndex = 220
        '
        'cmb15
        '
        Me.cmb15.FormattingEnabled = True
        Me.cmb15.Location = New System.Drawing.Point(92, 239)
        Me.cmb15.Name = "cmb15"
        Me.cmb15.Size = New System.Drawing.Size(100, 20)
        Me.cmb15.TabIndex = 219
        '
        'cmb12
        '
        Me.cmb12.FormattingEnabled = True
        Me.cmb12.Location = New System.Drawing.Point(92, 220)
        Me.cmb12.Name = "cmb12"
        Me.cmb12.Size = New System.Drawing.Size(100, 20)
        Me.cmb12.TabIndex = 210
        '
        'cmb11
        '
        Me.cmb11.FormattingEnabled = True
        Me.cmb11.Location = New System.Drawing.Point(92, 201)
        Me.cmb11.Name = "cmb11"
        Me.cmb11.Size = New System.Drawing.Size(100, 20)
        Me.cmb11.TabIndex = 209
        '
        'cmb10
        '
        Me.cmb10.FormattingEnabled = True
        Me.cmb10.Location = New System.Drawing.Point(92, 182)
        Me.cmb10.Name = "cmb10"
        Me.cmb10.Size = New System.Drawing.Size(100, 20)
        Me.cmb10.TabIndex = 208
        '
        'cmb9
        '
        Me.cmb9.FormattingEnabled = True
        Me.cmb9.Location = New System.Drawing.Point(92, 163)
        Me.cmb9.Name = "cmb9"
        Me.cmb9.Size = New System.Drawing.Size(100, 20)
        Me.cmb9.TabIndex = 207
        '
        'cmb8
        '
        Me.cmb8.FormattingEnabled = True
        Me.cmb8.Location = New System.Drawing.Point(92, 144)
        Me.cmb8.Name = "cmb8"
        Me.cmb8.Size = New System.Drawing.Size(100, 20)
        Me.cmb8.TabIndex = 206
        '
        'cmb7
        '
        Me.cmb7.FormattingEnabled = True
        Me.cmb7.Location = New System.Drawing.Point(92, 125)
        Me.cmb7.Name = "cmb7"
        Me.cmb7.Size = New System.Drawing.Size(100, 20)
        Me.cmb7.TabIndex = 205
        '
        'cmb46
        '
        Me.cmb46.FormattingEnabled = True
        Me.cmb46.Location = New System.Drawing.Point(92, 106)
        Me.cmb46.Name = "cmb46"
        Me.cmb46.Size = New System.Drawing.Size(100, 20)
        Me.cmb46.TabIndex = 256
        '
        'cmb5
        '
        Me.cmb5.FormattingEnabled = True
        Me.cmb5.Location = New System.Drawing.Point(92, 87)
        Me.cmb5.Name = "cmb5"
        Me.cmb5.Size = New System.Drawing.Size(100, 20)
        Me.cmb5.TabIndex = 204
        '
        'cmb4
        '
        Me.cmb4.FormattingEnabled = True
        Me.cmb4.Location = New System.Drawing.Point(92, 68)
        Me.cmb4.Name = "cmb4"
        Me.cmb4.Size = New System.Drawing.Size(100, 20)
        Me.cmb4.TabIndex = 203
        '
        'cmb2
        '
        Me.cmb2.FormattingEnabled = True
        Me.cmb2.Location = New System.Drawing.Point(92, 49)
        Me.cmb2.Name = "cmb2"
        Me.cmb2.Size = New System.Drawing.Size(100, 20)
        Me.cmb2.TabIndex = 202
        '
        'cmb1
        '
        Me.cmb1.FormattingEnabled = True
        Me.cmb1.Location = New System.Drawing.Point(92, 30)
        Me.cmb1.Name = "cmb1"
        Me.cmb1.Size = New System.Drawing.Size(100, 20)
        Me.cmb1.TabIndex = 201
        '
        'cmb0
        '
        Me.cmb0.FormattingEnabled = True
        Me.cmb0.Location = New System.Drawing.Point(92, 11)
        Me.cmb0.Name = "cmb0"
        Me.cmb0.Size = New System.Drawing.Size(100, 20)
        Me.cmb0.TabIndex = 200
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(211, 373)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(65, 12)
        Me.Label102.TabIndex = 258
        Me.Label102.Text = "テキスト処理"
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(12, 109)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(65, 19)
        Me.Label72.TabIndex = 0
        Me.Label72.Text = "前のページ3"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(211, 185)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(54, 12)
        Me.Label92.TabIndex = 255
        Me.Label92.Text = "URLを開く"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(211, 127)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(53, 12)
        Me.Label91.TabIndex = 253
        Me.Label91.Text = "青空文庫"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(211, 411)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(75, 12)
        Me.Label90.TabIndex = 251
        Me.Label90.Text = "設定読み込み"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(211, 393)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(53, 12)
        Me.Label89.TabIndex = 250
        Me.Label89.Text = "設定保存"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(211, 431)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(79, 12)
        Me.Label88.TabIndex = 247
        Me.Label88.Text = "自動ページ送り"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(211, 316)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(62, 12)
        Me.Label87.TabIndex = 246
        Me.Label87.Text = "見開き表示"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(211, 241)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(63, 12)
        Me.Label37.TabIndex = 237
        Me.Label37.Text = "書庫ファイル"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(211, 449)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(61, 12)
        Me.Label85.TabIndex = 241
        Me.Label85.Text = "自動行送り"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(211, 146)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(53, 12)
        Me.Label64.TabIndex = 168
        Me.Label64.Text = "新規読込"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(211, 203)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(65, 12)
        Me.Label33.TabIndex = 181
        Me.Label33.Text = "クリップボード"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(211, 297)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(69, 12)
        Me.Label19.TabIndex = 176
        Me.Label19.Text = "全画面モード"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(211, 165)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(41, 12)
        Me.Label63.TabIndex = 167
        Me.Label63.Text = "再読込"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(211, 336)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(56, 12)
        Me.Label84.TabIndex = 239
        Me.Label84.Text = "タスクトレイ"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(12, 411)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(53, 12)
        Me.Label47.TabIndex = 123
        Me.Label47.Text = "前方検索"
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Location = New System.Drawing.Point(12, 449)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(74, 12)
        Me.label6.TabIndex = 183
        Me.label6.Text = "外部プログラム"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(12, 430)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(53, 12)
        Me.Label60.TabIndex = 136
        Me.Label60.Text = "後方検索"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(211, 354)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 178
        Me.Label20.Text = "機能設定"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(211, 279)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(73, 12)
        Me.Label67.TabIndex = 171
        Me.Label67.Text = "ページデザイン"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(12, 392)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(29, 12)
        Me.Label66.TabIndex = 170
        Me.Label66.Text = "検索"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(211, 108)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(53, 12)
        Me.Label62.TabIndex = 137
        Me.Label62.Text = "文字数－"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(211, 90)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(53, 12)
        Me.Label61.TabIndex = 138
        Me.Label61.Text = "文字数＋"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(211, 71)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(41, 12)
        Me.Label59.TabIndex = 135
        Me.Label59.Text = "行数－"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(211, 52)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(41, 12)
        Me.Label58.TabIndex = 134
        Me.Label58.Text = "行数＋"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(211, 33)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(62, 12)
        Me.Label57.TabIndex = 133
        Me.Label57.Text = "主フォント－"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(211, 14)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(62, 12)
        Me.Label56.TabIndex = 132
        Me.Label56.Text = "主フォント＋"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(12, 373)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(74, 12)
        Me.Label55.TabIndex = 131
        Me.Label55.Text = "しおり４へ移動"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(12, 354)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(74, 12)
        Me.Label54.TabIndex = 130
        Me.Label54.Text = "しおり３へ移動"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(12, 335)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(74, 12)
        Me.Label53.TabIndex = 129
        Me.Label53.Text = "しおり２へ移動"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(12, 316)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(74, 12)
        Me.Label52.TabIndex = 128
        Me.Label52.Text = "しおり１へ移動"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(12, 298)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(71, 12)
        Me.Label51.TabIndex = 127
        Me.Label51.Text = "しおり４を挟む"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(12, 279)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(71, 12)
        Me.Label50.TabIndex = 126
        Me.Label50.Text = "しおり３を挟む"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(12, 260)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(71, 12)
        Me.Label49.TabIndex = 125
        Me.Label49.Text = "しおり２を挟む"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(12, 241)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(71, 12)
        Me.Label48.TabIndex = 124
        Me.Label48.Text = "しおり１を挟む"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(12, 222)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(64, 12)
        Me.Label46.TabIndex = 122
        Me.Label46.Text = "１ページ戻る"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(12, 203)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(65, 12)
        Me.Label45.TabIndex = 121
        Me.Label45.Text = "１ページ進む"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(12, 184)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(59, 12)
        Me.Label44.TabIndex = 120
        Me.Label44.Text = "最終ページ"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(12, 165)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(59, 12)
        Me.Label43.TabIndex = 119
        Me.Label43.Text = "先頭ページ"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(12, 146)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(39, 12)
        Me.Label42.TabIndex = 118
        Me.Label42.Text = "前の行"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(12, 127)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(39, 12)
        Me.Label41.TabIndex = 117
        Me.Label41.Text = "次の行"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(12, 90)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(63, 12)
        Me.Label39.TabIndex = 116
        Me.Label39.Text = "前のページ2"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(12, 71)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(63, 12)
        Me.Label38.TabIndex = 115
        Me.Label38.Text = "前のページ1"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(12, 52)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(63, 12)
        Me.Label36.TabIndex = 114
        Me.Label36.Text = "次のページ3"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(12, 33)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(63, 12)
        Me.Label35.TabIndex = 113
        Me.Label35.Text = "次のページ2"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(12, 14)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(63, 12)
        Me.Label34.TabIndex = 112
        Me.Label34.Text = "次のページ1"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox18)
        Me.TabPage6.Controls.Add(Me.GroupBox2)
        Me.TabPage6.Controls.Add(Me.GroupBox17)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(414, 475)
        Me.TabPage6.TabIndex = 7
        Me.TabPage6.Text = "マウス・タッチパネル"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Label4)
        Me.GroupBox18.Controls.Add(Me.Label3)
        Me.GroupBox18.Controls.Add(Me.Label93)
        Me.GroupBox18.Controls.Add(Me.chkTouchPanelMode)
        Me.GroupBox18.Controls.Add(Me.grpTouchPanelMode)
        Me.GroupBox18.Location = New System.Drawing.Point(15, 15)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(380, 248)
        Me.GroupBox18.TabIndex = 415
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "タッチパネル対応"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Location = New System.Drawing.Point(23, 223)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(297, 12)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "「ページ送り効果」を行うようにすると、さらに使いやすくなります。"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(23, 209)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(342, 12)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "メニュー 「表示」-「ページデザイン」 でクイックボタンの大きさや数を調整し"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.ForeColor = System.Drawing.Color.DimGray
        Me.Label93.Location = New System.Drawing.Point(23, 190)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(299, 12)
        Me.Label93.TabIndex = 9
        Me.Label93.Text = "左下のクイックボタンの右クリックでも、切り替えることができます。"
        '
        'chkTouchPanelMode
        '
        Me.chkTouchPanelMode.AutoSize = True
        Me.chkTouchPanelMode.Location = New System.Drawing.Point(25, 18)
        Me.chkTouchPanelMode.Name = "chkTouchPanelMode"
        Me.chkTouchPanelMode.Size = New System.Drawing.Size(213, 16)
        Me.chkTouchPanelMode.TabIndex = 6
        Me.chkTouchPanelMode.Text = "タッチパネルでの操作に適した設定にする"
        Me.chkTouchPanelMode.UseVisualStyleBackColor = True
        '
        'grpTouchPanelMode
        '
        Me.grpTouchPanelMode.Controls.Add(Me.Label24)
        Me.grpTouchPanelMode.Controls.Add(Me.CheckBox1)
        Me.grpTouchPanelMode.Controls.Add(Me.chkTopEndFunction)
        Me.grpTouchPanelMode.Controls.Add(Me.chkClickMenuAndBar)
        Me.grpTouchPanelMode.Controls.Add(Me.chkLeftClickChuuki)
        Me.grpTouchPanelMode.Controls.Add(Me.chkRightSideBack)
        Me.grpTouchPanelMode.Controls.Add(Me.chkMousePointerInvisible)
        Me.grpTouchPanelMode.Location = New System.Drawing.Point(17, 36)
        Me.grpTouchPanelMode.Name = "grpTouchPanelMode"
        Me.grpTouchPanelMode.Size = New System.Drawing.Size(347, 140)
        Me.grpTouchPanelMode.TabIndex = 5
        Me.grpTouchPanelMode.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(12, 116)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(18, 16)
        Me.Label24.TabIndex = 11
        Me.Label24.Text = "  "
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(17, 115)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(324, 16)
        Me.CheckBox1.TabIndex = 10
        Me.CheckBox1.Text = "クイックボタン[<]の長押し（右クリック）で 最終ページ/元の位置へ"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'chkTopEndFunction
        '
        Me.chkTopEndFunction.AutoSize = True
        Me.chkTopEndFunction.Location = New System.Drawing.Point(17, 99)
        Me.chkTopEndFunction.Name = "chkTopEndFunction"
        Me.chkTopEndFunction.Size = New System.Drawing.Size(324, 16)
        Me.chkTopEndFunction.TabIndex = 8
        Me.chkTopEndFunction.Text = "クイックボタン[>]の長押し（右クリック）で 先頭ページ/元の位置へ"
        Me.chkTopEndFunction.UseVisualStyleBackColor = True
        '
        'chkClickMenuAndBar
        '
        Me.chkClickMenuAndBar.AutoSize = True
        Me.chkClickMenuAndBar.Location = New System.Drawing.Point(17, 35)
        Me.chkClickMenuAndBar.Name = "chkClickMenuAndBar"
        Me.chkClickMenuAndBar.Size = New System.Drawing.Size(311, 16)
        Me.chkClickMenuAndBar.TabIndex = 7
        Me.chkClickMenuAndBar.Text = "上下余白のタップ (左クリック) でメニューやクイックボタンを表示"
        Me.chkClickMenuAndBar.UseVisualStyleBackColor = True
        '
        'chkLeftClickChuuki
        '
        Me.chkLeftClickChuuki.AutoSize = True
        Me.chkLeftClickChuuki.Location = New System.Drawing.Point(17, 57)
        Me.chkLeftClickChuuki.Name = "chkLeftClickChuuki"
        Me.chkLeftClickChuuki.Size = New System.Drawing.Size(231, 16)
        Me.chkLeftClickChuuki.TabIndex = 6
        Me.chkLeftClickChuuki.Text = "対象文字のタップ (左クリック) で注記を表示"
        Me.chkLeftClickChuuki.UseVisualStyleBackColor = True
        '
        'chkRightSideBack
        '
        Me.chkRightSideBack.AutoSize = True
        Me.chkRightSideBack.Location = New System.Drawing.Point(17, 13)
        Me.chkRightSideBack.Name = "chkRightSideBack"
        Me.chkRightSideBack.Size = New System.Drawing.Size(260, 16)
        Me.chkRightSideBack.TabIndex = 5
        Me.chkRightSideBack.Text = "画面の右半のタップ (左クリック) で前ページへ移動"
        Me.chkRightSideBack.UseVisualStyleBackColor = True
        '
        'chkMousePointerInvisible
        '
        Me.chkMousePointerInvisible.AutoSize = True
        Me.chkMousePointerInvisible.Location = New System.Drawing.Point(17, 78)
        Me.chkMousePointerInvisible.Name = "chkMousePointerInvisible"
        Me.chkMousePointerInvisible.Size = New System.Drawing.Size(160, 16)
        Me.chkMousePointerInvisible.TabIndex = 4
        Me.chkMousePointerInvisible.Text = "マウスポインタを非表示にする"
        Me.chkMousePointerInvisible.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.rbnAutoHideOff)
        Me.GroupBox2.Controls.Add(Me.rbnAutoHideOn)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 378)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(380, 91)
        Me.GroupBox2.TabIndex = 414
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "マウスポインタの自動非表示"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(23, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(288, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "約１秒間マウス操作を行わないと、マウスポインタが消えます。"
        '
        'rbnAutoHideOff
        '
        Me.rbnAutoHideOff.AutoSize = True
        Me.rbnAutoHideOff.Location = New System.Drawing.Point(34, 62)
        Me.rbnAutoHideOff.Name = "rbnAutoHideOff"
        Me.rbnAutoHideOff.Size = New System.Drawing.Size(121, 16)
        Me.rbnAutoHideOff.TabIndex = 1
        Me.rbnAutoHideOff.TabStop = True
        Me.rbnAutoHideOff.Text = "自動非表示にしない"
        Me.rbnAutoHideOff.UseVisualStyleBackColor = True
        '
        'rbnAutoHideOn
        '
        Me.rbnAutoHideOn.AutoSize = True
        Me.rbnAutoHideOn.Location = New System.Drawing.Point(34, 40)
        Me.rbnAutoHideOn.Name = "rbnAutoHideOn"
        Me.rbnAutoHideOn.Size = New System.Drawing.Size(111, 16)
        Me.rbnAutoHideOn.TabIndex = 0
        Me.rbnAutoHideOn.TabStop = True
        Me.rbnAutoHideOn.Text = "自動非表示にする"
        Me.rbnAutoHideOn.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label94)
        Me.GroupBox17.Controls.Add(Me.rbnWheelLine)
        Me.GroupBox17.Controls.Add(Me.rbnWheelPage)
        Me.GroupBox17.Location = New System.Drawing.Point(15, 274)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(380, 91)
        Me.GroupBox17.TabIndex = 412
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "マウスホイール"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.ForeColor = System.Drawing.Color.DimGray
        Me.Label94.Location = New System.Drawing.Point(23, 64)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(294, 12)
        Me.Label94.TabIndex = 2
        Me.Label94.Text = "ホイールボタンをクリックすることでも、切り替えることができます。"
        '
        'rbnWheelLine
        '
        Me.rbnWheelLine.AutoSize = True
        Me.rbnWheelLine.Location = New System.Drawing.Point(33, 40)
        Me.rbnWheelLine.Name = "rbnWheelLine"
        Me.rbnWheelLine.Size = New System.Drawing.Size(183, 16)
        Me.rbnWheelLine.TabIndex = 1
        Me.rbnWheelLine.TabStop = True
        Me.rbnWheelLine.Text = "ホイールの回転で行スクロールする"
        Me.rbnWheelLine.UseVisualStyleBackColor = True
        '
        'rbnWheelPage
        '
        Me.rbnWheelPage.AutoSize = True
        Me.rbnWheelPage.Location = New System.Drawing.Point(33, 18)
        Me.rbnWheelPage.Name = "rbnWheelPage"
        Me.rbnWheelPage.Size = New System.Drawing.Size(201, 16)
        Me.rbnWheelPage.TabIndex = 0
        Me.rbnWheelPage.TabStop = True
        Me.rbnWheelPage.Text = "ホイールの回転でページスクロールする"
        Me.rbnWheelPage.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(1, 0)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(422, 501)
        Me.TabControl1.TabIndex = 0
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(422, 538)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnInitialize)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(438, 577)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(438, 577)
        Me.Name = "Form2"
        Me.ShowInTaskbar = False
        Me.Text = "機能設定"
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.numFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.grpTouchPanelMode.ResumeLayout(False)
        Me.grpTouchPanelMode.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


End Class
