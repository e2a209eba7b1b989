Partial Class Form5
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form5))
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.numRubyEmphasizeLevel = New System.Windows.Forms.NumericUpDown()
        Me.numMainEmphasizeLevel = New System.Windows.Forms.NumericUpDown()
        Me.chkShowRecomendedOnly = New System.Windows.Forms.CheckBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.lblPicBoxSize = New System.Windows.Forms.Label()
        Me.pnlOuterWallPaperPicture = New System.Windows.Forms.Panel()
        Me.pnlWallPaperPicture = New System.Windows.Forms.Panel()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbnX4 = New System.Windows.Forms.RadioButton()
        Me.rbnX1 = New System.Windows.Forms.RadioButton()
        Me.rbnX2 = New System.Windows.Forms.RadioButton()
        Me.rbnX3 = New System.Windows.Forms.RadioButton()
        Me.btnPictMagniDown = New System.Windows.Forms.Button()
        Me.btnPictMagniUp = New System.Windows.Forms.Button()
        Me.lblPictMagni = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.lblBackColor = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.lblChuukiColor = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.lblRuledLineColor = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.lblRubyFontColor = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.lblOuterColor = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.lblMainFontColor = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.rbnShowFileName = New System.Windows.Forms.RadioButton()
        Me.rbnShowBookName = New System.Windows.Forms.RadioButton()
        Me.chkShowTotalPageNumber = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.rbnShioriNumber4 = New System.Windows.Forms.RadioButton()
        Me.rbnShioriNumber3 = New System.Windows.Forms.RadioButton()
        Me.rbnShioriNumber2 = New System.Windows.Forms.RadioButton()
        Me.rbnShioriNumber1 = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btnOuterWallPaperPath = New System.Windows.Forms.Button()
        Me.lblOuterWallPaper = New System.Windows.Forms.Label()
        Me.chkshowOuterWallPaper = New System.Windows.Forms.CheckBox()
        Me.chkShowPageNumber = New System.Windows.Forms.CheckBox()
        Me.btnOuterColor = New System.Windows.Forms.Button()
        Me.btnSlideSpeedDown = New System.Windows.Forms.Button()
        Me.btnSlideSpeedUp = New System.Windows.Forms.Button()
        Me.chkDirectDispChuuki = New System.Windows.Forms.CheckBox()
        Me.lblDirectDispChuuki = New System.Windows.Forms.Label()
        Me.lblSlideSpeed = New System.Windows.Forms.Label()
        Me.btnWallPaperPath = New System.Windows.Forms.Button()
        Me.lblWallPaper = New System.Windows.Forms.Label()
        Me.chkshowWallPaper = New System.Windows.Forms.CheckBox()
        Me.chkShowPageDirection = New System.Windows.Forms.CheckBox()
        Me.chkShowTitle = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbBoldFontName = New System.Windows.Forms.ComboBox()
        Me.chkRubyEmphasize = New System.Windows.Forms.CheckBox()
        Me.chkMainEmphasize = New System.Windows.Forms.CheckBox()
        Me.chkShowPicture = New System.Windows.Forms.CheckBox()
        Me.chkShowChuuki = New System.Windows.Forms.CheckBox()
        Me.chkShowRuby = New System.Windows.Forms.CheckBox()
        Me.chkShowLogicalLineNumber = New System.Windows.Forms.CheckBox()
        Me.chkShowRuledLine = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkRubyAntialias = New System.Windows.Forms.CheckBox()
        Me.cmbRubyFontName = New System.Windows.Forms.ComboBox()
        Me.cmbMainFontName = New System.Windows.Forms.ComboBox()
        Me.chkMainAntialias = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btnChuukiColor = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnBackColor = New System.Windows.Forms.Button()
        Me.btnRuledLineColor = New System.Windows.Forms.Button()
        Me.btnRubyFontColor = New System.Windows.Forms.Button()
        Me.btnMainFontColor = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnEndMarginDown = New System.Windows.Forms.Button()
        Me.btnTopMarginDown = New System.Windows.Forms.Button()
        Me.btnLeftMarginDown = New System.Windows.Forms.Button()
        Me.btnEndMarginUp = New System.Windows.Forms.Button()
        Me.btnTopMarginUp = New System.Windows.Forms.Button()
        Me.btnCharacterSpaceDown = New System.Windows.Forms.Button()
        Me.btnLineSpaceDown = New System.Windows.Forms.Button()
        Me.btnLeftMarginUp = New System.Windows.Forms.Button()
        Me.btnRubyFontSizeDown = New System.Windows.Forms.Button()
        Me.btnCharacterSpaceUp = New System.Windows.Forms.Button()
        Me.btnLineSpaceUp = New System.Windows.Forms.Button()
        Me.lblEndMargin = New System.Windows.Forms.Label()
        Me.lblTopMargin = New System.Windows.Forms.Label()
        Me.btnRubyFontSizeUp = New System.Windows.Forms.Button()
        Me.lblCharacterSpace = New System.Windows.Forms.Label()
        Me.lblLineSpace = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblLeftMargin = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblRubyFontSize = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblLineLength = New System.Windows.Forms.Label()
        Me.lblLineSize = New System.Windows.Forms.Label()
        Me.lblFontSize = New System.Windows.Forms.Label()
        Me.pbxFontSizeDown = New System.Windows.Forms.Button()
        Me.pbxFontSizeUp = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnWide = New System.Windows.Forms.Button()
        Me.btnNarrow = New System.Windows.Forms.Button()
        Me.btnSmall = New System.Windows.Forms.Button()
        Me.btnTall = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnShowTest = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.lblRubyFontName = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.numUserRubyXXOffset = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnAddColonB = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.optReplaceGaijiFontBold2 = New System.Windows.Forms.RadioButton()
        Me.optReplaceGaijiFontBold1 = New System.Windows.Forms.RadioButton()
        Me.optReplaceGaijiFontBold0 = New System.Windows.Forms.RadioButton()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.numUserMainBoldYYoffset = New System.Windows.Forms.NumericUpDown()
        Me.numUserMainBoldXXoffset = New System.Windows.Forms.NumericUpDown()
        Me.chkQuoteShiftBold = New System.Windows.Forms.CheckBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.optReplaceFontbold2 = New System.Windows.Forms.RadioButton()
        Me.optReplaceFontbold1 = New System.Windows.Forms.RadioButton()
        Me.optReplaceFontbold0 = New System.Windows.Forms.RadioButton()
        Me.lblFontNameBold = New System.Windows.Forms.Label()
        Me.txtRightRotationCharactersBold = New System.Windows.Forms.TextBox()
        Me.txtLeftRotationCharactersBold = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btnAddColonN = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optReplaceGaijiFontNormal2 = New System.Windows.Forms.RadioButton()
        Me.optReplaceGaijiFontNormal1 = New System.Windows.Forms.RadioButton()
        Me.optReplaceGaijiFontNormal0 = New System.Windows.Forms.RadioButton()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.chkQuoteShift = New System.Windows.Forms.CheckBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.optReplaceFontNormal2 = New System.Windows.Forms.RadioButton()
        Me.optReplaceFontNormal1 = New System.Windows.Forms.RadioButton()
        Me.optReplaceFontNormal0 = New System.Windows.Forms.RadioButton()
        Me.txtLeftRotationCharacters = New System.Windows.Forms.TextBox()
        Me.txtRightRotationCharacters = New System.Windows.Forms.TextBox()
        Me.numUserMainYYoffset = New System.Windows.Forms.NumericUpDown()
        Me.numUserMainXXoffset = New System.Windows.Forms.NumericUpDown()
        Me.lblFontName = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.numPictMagni = New System.Windows.Forms.NumericUpDown()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.numLimitWidth = New System.Windows.Forms.NumericUpDown()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rbnFullSize = New System.Windows.Forms.RadioButton()
        Me.rbnHalfSize = New System.Windows.Forms.RadioButton()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.chkAutoLeftOrRight = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.chkInsertBlancPage = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.rbnStartLeft = New System.Windows.Forms.RadioButton()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.rbnStartRight = New System.Windows.Forms.RadioButton()
        Me.btnInitPageDesign = New System.Windows.Forms.Button()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.numRubyEmphasizeLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMainEmphasizeLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.numUserRubyXXOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.numUserMainBoldYYoffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numUserMainBoldXXoffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        CType(Me.numUserMainYYoffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numUserMainXXoffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel14.SuspendLayout()
        CType(Me.numPictMagni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.numLimitWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(1, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(491, 535)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.numRubyEmphasizeLevel)
        Me.TabPage1.Controls.Add(Me.numMainEmphasizeLevel)
        Me.TabPage1.Controls.Add(Me.chkShowRecomendedOnly)
        Me.TabPage1.Controls.Add(Me.Label74)
        Me.TabPage1.Controls.Add(Me.Label70)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.PictureBox4)
        Me.TabPage1.Controls.Add(Me.lblPicBoxSize)
        Me.TabPage1.Controls.Add(Me.pnlOuterWallPaperPicture)
        Me.TabPage1.Controls.Add(Me.pnlWallPaperPicture)
        Me.TabPage1.Controls.Add(Me.Label52)
        Me.TabPage1.Controls.Add(Me.PictureBox3)
        Me.TabPage1.Controls.Add(Me.PictureBox2)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.Label51)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.btnPictMagniDown)
        Me.TabPage1.Controls.Add(Me.btnPictMagniUp)
        Me.TabPage1.Controls.Add(Me.lblPictMagni)
        Me.TabPage1.Controls.Add(Me.Panel13)
        Me.TabPage1.Controls.Add(Me.Panel12)
        Me.TabPage1.Controls.Add(Me.Panel11)
        Me.TabPage1.Controls.Add(Me.Panel10)
        Me.TabPage1.Controls.Add(Me.Panel9)
        Me.TabPage1.Controls.Add(Me.Panel8)
        Me.TabPage1.Controls.Add(Me.Panel6)
        Me.TabPage1.Controls.Add(Me.chkShowTotalPageNumber)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.btnOuterWallPaperPath)
        Me.TabPage1.Controls.Add(Me.lblOuterWallPaper)
        Me.TabPage1.Controls.Add(Me.chkshowOuterWallPaper)
        Me.TabPage1.Controls.Add(Me.chkShowPageNumber)
        Me.TabPage1.Controls.Add(Me.btnOuterColor)
        Me.TabPage1.Controls.Add(Me.btnSlideSpeedDown)
        Me.TabPage1.Controls.Add(Me.btnSlideSpeedUp)
        Me.TabPage1.Controls.Add(Me.chkDirectDispChuuki)
        Me.TabPage1.Controls.Add(Me.lblDirectDispChuuki)
        Me.TabPage1.Controls.Add(Me.lblSlideSpeed)
        Me.TabPage1.Controls.Add(Me.btnWallPaperPath)
        Me.TabPage1.Controls.Add(Me.lblWallPaper)
        Me.TabPage1.Controls.Add(Me.chkshowWallPaper)
        Me.TabPage1.Controls.Add(Me.chkShowPageDirection)
        Me.TabPage1.Controls.Add(Me.chkShowTitle)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.cmbBoldFontName)
        Me.TabPage1.Controls.Add(Me.chkRubyEmphasize)
        Me.TabPage1.Controls.Add(Me.chkMainEmphasize)
        Me.TabPage1.Controls.Add(Me.chkShowPicture)
        Me.TabPage1.Controls.Add(Me.chkShowChuuki)
        Me.TabPage1.Controls.Add(Me.chkShowRuby)
        Me.TabPage1.Controls.Add(Me.chkShowLogicalLineNumber)
        Me.TabPage1.Controls.Add(Me.chkShowRuledLine)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.chkRubyAntialias)
        Me.TabPage1.Controls.Add(Me.cmbRubyFontName)
        Me.TabPage1.Controls.Add(Me.cmbMainFontName)
        Me.TabPage1.Controls.Add(Me.chkMainAntialias)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.btnChuukiColor)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.btnBackColor)
        Me.TabPage1.Controls.Add(Me.btnRuledLineColor)
        Me.TabPage1.Controls.Add(Me.btnRubyFontColor)
        Me.TabPage1.Controls.Add(Me.btnMainFontColor)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.lblLineLength)
        Me.TabPage1.Controls.Add(Me.lblLineSize)
        Me.TabPage1.Controls.Add(Me.lblFontSize)
        Me.TabPage1.Controls.Add(Me.pbxFontSizeDown)
        Me.TabPage1.Controls.Add(Me.pbxFontSizeUp)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.btnWide)
        Me.TabPage1.Controls.Add(Me.btnNarrow)
        Me.TabPage1.Controls.Add(Me.btnSmall)
        Me.TabPage1.Controls.Add(Me.btnTall)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(483, 509)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "基本設定"
        '
        'numRubyEmphasizeLevel
        '
        Me.numRubyEmphasizeLevel.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numRubyEmphasizeLevel.Location = New System.Drawing.Point(425, 75)
        Me.numRubyEmphasizeLevel.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numRubyEmphasizeLevel.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numRubyEmphasizeLevel.Name = "numRubyEmphasizeLevel"
        Me.numRubyEmphasizeLevel.Size = New System.Drawing.Size(37, 20)
        Me.numRubyEmphasizeLevel.TabIndex = 268
        Me.numRubyEmphasizeLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numRubyEmphasizeLevel.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'numMainEmphasizeLevel
        '
        Me.numMainEmphasizeLevel.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numMainEmphasizeLevel.Location = New System.Drawing.Point(425, 38)
        Me.numMainEmphasizeLevel.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numMainEmphasizeLevel.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numMainEmphasizeLevel.Name = "numMainEmphasizeLevel"
        Me.numMainEmphasizeLevel.Size = New System.Drawing.Size(37, 20)
        Me.numMainEmphasizeLevel.TabIndex = 267
        Me.numMainEmphasizeLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numMainEmphasizeLevel.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'chkShowRecomendedOnly
        '
        Me.chkShowRecomendedOnly.AutoSize = True
        Me.chkShowRecomendedOnly.Location = New System.Drawing.Point(259, 12)
        Me.chkShowRecomendedOnly.Margin = New System.Windows.Forms.Padding(2)
        Me.chkShowRecomendedOnly.Name = "chkShowRecomendedOnly"
        Me.chkShowRecomendedOnly.Size = New System.Drawing.Size(185, 16)
        Me.chkShowRecomendedOnly.TabIndex = 266
        Me.chkShowRecomendedOnly.Text = "* > 付きフォントのみをリストに表示"
        Me.ToolTip1.SetToolTip(Me.chkShowRecomendedOnly, "* > 付きフォントは自動補正が可能です")
        Me.chkShowRecomendedOnly.UseVisualStyleBackColor = True
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(246, 41)
        Me.Label74.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(11, 12)
        Me.Label74.TabIndex = 265
        Me.Label74.Text = "〉"
        '
        'Label70
        '
        Me.Label70.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.DimGray
        Me.Label70.Location = New System.Drawing.Point(21, 93)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(52, 11)
        Me.Label70.TabIndex = 264
        Me.Label70.Text = "(ルビなど）"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(254, 244)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 263
        Me.Label10.Text = "域外色"
        '
        'PictureBox4
        '
        Me.PictureBox4.BackgroundImage = My.Resources.Resources.dummyCheckbox
        Me.PictureBox4.Location = New System.Drawing.Point(238, 244)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(13, 13)
        Me.PictureBox4.TabIndex = 262
        Me.PictureBox4.TabStop = False
        '
        'lblPicBoxSize
        '
        Me.lblPicBoxSize.AutoSize = True
        Me.lblPicBoxSize.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPicBoxSize.ForeColor = System.Drawing.Color.DimGray
        Me.lblPicBoxSize.Location = New System.Drawing.Point(254, 440)
        Me.lblPicBoxSize.Name = "lblPicBoxSize"
        Me.lblPicBoxSize.Size = New System.Drawing.Size(193, 12)
        Me.lblPicBoxSize.TabIndex = 202
        Me.lblPicBoxSize.Text = "表示領域 (1ページ)  000 x 000 pixels"
        '
        'pnlOuterWallPaperPicture
        '
        Me.pnlOuterWallPaperPicture.BackColor = System.Drawing.Color.Silver
        Me.pnlOuterWallPaperPicture.Location = New System.Drawing.Point(409, 262)
        Me.pnlOuterWallPaperPicture.Name = "pnlOuterWallPaperPicture"
        Me.pnlOuterWallPaperPicture.Size = New System.Drawing.Size(31, 14)
        Me.pnlOuterWallPaperPicture.TabIndex = 260
        '
        'pnlWallPaperPicture
        '
        Me.pnlWallPaperPicture.BackColor = System.Drawing.Color.Silver
        Me.pnlWallPaperPicture.Location = New System.Drawing.Point(409, 224)
        Me.pnlWallPaperPicture.Name = "pnlWallPaperPicture"
        Me.pnlWallPaperPicture.Size = New System.Drawing.Size(31, 14)
        Me.pnlWallPaperPicture.TabIndex = 259
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(268, 356)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(17, 12)
        Me.Label52.TabIndex = 258
        Me.Label52.Text = "数"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImage = My.Resources.Resources.dummyCheckbox
        Me.PictureBox3.Location = New System.Drawing.Point(238, 339)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(13, 13)
        Me.PictureBox3.TabIndex = 257
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.dummyCheckbox
        Me.PictureBox2.Location = New System.Drawing.Point(238, 206)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(13, 13)
        Me.PictureBox2.TabIndex = 256
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.dummyCheckbox
        Me.PictureBox1.Location = New System.Drawing.Point(238, 130)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(13, 13)
        Me.PictureBox1.TabIndex = 255
        Me.PictureBox1.TabStop = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(268, 374)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(34, 12)
        Me.Label51.TabIndex = 231
        Me.Label51.Text = "大きさ"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbnX4)
        Me.Panel1.Controls.Add(Me.rbnX1)
        Me.Panel1.Controls.Add(Me.rbnX2)
        Me.Panel1.Controls.Add(Me.rbnX3)
        Me.Panel1.Location = New System.Drawing.Point(309, 370)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(169, 17)
        Me.Panel1.TabIndex = 222
        '
        'rbnX4
        '
        Me.rbnX4.AutoSize = True
        Me.rbnX4.Location = New System.Drawing.Point(43, 1)
        Me.rbnX4.Name = "rbnX4"
        Me.rbnX4.Size = New System.Drawing.Size(43, 16)
        Me.rbnX4.TabIndex = 143
        Me.rbnX4.TabStop = True
        Me.rbnX4.Text = "x1.5"
        Me.rbnX4.UseVisualStyleBackColor = True
        '
        'rbnX1
        '
        Me.rbnX1.AutoSize = True
        Me.rbnX1.Location = New System.Drawing.Point(6, 1)
        Me.rbnX1.Name = "rbnX1"
        Me.rbnX1.Size = New System.Drawing.Size(35, 16)
        Me.rbnX1.TabIndex = 142
        Me.rbnX1.TabStop = True
        Me.rbnX1.Text = "x1"
        Me.rbnX1.UseVisualStyleBackColor = True
        '
        'rbnX2
        '
        Me.rbnX2.AutoSize = True
        Me.rbnX2.Checked = True
        Me.rbnX2.Location = New System.Drawing.Point(88, 1)
        Me.rbnX2.Name = "rbnX2"
        Me.rbnX2.Size = New System.Drawing.Size(35, 16)
        Me.rbnX2.TabIndex = 0
        Me.rbnX2.TabStop = True
        Me.rbnX2.Text = "x2"
        Me.rbnX2.UseVisualStyleBackColor = True
        '
        'rbnX3
        '
        Me.rbnX3.AutoSize = True
        Me.rbnX3.Location = New System.Drawing.Point(125, 1)
        Me.rbnX3.Name = "rbnX3"
        Me.rbnX3.Size = New System.Drawing.Size(35, 16)
        Me.rbnX3.TabIndex = 141
        Me.rbnX3.Text = "x3"
        Me.rbnX3.UseVisualStyleBackColor = True
        '
        'btnPictMagniDown
        '
        Me.btnPictMagniDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPictMagniDown.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPictMagniDown.Location = New System.Drawing.Point(430, 392)
        Me.btnPictMagniDown.Name = "btnPictMagniDown"
        Me.btnPictMagniDown.Size = New System.Drawing.Size(33, 18)
        Me.btnPictMagniDown.TabIndex = 253
        Me.btnPictMagniDown.Text = "-10"
        Me.btnPictMagniDown.UseVisualStyleBackColor = True
        '
        'btnPictMagniUp
        '
        Me.btnPictMagniUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPictMagniUp.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPictMagniUp.Location = New System.Drawing.Point(397, 392)
        Me.btnPictMagniUp.Name = "btnPictMagniUp"
        Me.btnPictMagniUp.Size = New System.Drawing.Size(33, 18)
        Me.btnPictMagniUp.TabIndex = 252
        Me.btnPictMagniUp.Text = "+10"
        Me.btnPictMagniUp.UseVisualStyleBackColor = True
        '
        'lblPictMagni
        '
        Me.lblPictMagni.AutoSize = True
        Me.lblPictMagni.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPictMagni.ForeColor = System.Drawing.Color.Black
        Me.lblPictMagni.Location = New System.Drawing.Point(356, 396)
        Me.lblPictMagni.Name = "lblPictMagni"
        Me.lblPictMagni.Size = New System.Drawing.Size(39, 12)
        Me.lblPictMagni.TabIndex = 254
        Me.lblPictMagni.Text = "100％"
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.Silver
        Me.Panel13.Controls.Add(Me.lblBackColor)
        Me.Panel13.Location = New System.Drawing.Point(409, 206)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(31, 14)
        Me.Panel13.TabIndex = 248
        '
        'lblBackColor
        '
        Me.lblBackColor.AutoSize = True
        Me.lblBackColor.Location = New System.Drawing.Point(1, 1)
        Me.lblBackColor.Name = "lblBackColor"
        Me.lblBackColor.Size = New System.Drawing.Size(29, 12)
        Me.lblBackColor.TabIndex = 189
        Me.lblBackColor.Text = "□□"
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.Silver
        Me.Panel12.Controls.Add(Me.lblChuukiColor)
        Me.Panel12.Location = New System.Drawing.Point(409, 167)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(31, 14)
        Me.Panel12.TabIndex = 247
        '
        'lblChuukiColor
        '
        Me.lblChuukiColor.AutoSize = True
        Me.lblChuukiColor.Location = New System.Drawing.Point(1, 1)
        Me.lblChuukiColor.Name = "lblChuukiColor"
        Me.lblChuukiColor.Size = New System.Drawing.Size(29, 12)
        Me.lblChuukiColor.TabIndex = 191
        Me.lblChuukiColor.Text = "□□"
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.Silver
        Me.Panel11.Controls.Add(Me.lblRuledLineColor)
        Me.Panel11.Location = New System.Drawing.Point(409, 186)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(31, 14)
        Me.Panel11.TabIndex = 246
        '
        'lblRuledLineColor
        '
        Me.lblRuledLineColor.AutoSize = True
        Me.lblRuledLineColor.Location = New System.Drawing.Point(1, 1)
        Me.lblRuledLineColor.Name = "lblRuledLineColor"
        Me.lblRuledLineColor.Size = New System.Drawing.Size(29, 12)
        Me.lblRuledLineColor.TabIndex = 188
        Me.lblRuledLineColor.Text = "□□"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Silver
        Me.Panel10.Controls.Add(Me.lblRubyFontColor)
        Me.Panel10.Location = New System.Drawing.Point(409, 148)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(31, 14)
        Me.Panel10.TabIndex = 245
        '
        'lblRubyFontColor
        '
        Me.lblRubyFontColor.AutoSize = True
        Me.lblRubyFontColor.Location = New System.Drawing.Point(1, 1)
        Me.lblRubyFontColor.Name = "lblRubyFontColor"
        Me.lblRubyFontColor.Size = New System.Drawing.Size(29, 12)
        Me.lblRubyFontColor.TabIndex = 187
        Me.lblRubyFontColor.Text = "□□"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Silver
        Me.Panel9.Controls.Add(Me.lblOuterColor)
        Me.Panel9.Location = New System.Drawing.Point(409, 243)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(31, 14)
        Me.Panel9.TabIndex = 244
        '
        'lblOuterColor
        '
        Me.lblOuterColor.AutoSize = True
        Me.lblOuterColor.Location = New System.Drawing.Point(1, 1)
        Me.lblOuterColor.Name = "lblOuterColor"
        Me.lblOuterColor.Size = New System.Drawing.Size(29, 12)
        Me.lblOuterColor.TabIndex = 214
        Me.lblOuterColor.Text = "□□"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Silver
        Me.Panel8.Controls.Add(Me.lblMainFontColor)
        Me.Panel8.Location = New System.Drawing.Point(409, 129)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(31, 14)
        Me.Panel8.TabIndex = 243
        '
        'lblMainFontColor
        '
        Me.lblMainFontColor.AutoSize = True
        Me.lblMainFontColor.ForeColor = System.Drawing.Color.Black
        Me.lblMainFontColor.Location = New System.Drawing.Point(1, 1)
        Me.lblMainFontColor.Name = "lblMainFontColor"
        Me.lblMainFontColor.Size = New System.Drawing.Size(29, 12)
        Me.lblMainFontColor.TabIndex = 186
        Me.lblMainFontColor.Text = "□□"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.rbnShowFileName)
        Me.Panel6.Controls.Add(Me.rbnShowBookName)
        Me.Panel6.Location = New System.Drawing.Point(320, 279)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(152, 18)
        Me.Panel6.TabIndex = 240
        '
        'rbnShowFileName
        '
        Me.rbnShowFileName.AutoSize = True
        Me.rbnShowFileName.Location = New System.Drawing.Point(78, 1)
        Me.rbnShowFileName.Name = "rbnShowFileName"
        Me.rbnShowFileName.Size = New System.Drawing.Size(69, 16)
        Me.rbnShowFileName.TabIndex = 238
        Me.rbnShowFileName.TabStop = True
        Me.rbnShowFileName.Text = "ファイル名"
        Me.rbnShowFileName.UseVisualStyleBackColor = True
        '
        'rbnShowBookName
        '
        Me.rbnShowBookName.AutoSize = True
        Me.rbnShowBookName.Location = New System.Drawing.Point(16, 1)
        Me.rbnShowBookName.Name = "rbnShowBookName"
        Me.rbnShowBookName.Size = New System.Drawing.Size(59, 16)
        Me.rbnShowBookName.TabIndex = 239
        Me.rbnShowBookName.TabStop = True
        Me.rbnShowBookName.Text = "作品名"
        Me.rbnShowBookName.UseVisualStyleBackColor = True
        '
        'chkShowTotalPageNumber
        '
        Me.chkShowTotalPageNumber.AutoSize = True
        Me.chkShowTotalPageNumber.Location = New System.Drawing.Point(337, 300)
        Me.chkShowTotalPageNumber.Name = "chkShowTotalPageNumber"
        Me.chkShowTotalPageNumber.Size = New System.Drawing.Size(92, 16)
        Me.chkShowTotalPageNumber.TabIndex = 199
        Me.chkShowTotalPageNumber.Text = "/総ページ数 )"
        Me.chkShowTotalPageNumber.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(328, 302)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(9, 12)
        Me.Label22.TabIndex = 230
        Me.Label22.Text = "("
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(254, 339)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(59, 12)
        Me.Label21.TabIndex = 229
        Me.Label21.Text = "しおりボタン"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.rbnShioriNumber4)
        Me.Panel3.Controls.Add(Me.rbnShioriNumber3)
        Me.Panel3.Controls.Add(Me.rbnShioriNumber2)
        Me.Panel3.Controls.Add(Me.rbnShioriNumber1)
        Me.Panel3.Location = New System.Drawing.Point(309, 353)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(154, 17)
        Me.Panel3.TabIndex = 228
        '
        'rbnShioriNumber4
        '
        Me.rbnShioriNumber4.AutoSize = True
        Me.rbnShioriNumber4.Checked = True
        Me.rbnShioriNumber4.Location = New System.Drawing.Point(117, 1)
        Me.rbnShioriNumber4.Name = "rbnShioriNumber4"
        Me.rbnShioriNumber4.Size = New System.Drawing.Size(29, 16)
        Me.rbnShioriNumber4.TabIndex = 3
        Me.rbnShioriNumber4.TabStop = True
        Me.rbnShioriNumber4.Text = "4"
        Me.rbnShioriNumber4.UseVisualStyleBackColor = True
        '
        'rbnShioriNumber3
        '
        Me.rbnShioriNumber3.AutoSize = True
        Me.rbnShioriNumber3.Location = New System.Drawing.Point(80, 1)
        Me.rbnShioriNumber3.Name = "rbnShioriNumber3"
        Me.rbnShioriNumber3.Size = New System.Drawing.Size(29, 16)
        Me.rbnShioriNumber3.TabIndex = 2
        Me.rbnShioriNumber3.Text = "3"
        Me.rbnShioriNumber3.UseVisualStyleBackColor = True
        '
        'rbnShioriNumber2
        '
        Me.rbnShioriNumber2.AutoSize = True
        Me.rbnShioriNumber2.Location = New System.Drawing.Point(43, 1)
        Me.rbnShioriNumber2.Name = "rbnShioriNumber2"
        Me.rbnShioriNumber2.Size = New System.Drawing.Size(29, 16)
        Me.rbnShioriNumber2.TabIndex = 1
        Me.rbnShioriNumber2.Text = "2"
        Me.rbnShioriNumber2.UseVisualStyleBackColor = True
        '
        'rbnShioriNumber1
        '
        Me.rbnShioriNumber1.AutoSize = True
        Me.rbnShioriNumber1.Location = New System.Drawing.Point(6, 1)
        Me.rbnShioriNumber1.Name = "rbnShioriNumber1"
        Me.rbnShioriNumber1.Size = New System.Drawing.Size(29, 16)
        Me.rbnShioriNumber1.TabIndex = 0
        Me.rbnShioriNumber1.Text = "1"
        Me.rbnShioriNumber1.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.ForeColor = System.Drawing.Color.DimGray
        Me.Label20.Location = New System.Drawing.Point(37, 485)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(424, 18)
        Me.Label20.TabIndex = 226
        Me.Label20.Text = "全画面モード時、ページの左右に残った領域に、「域外色」「域外壁紙」を指定できます"
        '
        'Label19
        '
        Me.Label19.ForeColor = System.Drawing.Color.DimGray
        Me.Label19.Location = New System.Drawing.Point(37, 469)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(420, 18)
        Me.Label19.TabIndex = 152
        Me.Label19.Text = "主フォントサイズ は、通常モードと全画面モードで個別に設定できます"
        '
        'btnOuterWallPaperPath
        '
        Me.btnOuterWallPaperPath.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOuterWallPaperPath.Location = New System.Drawing.Point(442, 262)
        Me.btnOuterWallPaperPath.Name = "btnOuterWallPaperPath"
        Me.btnOuterWallPaperPath.Size = New System.Drawing.Size(20, 16)
        Me.btnOuterWallPaperPath.TabIndex = 218
        Me.btnOuterWallPaperPath.Text = "…"
        Me.btnOuterWallPaperPath.UseVisualStyleBackColor = True
        '
        'lblOuterWallPaper
        '
        Me.lblOuterWallPaper.AutoSize = True
        Me.lblOuterWallPaper.Location = New System.Drawing.Point(310, 263)
        Me.lblOuterWallPaper.Name = "lblOuterWallPaper"
        Me.lblOuterWallPaper.Size = New System.Drawing.Size(78, 12)
        Me.lblOuterWallPaper.TabIndex = 219
        Me.lblOuterWallPaper.Text = "[域外壁紙.jpg]"
        '
        'chkshowOuterWallPaper
        '
        Me.chkshowOuterWallPaper.AutoSize = True
        Me.chkshowOuterWallPaper.Location = New System.Drawing.Point(238, 262)
        Me.chkshowOuterWallPaper.Name = "chkshowOuterWallPaper"
        Me.chkshowOuterWallPaper.Size = New System.Drawing.Size(72, 16)
        Me.chkshowOuterWallPaper.TabIndex = 217
        Me.chkshowOuterWallPaper.Text = "域外壁紙"
        Me.chkshowOuterWallPaper.UseVisualStyleBackColor = True
        '
        'chkShowPageNumber
        '
        Me.chkShowPageNumber.AutoSize = True
        Me.chkShowPageNumber.Location = New System.Drawing.Point(238, 300)
        Me.chkShowPageNumber.Name = "chkShowPageNumber"
        Me.chkShowPageNumber.Size = New System.Drawing.Size(78, 16)
        Me.chkShowPageNumber.TabIndex = 216
        Me.chkShowPageNumber.Text = "ページ番号"
        Me.chkShowPageNumber.UseVisualStyleBackColor = True
        '
        'btnOuterColor
        '
        Me.btnOuterColor.Location = New System.Drawing.Point(442, 242)
        Me.btnOuterColor.Name = "btnOuterColor"
        Me.btnOuterColor.Size = New System.Drawing.Size(20, 16)
        Me.btnOuterColor.TabIndex = 215
        Me.btnOuterColor.Text = "…"
        Me.btnOuterColor.UseVisualStyleBackColor = True
        '
        'btnSlideSpeedDown
        '
        Me.btnSlideSpeedDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSlideSpeedDown.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSlideSpeedDown.Location = New System.Drawing.Point(430, 411)
        Me.btnSlideSpeedDown.Name = "btnSlideSpeedDown"
        Me.btnSlideSpeedDown.Size = New System.Drawing.Size(33, 18)
        Me.btnSlideSpeedDown.TabIndex = 209
        Me.btnSlideSpeedDown.Text = "-1"
        Me.btnSlideSpeedDown.UseVisualStyleBackColor = True
        '
        'btnSlideSpeedUp
        '
        Me.btnSlideSpeedUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSlideSpeedUp.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSlideSpeedUp.Location = New System.Drawing.Point(397, 411)
        Me.btnSlideSpeedUp.Name = "btnSlideSpeedUp"
        Me.btnSlideSpeedUp.Size = New System.Drawing.Size(33, 18)
        Me.btnSlideSpeedUp.TabIndex = 208
        Me.btnSlideSpeedUp.Text = "+1"
        Me.btnSlideSpeedUp.UseVisualStyleBackColor = True
        '
        'chkDirectDispChuuki
        '
        Me.chkDirectDispChuuki.AutoSize = True
        Me.chkDirectDispChuuki.Location = New System.Drawing.Point(303, 167)
        Me.chkDirectDispChuuki.Name = "chkDirectDispChuuki"
        Me.chkDirectDispChuuki.Size = New System.Drawing.Size(80, 16)
        Me.chkDirectDispChuuki.TabIndex = 211
        Me.chkDirectDispChuuki.Text = "常時表示 )"
        Me.chkDirectDispChuuki.UseVisualStyleBackColor = True
        '
        'lblDirectDispChuuki
        '
        Me.lblDirectDispChuuki.AutoSize = True
        Me.lblDirectDispChuuki.Location = New System.Drawing.Point(294, 169)
        Me.lblDirectDispChuuki.Name = "lblDirectDispChuuki"
        Me.lblDirectDispChuuki.Size = New System.Drawing.Size(9, 12)
        Me.lblDirectDispChuuki.TabIndex = 212
        Me.lblDirectDispChuuki.Text = "("
        '
        'lblSlideSpeed
        '
        Me.lblSlideSpeed.AutoSize = True
        Me.lblSlideSpeed.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSlideSpeed.ForeColor = System.Drawing.Color.Black
        Me.lblSlideSpeed.Location = New System.Drawing.Point(376, 415)
        Me.lblSlideSpeed.Name = "lblSlideSpeed"
        Me.lblSlideSpeed.Size = New System.Drawing.Size(19, 12)
        Me.lblSlideSpeed.TabIndex = 210
        Me.lblSlideSpeed.Text = "15"
        '
        'btnWallPaperPath
        '
        Me.btnWallPaperPath.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnWallPaperPath.Location = New System.Drawing.Point(442, 223)
        Me.btnWallPaperPath.Name = "btnWallPaperPath"
        Me.btnWallPaperPath.Size = New System.Drawing.Size(20, 16)
        Me.btnWallPaperPath.TabIndex = 206
        Me.btnWallPaperPath.Text = "…"
        Me.btnWallPaperPath.UseVisualStyleBackColor = True
        '
        'lblWallPaper
        '
        Me.lblWallPaper.AutoSize = True
        Me.lblWallPaper.Location = New System.Drawing.Point(310, 225)
        Me.lblWallPaper.Name = "lblWallPaper"
        Me.lblWallPaper.Size = New System.Drawing.Size(78, 12)
        Me.lblWallPaper.TabIndex = 207
        Me.lblWallPaper.Text = "[背景壁紙.jpg]"
        '
        'chkshowWallPaper
        '
        Me.chkshowWallPaper.AutoSize = True
        Me.chkshowWallPaper.Location = New System.Drawing.Point(238, 224)
        Me.chkshowWallPaper.Name = "chkshowWallPaper"
        Me.chkshowWallPaper.Size = New System.Drawing.Size(72, 16)
        Me.chkshowWallPaper.TabIndex = 205
        Me.chkshowWallPaper.Text = "背景壁紙"
        Me.chkshowWallPaper.UseVisualStyleBackColor = True
        '
        'chkShowPageDirection
        '
        Me.chkShowPageDirection.AutoSize = True
        Me.chkShowPageDirection.Location = New System.Drawing.Point(238, 414)
        Me.chkShowPageDirection.Name = "chkShowPageDirection"
        Me.chkShowPageDirection.Size = New System.Drawing.Size(138, 16)
        Me.chkShowPageDirection.TabIndex = 203
        Me.chkShowPageDirection.Text = "ページ送り効果　  速度"
        Me.chkShowPageDirection.UseVisualStyleBackColor = True
        '
        'chkShowTitle
        '
        Me.chkShowTitle.AutoSize = True
        Me.chkShowTitle.Location = New System.Drawing.Point(238, 281)
        Me.chkShowTitle.Name = "chkShowTitle"
        Me.chkShowTitle.Size = New System.Drawing.Size(59, 16)
        Me.chkShowTitle.TabIndex = 200
        Me.chkShowTitle.Text = "タイトル"
        Me.chkShowTitle.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(39, 53)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 12)
        Me.Label15.TabIndex = 198
        Me.Label15.Text = "太字"
        '
        'cmbBoldFontName
        '
        Me.cmbBoldFontName.BackColor = System.Drawing.Color.Ivory
        Me.cmbBoldFontName.FormattingEnabled = True
        Me.cmbBoldFontName.Location = New System.Drawing.Point(75, 49)
        Me.cmbBoldFontName.Name = "cmbBoldFontName"
        Me.cmbBoldFontName.Size = New System.Drawing.Size(170, 20)
        Me.cmbBoldFontName.TabIndex = 170
        '
        'chkRubyEmphasize
        '
        Me.chkRubyEmphasize.AutoSize = True
        Me.chkRubyEmphasize.Location = New System.Drawing.Point(357, 77)
        Me.chkRubyEmphasize.Name = "chkRubyEmphasize"
        Me.chkRubyEmphasize.Size = New System.Drawing.Size(72, 16)
        Me.chkRubyEmphasize.TabIndex = 173
        Me.chkRubyEmphasize.Text = "強調処理"
        Me.chkRubyEmphasize.UseVisualStyleBackColor = True
        '
        'chkMainEmphasize
        '
        Me.chkMainEmphasize.AutoSize = True
        Me.chkMainEmphasize.Location = New System.Drawing.Point(357, 40)
        Me.chkMainEmphasize.Name = "chkMainEmphasize"
        Me.chkMainEmphasize.Size = New System.Drawing.Size(72, 16)
        Me.chkMainEmphasize.TabIndex = 169
        Me.chkMainEmphasize.Text = "強調処理"
        Me.chkMainEmphasize.UseVisualStyleBackColor = True
        '
        'chkShowPicture
        '
        Me.chkShowPicture.AutoSize = True
        Me.chkShowPicture.Location = New System.Drawing.Point(238, 395)
        Me.chkShowPicture.Name = "chkShowPicture"
        Me.chkShowPicture.Size = New System.Drawing.Size(120, 16)
        Me.chkShowPicture.TabIndex = 184
        Me.chkShowPicture.Text = "画像　　　　 拡大率"
        Me.chkShowPicture.UseVisualStyleBackColor = True
        '
        'chkShowChuuki
        '
        Me.chkShowChuuki.AutoSize = True
        Me.chkShowChuuki.Location = New System.Drawing.Point(238, 167)
        Me.chkShowChuuki.Name = "chkShowChuuki"
        Me.chkShowChuuki.Size = New System.Drawing.Size(48, 16)
        Me.chkShowChuuki.TabIndex = 179
        Me.chkShowChuuki.Text = "注記"
        Me.chkShowChuuki.UseVisualStyleBackColor = True
        '
        'chkShowRuby
        '
        Me.chkShowRuby.AutoSize = True
        Me.chkShowRuby.Location = New System.Drawing.Point(238, 148)
        Me.chkShowRuby.Name = "chkShowRuby"
        Me.chkShowRuby.Size = New System.Drawing.Size(102, 16)
        Me.chkShowRuby.TabIndex = 175
        Me.chkShowRuby.Text = "ルビ・傍点・傍線"
        Me.chkShowRuby.UseVisualStyleBackColor = True
        '
        'chkShowLogicalLineNumber
        '
        Me.chkShowLogicalLineNumber.AutoSize = True
        Me.chkShowLogicalLineNumber.Location = New System.Drawing.Point(238, 319)
        Me.chkShowLogicalLineNumber.Name = "chkShowLogicalLineNumber"
        Me.chkShowLogicalLineNumber.Size = New System.Drawing.Size(84, 16)
        Me.chkShowLogicalLineNumber.TabIndex = 185
        Me.chkShowLogicalLineNumber.Text = "論理行番号"
        Me.chkShowLogicalLineNumber.UseVisualStyleBackColor = True
        '
        'chkShowRuledLine
        '
        Me.chkShowRuledLine.AutoSize = True
        Me.chkShowRuledLine.Location = New System.Drawing.Point(238, 186)
        Me.chkShowRuledLine.Name = "chkShowRuledLine"
        Me.chkShowRuledLine.Size = New System.Drawing.Size(96, 16)
        Me.chkShowRuledLine.TabIndex = 181
        Me.chkShowRuledLine.Text = "原稿用紙罫線"
        Me.chkShowRuledLine.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(20, 78)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(50, 12)
        Me.Label14.TabIndex = 197
        Me.Label14.Text = "副フォント"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(20, 29)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 12)
        Me.Label13.TabIndex = 196
        Me.Label13.Text = "主フォント"
        '
        'chkRubyAntialias
        '
        Me.chkRubyAntialias.AutoSize = True
        Me.chkRubyAntialias.Location = New System.Drawing.Point(259, 78)
        Me.chkRubyAntialias.Name = "chkRubyAntialias"
        Me.chkRubyAntialias.Size = New System.Drawing.Size(94, 16)
        Me.chkRubyAntialias.TabIndex = 172
        Me.chkRubyAntialias.Text = "アンチエイリアス"
        Me.chkRubyAntialias.UseVisualStyleBackColor = True
        '
        'cmbRubyFontName
        '
        Me.cmbRubyFontName.FormattingEnabled = True
        Me.cmbRubyFontName.Location = New System.Drawing.Point(75, 76)
        Me.cmbRubyFontName.Name = "cmbRubyFontName"
        Me.cmbRubyFontName.Size = New System.Drawing.Size(170, 20)
        Me.cmbRubyFontName.TabIndex = 171
        '
        'cmbMainFontName
        '
        Me.cmbMainFontName.BackColor = System.Drawing.Color.MintCream
        Me.cmbMainFontName.FormattingEnabled = True
        Me.cmbMainFontName.Location = New System.Drawing.Point(75, 26)
        Me.cmbMainFontName.Name = "cmbMainFontName"
        Me.cmbMainFontName.Size = New System.Drawing.Size(170, 20)
        Me.cmbMainFontName.TabIndex = 167
        '
        'chkMainAntialias
        '
        Me.chkMainAntialias.AutoSize = True
        Me.chkMainAntialias.Location = New System.Drawing.Point(259, 40)
        Me.chkMainAntialias.Name = "chkMainAntialias"
        Me.chkMainAntialias.Size = New System.Drawing.Size(94, 16)
        Me.chkMainAntialias.TabIndex = 168
        Me.chkMainAntialias.Text = "アンチエイリアス"
        Me.chkMainAntialias.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(98, 71)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(0, 12)
        Me.Label11.TabIndex = 195
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(101, 34)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(0, 12)
        Me.Label12.TabIndex = 194
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(254, 130)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(29, 12)
        Me.Label24.TabIndex = 193
        Me.Label24.Text = "主文"
        '
        'btnChuukiColor
        '
        Me.btnChuukiColor.Location = New System.Drawing.Point(442, 166)
        Me.btnChuukiColor.Name = "btnChuukiColor"
        Me.btnChuukiColor.Size = New System.Drawing.Size(20, 16)
        Me.btnChuukiColor.TabIndex = 180
        Me.btnChuukiColor.Text = "…"
        Me.btnChuukiColor.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(254, 206)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 12)
        Me.Label18.TabIndex = 190
        Me.Label18.Text = "背景色"
        '
        'btnBackColor
        '
        Me.btnBackColor.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnBackColor.Location = New System.Drawing.Point(442, 204)
        Me.btnBackColor.Name = "btnBackColor"
        Me.btnBackColor.Size = New System.Drawing.Size(20, 16)
        Me.btnBackColor.TabIndex = 183
        Me.btnBackColor.Text = "…"
        Me.btnBackColor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBackColor.UseVisualStyleBackColor = True
        '
        'btnRuledLineColor
        '
        Me.btnRuledLineColor.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRuledLineColor.Location = New System.Drawing.Point(442, 185)
        Me.btnRuledLineColor.Name = "btnRuledLineColor"
        Me.btnRuledLineColor.Size = New System.Drawing.Size(20, 16)
        Me.btnRuledLineColor.TabIndex = 182
        Me.btnRuledLineColor.Text = "…"
        Me.btnRuledLineColor.UseVisualStyleBackColor = True
        '
        'btnRubyFontColor
        '
        Me.btnRubyFontColor.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRubyFontColor.Location = New System.Drawing.Point(442, 147)
        Me.btnRubyFontColor.Name = "btnRubyFontColor"
        Me.btnRubyFontColor.Size = New System.Drawing.Size(20, 16)
        Me.btnRubyFontColor.TabIndex = 176
        Me.btnRubyFontColor.Text = "…"
        Me.btnRubyFontColor.UseVisualStyleBackColor = True
        '
        'btnMainFontColor
        '
        Me.btnMainFontColor.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMainFontColor.Location = New System.Drawing.Point(442, 128)
        Me.btnMainFontColor.Name = "btnMainFontColor"
        Me.btnMainFontColor.Size = New System.Drawing.Size(20, 16)
        Me.btnMainFontColor.TabIndex = 174
        Me.btnMainFontColor.Text = "…"
        Me.btnMainFontColor.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnEndMarginDown)
        Me.GroupBox1.Controls.Add(Me.btnTopMarginDown)
        Me.GroupBox1.Controls.Add(Me.btnLeftMarginDown)
        Me.GroupBox1.Controls.Add(Me.btnEndMarginUp)
        Me.GroupBox1.Controls.Add(Me.btnTopMarginUp)
        Me.GroupBox1.Controls.Add(Me.btnCharacterSpaceDown)
        Me.GroupBox1.Controls.Add(Me.btnLineSpaceDown)
        Me.GroupBox1.Controls.Add(Me.btnLeftMarginUp)
        Me.GroupBox1.Controls.Add(Me.btnRubyFontSizeDown)
        Me.GroupBox1.Controls.Add(Me.btnCharacterSpaceUp)
        Me.GroupBox1.Controls.Add(Me.btnLineSpaceUp)
        Me.GroupBox1.Controls.Add(Me.lblEndMargin)
        Me.GroupBox1.Controls.Add(Me.lblTopMargin)
        Me.GroupBox1.Controls.Add(Me.btnRubyFontSizeUp)
        Me.GroupBox1.Controls.Add(Me.lblCharacterSpace)
        Me.GroupBox1.Controls.Add(Me.lblLineSpace)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.lblLeftMargin)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.lblRubyFontSize)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(22, 240)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(171, 215)
        Me.GroupBox1.TabIndex = 166
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "% は主フォントに対する比率"
        '
        'btnEndMarginDown
        '
        Me.btnEndMarginDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEndMarginDown.Location = New System.Drawing.Point(120, 184)
        Me.btnEndMarginDown.Name = "btnEndMarginDown"
        Me.btnEndMarginDown.Size = New System.Drawing.Size(34, 20)
        Me.btnEndMarginDown.TabIndex = 17
        Me.btnEndMarginDown.Text = "-50"
        Me.btnEndMarginDown.UseVisualStyleBackColor = True
        '
        'btnTopMarginDown
        '
        Me.btnTopMarginDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTopMarginDown.Location = New System.Drawing.Point(68, 184)
        Me.btnTopMarginDown.Name = "btnTopMarginDown"
        Me.btnTopMarginDown.Size = New System.Drawing.Size(34, 20)
        Me.btnTopMarginDown.TabIndex = 15
        Me.btnTopMarginDown.Text = "-50"
        Me.btnTopMarginDown.UseVisualStyleBackColor = True
        '
        'btnLeftMarginDown
        '
        Me.btnLeftMarginDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLeftMarginDown.Location = New System.Drawing.Point(15, 184)
        Me.btnLeftMarginDown.Name = "btnLeftMarginDown"
        Me.btnLeftMarginDown.Size = New System.Drawing.Size(34, 20)
        Me.btnLeftMarginDown.TabIndex = 13
        Me.btnLeftMarginDown.Text = "-50"
        Me.btnLeftMarginDown.UseVisualStyleBackColor = True
        '
        'btnEndMarginUp
        '
        Me.btnEndMarginUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEndMarginUp.Location = New System.Drawing.Point(120, 163)
        Me.btnEndMarginUp.Name = "btnEndMarginUp"
        Me.btnEndMarginUp.Size = New System.Drawing.Size(34, 20)
        Me.btnEndMarginUp.TabIndex = 16
        Me.btnEndMarginUp.Text = "+50"
        Me.btnEndMarginUp.UseVisualStyleBackColor = True
        '
        'btnTopMarginUp
        '
        Me.btnTopMarginUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTopMarginUp.Location = New System.Drawing.Point(68, 163)
        Me.btnTopMarginUp.Name = "btnTopMarginUp"
        Me.btnTopMarginUp.Size = New System.Drawing.Size(34, 20)
        Me.btnTopMarginUp.TabIndex = 14
        Me.btnTopMarginUp.Text = "+50"
        Me.btnTopMarginUp.UseVisualStyleBackColor = True
        '
        'btnCharacterSpaceDown
        '
        Me.btnCharacterSpaceDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCharacterSpaceDown.Location = New System.Drawing.Point(121, 82)
        Me.btnCharacterSpaceDown.Name = "btnCharacterSpaceDown"
        Me.btnCharacterSpaceDown.Size = New System.Drawing.Size(34, 20)
        Me.btnCharacterSpaceDown.TabIndex = 11
        Me.btnCharacterSpaceDown.Text = "-5"
        Me.btnCharacterSpaceDown.UseVisualStyleBackColor = True
        '
        'btnLineSpaceDown
        '
        Me.btnLineSpaceDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLineSpaceDown.Location = New System.Drawing.Point(69, 82)
        Me.btnLineSpaceDown.Name = "btnLineSpaceDown"
        Me.btnLineSpaceDown.Size = New System.Drawing.Size(34, 20)
        Me.btnLineSpaceDown.TabIndex = 9
        Me.btnLineSpaceDown.Text = "-10"
        Me.btnLineSpaceDown.UseVisualStyleBackColor = True
        '
        'btnLeftMarginUp
        '
        Me.btnLeftMarginUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLeftMarginUp.Location = New System.Drawing.Point(15, 163)
        Me.btnLeftMarginUp.Name = "btnLeftMarginUp"
        Me.btnLeftMarginUp.Size = New System.Drawing.Size(34, 20)
        Me.btnLeftMarginUp.TabIndex = 12
        Me.btnLeftMarginUp.Text = "+50"
        Me.btnLeftMarginUp.UseVisualStyleBackColor = True
        '
        'btnRubyFontSizeDown
        '
        Me.btnRubyFontSizeDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRubyFontSizeDown.Location = New System.Drawing.Point(16, 82)
        Me.btnRubyFontSizeDown.Name = "btnRubyFontSizeDown"
        Me.btnRubyFontSizeDown.Size = New System.Drawing.Size(34, 20)
        Me.btnRubyFontSizeDown.TabIndex = 7
        Me.btnRubyFontSizeDown.Text = "-5"
        Me.btnRubyFontSizeDown.UseVisualStyleBackColor = True
        '
        'btnCharacterSpaceUp
        '
        Me.btnCharacterSpaceUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCharacterSpaceUp.Location = New System.Drawing.Point(121, 61)
        Me.btnCharacterSpaceUp.Name = "btnCharacterSpaceUp"
        Me.btnCharacterSpaceUp.Size = New System.Drawing.Size(34, 20)
        Me.btnCharacterSpaceUp.TabIndex = 10
        Me.btnCharacterSpaceUp.Text = "+5"
        Me.btnCharacterSpaceUp.UseVisualStyleBackColor = True
        '
        'btnLineSpaceUp
        '
        Me.btnLineSpaceUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLineSpaceUp.Location = New System.Drawing.Point(69, 61)
        Me.btnLineSpaceUp.Name = "btnLineSpaceUp"
        Me.btnLineSpaceUp.Size = New System.Drawing.Size(34, 20)
        Me.btnLineSpaceUp.TabIndex = 8
        Me.btnLineSpaceUp.Text = "+10"
        Me.btnLineSpaceUp.UseVisualStyleBackColor = True
        '
        'lblEndMargin
        '
        Me.lblEndMargin.AutoSize = True
        Me.lblEndMargin.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEndMargin.Location = New System.Drawing.Point(121, 142)
        Me.lblEndMargin.Name = "lblEndMargin"
        Me.lblEndMargin.Size = New System.Drawing.Size(33, 12)
        Me.lblEndMargin.TabIndex = 11
        Me.lblEndMargin.Text = "150%"
        '
        'lblTopMargin
        '
        Me.lblTopMargin.AutoSize = True
        Me.lblTopMargin.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTopMargin.Location = New System.Drawing.Point(68, 142)
        Me.lblTopMargin.Name = "lblTopMargin"
        Me.lblTopMargin.Size = New System.Drawing.Size(33, 12)
        Me.lblTopMargin.TabIndex = 10
        Me.lblTopMargin.Text = "150%"
        '
        'btnRubyFontSizeUp
        '
        Me.btnRubyFontSizeUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRubyFontSizeUp.Location = New System.Drawing.Point(16, 61)
        Me.btnRubyFontSizeUp.Name = "btnRubyFontSizeUp"
        Me.btnRubyFontSizeUp.Size = New System.Drawing.Size(34, 20)
        Me.btnRubyFontSizeUp.TabIndex = 6
        Me.btnRubyFontSizeUp.Text = "+5"
        Me.btnRubyFontSizeUp.UseVisualStyleBackColor = True
        '
        'lblCharacterSpace
        '
        Me.lblCharacterSpace.AutoSize = True
        Me.lblCharacterSpace.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCharacterSpace.Location = New System.Drawing.Point(128, 42)
        Me.lblCharacterSpace.Name = "lblCharacterSpace"
        Me.lblCharacterSpace.Size = New System.Drawing.Size(19, 12)
        Me.lblCharacterSpace.TabIndex = 8
        Me.lblCharacterSpace.Text = "0%"
        '
        'lblLineSpace
        '
        Me.lblLineSpace.AutoSize = True
        Me.lblLineSpace.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLineSpace.Location = New System.Drawing.Point(74, 42)
        Me.lblLineSpace.Name = "lblLineSpace"
        Me.lblLineSpace.Size = New System.Drawing.Size(26, 12)
        Me.lblLineSpace.TabIndex = 7
        Me.lblLineSpace.Text = "80%"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(65, 123)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 12)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "上余白"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(113, 123)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "行末余白"
        '
        'lblLeftMargin
        '
        Me.lblLeftMargin.AutoSize = True
        Me.lblLeftMargin.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLeftMargin.Location = New System.Drawing.Point(17, 142)
        Me.lblLeftMargin.Name = "lblLeftMargin"
        Me.lblLeftMargin.Size = New System.Drawing.Size(33, 12)
        Me.lblLeftMargin.TabIndex = 9
        Me.lblLeftMargin.Text = "200%"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(118, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "文字間"
        '
        'lblRubyFontSize
        '
        Me.lblRubyFontSize.AutoSize = True
        Me.lblRubyFontSize.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRubyFontSize.Location = New System.Drawing.Point(21, 42)
        Me.lblRubyFontSize.Name = "lblRubyFontSize"
        Me.lblRubyFontSize.Size = New System.Drawing.Size(26, 12)
        Me.lblRubyFontSize.TabIndex = 6
        Me.lblRubyFontSize.Text = "50%"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(72, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "行間"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "副フォント"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 123)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "左右余白"
        '
        'lblLineLength
        '
        Me.lblLineLength.AutoSize = True
        Me.lblLineLength.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLineLength.Location = New System.Drawing.Point(152, 150)
        Me.lblLineLength.Name = "lblLineLength"
        Me.lblLineLength.Size = New System.Drawing.Size(19, 12)
        Me.lblLineLength.TabIndex = 165
        Me.lblLineLength.Text = "30"
        '
        'lblLineSize
        '
        Me.lblLineSize.AutoSize = True
        Me.lblLineSize.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLineSize.Location = New System.Drawing.Point(100, 150)
        Me.lblLineSize.Name = "lblLineSize"
        Me.lblLineSize.Size = New System.Drawing.Size(19, 12)
        Me.lblLineSize.TabIndex = 164
        Me.lblLineSize.Text = "30"
        '
        'lblFontSize
        '
        Me.lblFontSize.AutoSize = True
        Me.lblFontSize.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFontSize.Location = New System.Drawing.Point(26, 150)
        Me.lblFontSize.Name = "lblFontSize"
        Me.lblFontSize.Size = New System.Drawing.Size(60, 12)
        Me.lblFontSize.TabIndex = 163
        Me.lblFontSize.Text = "20 pixels"
        '
        'pbxFontSizeDown
        '
        Me.pbxFontSizeDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.pbxFontSizeDown.Location = New System.Drawing.Point(39, 192)
        Me.pbxFontSizeDown.Name = "pbxFontSizeDown"
        Me.pbxFontSizeDown.Size = New System.Drawing.Size(34, 23)
        Me.pbxFontSizeDown.TabIndex = 155
        Me.pbxFontSizeDown.Text = "－"
        Me.pbxFontSizeDown.UseVisualStyleBackColor = True
        '
        'pbxFontSizeUp
        '
        Me.pbxFontSizeUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.pbxFontSizeUp.Location = New System.Drawing.Point(39, 168)
        Me.pbxFontSizeUp.Name = "pbxFontSizeUp"
        Me.pbxFontSizeUp.Size = New System.Drawing.Size(34, 23)
        Me.pbxFontSizeUp.TabIndex = 154
        Me.pbxFontSizeUp.Text = "＋"
        Me.pbxFontSizeUp.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(142, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 162
        Me.Label3.Text = "文字数"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(94, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 161
        Me.Label2.Text = "行数"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 130)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 12)
        Me.Label1.TabIndex = 160
        Me.Label1.Text = "主フォント"
        '
        'btnWide
        '
        Me.btnWide.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnWide.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWide.Location = New System.Drawing.Point(92, 168)
        Me.btnWide.Name = "btnWide"
        Me.btnWide.Size = New System.Drawing.Size(34, 23)
        Me.btnWide.TabIndex = 156
        Me.btnWide.Text = "＋"
        Me.btnWide.UseVisualStyleBackColor = True
        '
        'btnNarrow
        '
        Me.btnNarrow.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnNarrow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNarrow.Location = New System.Drawing.Point(92, 192)
        Me.btnNarrow.Name = "btnNarrow"
        Me.btnNarrow.Size = New System.Drawing.Size(34, 23)
        Me.btnNarrow.TabIndex = 157
        Me.btnNarrow.Text = "－"
        Me.btnNarrow.UseVisualStyleBackColor = True
        '
        'btnSmall
        '
        Me.btnSmall.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSmall.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSmall.Location = New System.Drawing.Point(144, 192)
        Me.btnSmall.Name = "btnSmall"
        Me.btnSmall.Size = New System.Drawing.Size(34, 23)
        Me.btnSmall.TabIndex = 159
        Me.btnSmall.Text = "－"
        Me.btnSmall.UseVisualStyleBackColor = True
        '
        'btnTall
        '
        Me.btnTall.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTall.Location = New System.Drawing.Point(144, 168)
        Me.btnTall.Name = "btnTall"
        Me.btnTall.Size = New System.Drawing.Size(34, 23)
        Me.btnTall.TabIndex = 158
        Me.btnTall.Text = "＋"
        Me.btnTall.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.btnShowTest)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Controls.Add(Me.GroupBox14)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(483, 509)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "フォント補正"
        '
        'btnShowTest
        '
        Me.btnShowTest.BackColor = System.Drawing.Color.White
        Me.btnShowTest.Font = New System.Drawing.Font("MS UI Gothic", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnShowTest.ForeColor = System.Drawing.Color.DimGray
        Me.btnShowTest.Location = New System.Drawing.Point(367, 3)
        Me.btnShowTest.Margin = New System.Windows.Forms.Padding(2)
        Me.btnShowTest.Name = "btnShowTest"
        Me.btnShowTest.Size = New System.Drawing.Size(105, 18)
        Me.btnShowTest.TabIndex = 356
        Me.btnShowTest.Text = "テストサンプルを表示"
        Me.btnShowTest.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.DimGray
        Me.Button1.Location = New System.Drawing.Point(224, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(139, 18)
        Me.Button1.TabIndex = 335
        Me.Button1.Text = "「フォント補正について」参照"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.White
        Me.GroupBox6.Controls.Add(Me.Label40)
        Me.GroupBox6.Controls.Add(Me.Label50)
        Me.GroupBox6.Controls.Add(Me.Label42)
        Me.GroupBox6.Controls.Add(Me.lblRubyFontName)
        Me.GroupBox6.Controls.Add(Me.Label44)
        Me.GroupBox6.Controls.Add(Me.Label45)
        Me.GroupBox6.Controls.Add(Me.numUserRubyXXOffset)
        Me.GroupBox6.Location = New System.Drawing.Point(10, 424)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(461, 81)
        Me.GroupBox6.TabIndex = 334
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "副フォント"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.DimGray
        Me.Label40.Location = New System.Drawing.Point(283, 57)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(119, 12)
        Me.Label40.TabIndex = 347
        Me.Label40.Text = "補正の対象になりません"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.DimGray
        Me.Label50.Location = New System.Drawing.Point(215, 42)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(42, 11)
        Me.Label50.TabIndex = 346
        Me.Label50.Text = "+右 -左"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(19, 41)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(113, 12)
        Me.Label42.TabIndex = 106
        Me.Label42.Text = "ルビ・傍点の左右シフト"
        '
        'lblRubyFontName
        '
        Me.lblRubyFontName.AutoSize = True
        Me.lblRubyFontName.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblRubyFontName.ForeColor = System.Drawing.Color.DimGray
        Me.lblRubyFontName.Location = New System.Drawing.Point(19, 20)
        Me.lblRubyFontName.Name = "lblRubyFontName"
        Me.lblRubyFontName.Size = New System.Drawing.Size(74, 12)
        Me.lblRubyFontName.TabIndex = 107
        Me.lblRubyFontName.Text = "ＭＳ　ゴシック"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.DimGray
        Me.Label44.Location = New System.Drawing.Point(283, 27)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(165, 12)
        Me.Label44.TabIndex = 108
        Me.Label44.Text = "左ルビ・左傍点・返り点・送り仮名"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.DimGray
        Me.Label45.Location = New System.Drawing.Point(283, 42)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(156, 12)
        Me.Label45.TabIndex = 109
        Me.Label45.Text = "割り注・行左右小書き・注記 は"
        '
        'numUserRubyXXOffset
        '
        Me.numUserRubyXXOffset.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.numUserRubyXXOffset.Location = New System.Drawing.Point(143, 36)
        Me.numUserRubyXXOffset.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numUserRubyXXOffset.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.numUserRubyXXOffset.Name = "numUserRubyXXOffset"
        Me.numUserRubyXXOffset.Size = New System.Drawing.Size(67, 23)
        Me.numUserRubyXXOffset.TabIndex = 302
        Me.numUserRubyXXOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox14
        '
        Me.GroupBox14.BackColor = System.Drawing.Color.White
        Me.GroupBox14.Controls.Add(Me.Label77)
        Me.GroupBox14.Controls.Add(Me.Label46)
        Me.GroupBox14.Controls.Add(Me.Label47)
        Me.GroupBox14.Controls.Add(Me.Label48)
        Me.GroupBox14.Controls.Add(Me.Panel4)
        Me.GroupBox14.Controls.Add(Me.Panel5)
        Me.GroupBox14.Controls.Add(Me.Label30)
        Me.GroupBox14.Controls.Add(Me.Label31)
        Me.GroupBox14.Controls.Add(Me.Label32)
        Me.GroupBox14.Controls.Add(Me.Label33)
        Me.GroupBox14.Controls.Add(Me.Label34)
        Me.GroupBox14.Controls.Add(Me.Label35)
        Me.GroupBox14.Controls.Add(Me.Label36)
        Me.GroupBox14.Controls.Add(Me.Label37)
        Me.GroupBox14.Controls.Add(Me.Label38)
        Me.GroupBox14.Controls.Add(Me.Label39)
        Me.GroupBox14.Location = New System.Drawing.Point(10, 18)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(461, 395)
        Me.GroupBox14.TabIndex = 315
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "主フォント"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.DimGray
        Me.Label77.Location = New System.Drawing.Point(19, 227)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(71, 11)
        Me.Label77.TabIndex = 356
        Me.Label77.Text = "＜＞≦≧≪≫"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.DimGray
        Me.Label46.Location = New System.Drawing.Point(19, 278)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(64, 11)
        Me.Label46.TabIndex = 355
        Me.Label46.Text = "の漢字・記号"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.DimGray
        Me.Label47.Location = New System.Drawing.Point(19, 267)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(83, 11)
        Me.Label47.TabIndex = 354
        Me.Label47.Text = "shift-JISコード外"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(12, 249)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(70, 12)
        Me.Label48.TabIndex = 353
        Me.Label48.Text = "フォント代用２"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Ivory
        Me.Panel4.Controls.Add(Me.btnAddColonB)
        Me.Panel4.Controls.Add(Me.GroupBox3)
        Me.Panel4.Controls.Add(Me.Label28)
        Me.Panel4.Controls.Add(Me.Label26)
        Me.Panel4.Controls.Add(Me.Label23)
        Me.Panel4.Controls.Add(Me.numUserMainBoldYYoffset)
        Me.Panel4.Controls.Add(Me.numUserMainBoldXXoffset)
        Me.Panel4.Controls.Add(Me.chkQuoteShiftBold)
        Me.Panel4.Controls.Add(Me.GroupBox13)
        Me.Panel4.Controls.Add(Me.lblFontNameBold)
        Me.Panel4.Controls.Add(Me.txtRightRotationCharactersBold)
        Me.Panel4.Controls.Add(Me.txtLeftRotationCharactersBold)
        Me.Panel4.Location = New System.Drawing.Point(285, 11)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(170, 350)
        Me.Panel4.TabIndex = 351
        '
        'btnAddColonB
        '
        Me.btnAddColonB.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAddColonB.Location = New System.Drawing.Point(119, 41)
        Me.btnAddColonB.Name = "btnAddColonB"
        Me.btnAddColonB.Size = New System.Drawing.Size(49, 21)
        Me.btnAddColonB.TabIndex = 0
        Me.btnAddColonB.Text = "：を追加"
        Me.btnAddColonB.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optReplaceGaijiFontBold2)
        Me.GroupBox3.Controls.Add(Me.optReplaceGaijiFontBold1)
        Me.GroupBox3.Controls.Add(Me.optReplaceGaijiFontBold0)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 221)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(157, 69)
        Me.GroupBox3.TabIndex = 347
        Me.GroupBox3.TabStop = False
        '
        'optReplaceGaijiFontBold2
        '
        Me.optReplaceGaijiFontBold2.AutoSize = True
        Me.optReplaceGaijiFontBold2.Location = New System.Drawing.Point(10, 47)
        Me.optReplaceGaijiFontBold2.Name = "optReplaceGaijiFontBold2"
        Me.optReplaceGaijiFontBold2.Size = New System.Drawing.Size(77, 16)
        Me.optReplaceGaijiFontBold2.TabIndex = 2
        Me.optReplaceGaijiFontBold2.TabStop = True
        Me.optReplaceGaijiFontBold2.Text = "ＭＳゴシック"
        Me.optReplaceGaijiFontBold2.UseVisualStyleBackColor = True
        '
        'optReplaceGaijiFontBold1
        '
        Me.optReplaceGaijiFontBold1.AutoSize = True
        Me.optReplaceGaijiFontBold1.Location = New System.Drawing.Point(10, 30)
        Me.optReplaceGaijiFontBold1.Name = "optReplaceGaijiFontBold1"
        Me.optReplaceGaijiFontBold1.Size = New System.Drawing.Size(67, 16)
        Me.optReplaceGaijiFontBold1.TabIndex = 1
        Me.optReplaceGaijiFontBold1.TabStop = True
        Me.optReplaceGaijiFontBold1.Text = "ＭＳ明朝"
        Me.optReplaceGaijiFontBold1.UseVisualStyleBackColor = True
        '
        'optReplaceGaijiFontBold0
        '
        Me.optReplaceGaijiFontBold0.AutoSize = True
        Me.optReplaceGaijiFontBold0.Location = New System.Drawing.Point(10, 13)
        Me.optReplaceGaijiFontBold0.Name = "optReplaceGaijiFontBold0"
        Me.optReplaceGaijiFontBold0.Size = New System.Drawing.Size(90, 16)
        Me.optReplaceGaijiFontBold0.TabIndex = 0
        Me.optReplaceGaijiFontBold0.TabStop = True
        Me.optReplaceGaijiFontBold0.Text = "元来のフォント"
        Me.optReplaceGaijiFontBold0.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DimGray
        Me.Label28.Location = New System.Drawing.Point(106, 326)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(45, 11)
        Me.Label28.TabIndex = 346
        Me.Label28.Text = "+下  -上"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DimGray
        Me.Label26.Location = New System.Drawing.Point(106, 302)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(45, 11)
        Me.Label26.TabIndex = 345
        Me.Label26.Text = "+右  -左"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(10, 4)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(31, 12)
        Me.Label23.TabIndex = 327
        Me.Label23.Text = "太字"
        '
        'numUserMainBoldYYoffset
        '
        Me.numUserMainBoldYYoffset.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numUserMainBoldYYoffset.Location = New System.Drawing.Point(34, 321)
        Me.numUserMainBoldYYoffset.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.numUserMainBoldYYoffset.Minimum = New Decimal(New Integer() {20, 0, 0, -2147483648})
        Me.numUserMainBoldYYoffset.Name = "numUserMainBoldYYoffset"
        Me.numUserMainBoldYYoffset.Size = New System.Drawing.Size(67, 23)
        Me.numUserMainBoldYYoffset.TabIndex = 341
        Me.numUserMainBoldYYoffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numUserMainBoldXXoffset
        '
        Me.numUserMainBoldXXoffset.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numUserMainBoldXXoffset.Location = New System.Drawing.Point(34, 297)
        Me.numUserMainBoldXXoffset.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.numUserMainBoldXXoffset.Minimum = New Decimal(New Integer() {20, 0, 0, -2147483648})
        Me.numUserMainBoldXXoffset.Name = "numUserMainBoldXXoffset"
        Me.numUserMainBoldXXoffset.Size = New System.Drawing.Size(67, 23)
        Me.numUserMainBoldXXoffset.TabIndex = 340
        Me.numUserMainBoldXXoffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkQuoteShiftBold
        '
        Me.chkQuoteShiftBold.AutoSize = True
        Me.chkQuoteShiftBold.Location = New System.Drawing.Point(20, 133)
        Me.chkQuoteShiftBold.Name = "chkQuoteShiftBold"
        Me.chkQuoteShiftBold.Size = New System.Drawing.Size(67, 16)
        Me.chkQuoteShiftBold.TabIndex = 331
        Me.chkQuoteShiftBold.Text = "補正する"
        Me.chkQuoteShiftBold.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.optReplaceFontbold2)
        Me.GroupBox13.Controls.Add(Me.optReplaceFontbold1)
        Me.GroupBox13.Controls.Add(Me.optReplaceFontbold0)
        Me.GroupBox13.Location = New System.Drawing.Point(10, 152)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(157, 69)
        Me.GroupBox13.TabIndex = 325
        Me.GroupBox13.TabStop = False
        '
        'optReplaceFontbold2
        '
        Me.optReplaceFontbold2.AutoSize = True
        Me.optReplaceFontbold2.Location = New System.Drawing.Point(10, 47)
        Me.optReplaceFontbold2.Name = "optReplaceFontbold2"
        Me.optReplaceFontbold2.Size = New System.Drawing.Size(77, 16)
        Me.optReplaceFontbold2.TabIndex = 2
        Me.optReplaceFontbold2.TabStop = True
        Me.optReplaceFontbold2.Text = "ＭＳゴシック"
        Me.optReplaceFontbold2.UseVisualStyleBackColor = True
        '
        'optReplaceFontbold1
        '
        Me.optReplaceFontbold1.AutoSize = True
        Me.optReplaceFontbold1.Location = New System.Drawing.Point(10, 30)
        Me.optReplaceFontbold1.Name = "optReplaceFontbold1"
        Me.optReplaceFontbold1.Size = New System.Drawing.Size(67, 16)
        Me.optReplaceFontbold1.TabIndex = 1
        Me.optReplaceFontbold1.TabStop = True
        Me.optReplaceFontbold1.Text = "ＭＳ明朝"
        Me.optReplaceFontbold1.UseVisualStyleBackColor = True
        '
        'optReplaceFontbold0
        '
        Me.optReplaceFontbold0.AutoSize = True
        Me.optReplaceFontbold0.Location = New System.Drawing.Point(10, 13)
        Me.optReplaceFontbold0.Name = "optReplaceFontbold0"
        Me.optReplaceFontbold0.Size = New System.Drawing.Size(90, 16)
        Me.optReplaceFontbold0.TabIndex = 0
        Me.optReplaceFontbold0.TabStop = True
        Me.optReplaceFontbold0.Text = "元来のフォント"
        Me.optReplaceFontbold0.UseVisualStyleBackColor = True
        '
        'lblFontNameBold
        '
        Me.lblFontNameBold.AutoSize = True
        Me.lblFontNameBold.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFontNameBold.ForeColor = System.Drawing.Color.DimGray
        Me.lblFontNameBold.Location = New System.Drawing.Point(10, 21)
        Me.lblFontNameBold.Name = "lblFontNameBold"
        Me.lblFontNameBold.Size = New System.Drawing.Size(74, 12)
        Me.lblFontNameBold.TabIndex = 343
        Me.lblFontNameBold.Text = "ＭＳ　ゴシック"
        '
        'txtRightRotationCharactersBold
        '
        Me.txtRightRotationCharactersBold.Location = New System.Drawing.Point(10, 42)
        Me.txtRightRotationCharactersBold.Name = "txtRightRotationCharactersBold"
        Me.txtRightRotationCharactersBold.Size = New System.Drawing.Size(108, 19)
        Me.txtRightRotationCharactersBold.TabIndex = 328
        '
        'txtLeftRotationCharactersBold
        '
        Me.txtLeftRotationCharactersBold.Location = New System.Drawing.Point(10, 67)
        Me.txtLeftRotationCharactersBold.Multiline = True
        Me.txtLeftRotationCharactersBold.Name = "txtLeftRotationCharactersBold"
        Me.txtLeftRotationCharactersBold.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLeftRotationCharactersBold.Size = New System.Drawing.Size(157, 56)
        Me.txtLeftRotationCharactersBold.TabIndex = 329
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.MintCream
        Me.Panel5.Controls.Add(Me.btnAddColonN)
        Me.Panel5.Controls.Add(Me.GroupBox2)
        Me.Panel5.Controls.Add(Me.Label27)
        Me.Panel5.Controls.Add(Me.Label25)
        Me.Panel5.Controls.Add(Me.Label29)
        Me.Panel5.Controls.Add(Me.chkQuoteShift)
        Me.Panel5.Controls.Add(Me.GroupBox12)
        Me.Panel5.Controls.Add(Me.txtLeftRotationCharacters)
        Me.Panel5.Controls.Add(Me.txtRightRotationCharacters)
        Me.Panel5.Controls.Add(Me.numUserMainYYoffset)
        Me.Panel5.Controls.Add(Me.numUserMainXXoffset)
        Me.Panel5.Controls.Add(Me.lblFontName)
        Me.Panel5.Location = New System.Drawing.Point(109, 11)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(170, 350)
        Me.Panel5.TabIndex = 350
        '
        'btnAddColonN
        '
        Me.btnAddColonN.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAddColonN.Location = New System.Drawing.Point(119, 41)
        Me.btnAddColonN.Name = "btnAddColonN"
        Me.btnAddColonN.Size = New System.Drawing.Size(49, 21)
        Me.btnAddColonN.TabIndex = 347
        Me.btnAddColonN.Text = "：を追加"
        Me.btnAddColonN.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optReplaceGaijiFontNormal2)
        Me.GroupBox2.Controls.Add(Me.optReplaceGaijiFontNormal1)
        Me.GroupBox2.Controls.Add(Me.optReplaceGaijiFontNormal0)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 221)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(157, 69)
        Me.GroupBox2.TabIndex = 346
        Me.GroupBox2.TabStop = False
        '
        'optReplaceGaijiFontNormal2
        '
        Me.optReplaceGaijiFontNormal2.AutoSize = True
        Me.optReplaceGaijiFontNormal2.Location = New System.Drawing.Point(10, 47)
        Me.optReplaceGaijiFontNormal2.Name = "optReplaceGaijiFontNormal2"
        Me.optReplaceGaijiFontNormal2.Size = New System.Drawing.Size(77, 16)
        Me.optReplaceGaijiFontNormal2.TabIndex = 2
        Me.optReplaceGaijiFontNormal2.TabStop = True
        Me.optReplaceGaijiFontNormal2.Text = "ＭＳゴシック"
        Me.optReplaceGaijiFontNormal2.UseVisualStyleBackColor = True
        '
        'optReplaceGaijiFontNormal1
        '
        Me.optReplaceGaijiFontNormal1.AutoSize = True
        Me.optReplaceGaijiFontNormal1.Location = New System.Drawing.Point(10, 30)
        Me.optReplaceGaijiFontNormal1.Name = "optReplaceGaijiFontNormal1"
        Me.optReplaceGaijiFontNormal1.Size = New System.Drawing.Size(67, 16)
        Me.optReplaceGaijiFontNormal1.TabIndex = 1
        Me.optReplaceGaijiFontNormal1.TabStop = True
        Me.optReplaceGaijiFontNormal1.Text = "ＭＳ明朝"
        Me.optReplaceGaijiFontNormal1.UseVisualStyleBackColor = True
        '
        'optReplaceGaijiFontNormal0
        '
        Me.optReplaceGaijiFontNormal0.AutoSize = True
        Me.optReplaceGaijiFontNormal0.Location = New System.Drawing.Point(10, 13)
        Me.optReplaceGaijiFontNormal0.Name = "optReplaceGaijiFontNormal0"
        Me.optReplaceGaijiFontNormal0.Size = New System.Drawing.Size(90, 16)
        Me.optReplaceGaijiFontNormal0.TabIndex = 0
        Me.optReplaceGaijiFontNormal0.TabStop = True
        Me.optReplaceGaijiFontNormal0.Text = "元来のフォント"
        Me.optReplaceGaijiFontNormal0.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DimGray
        Me.Label27.Location = New System.Drawing.Point(106, 326)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(45, 11)
        Me.Label27.TabIndex = 345
        Me.Label27.Text = "+下  -上"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DimGray
        Me.Label25.Location = New System.Drawing.Point(106, 302)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(45, 11)
        Me.Label25.TabIndex = 344
        Me.Label25.Text = "+右  -左"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(9, 4)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(31, 12)
        Me.Label29.TabIndex = 326
        Me.Label29.Text = "通常"
        '
        'chkQuoteShift
        '
        Me.chkQuoteShift.AutoSize = True
        Me.chkQuoteShift.Location = New System.Drawing.Point(20, 133)
        Me.chkQuoteShift.Name = "chkQuoteShift"
        Me.chkQuoteShift.Size = New System.Drawing.Size(67, 16)
        Me.chkQuoteShift.TabIndex = 317
        Me.chkQuoteShift.Text = "補正する"
        Me.chkQuoteShift.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.optReplaceFontNormal2)
        Me.GroupBox12.Controls.Add(Me.optReplaceFontNormal1)
        Me.GroupBox12.Controls.Add(Me.optReplaceFontNormal0)
        Me.GroupBox12.Location = New System.Drawing.Point(10, 152)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(157, 69)
        Me.GroupBox12.TabIndex = 324
        Me.GroupBox12.TabStop = False
        '
        'optReplaceFontNormal2
        '
        Me.optReplaceFontNormal2.AutoSize = True
        Me.optReplaceFontNormal2.Location = New System.Drawing.Point(10, 47)
        Me.optReplaceFontNormal2.Name = "optReplaceFontNormal2"
        Me.optReplaceFontNormal2.Size = New System.Drawing.Size(77, 16)
        Me.optReplaceFontNormal2.TabIndex = 2
        Me.optReplaceFontNormal2.TabStop = True
        Me.optReplaceFontNormal2.Text = "ＭＳゴシック"
        Me.optReplaceFontNormal2.UseVisualStyleBackColor = True
        '
        'optReplaceFontNormal1
        '
        Me.optReplaceFontNormal1.AutoSize = True
        Me.optReplaceFontNormal1.Location = New System.Drawing.Point(10, 30)
        Me.optReplaceFontNormal1.Name = "optReplaceFontNormal1"
        Me.optReplaceFontNormal1.Size = New System.Drawing.Size(67, 16)
        Me.optReplaceFontNormal1.TabIndex = 1
        Me.optReplaceFontNormal1.TabStop = True
        Me.optReplaceFontNormal1.Text = "ＭＳ明朝"
        Me.optReplaceFontNormal1.UseVisualStyleBackColor = True
        '
        'optReplaceFontNormal0
        '
        Me.optReplaceFontNormal0.AutoSize = True
        Me.optReplaceFontNormal0.Location = New System.Drawing.Point(10, 13)
        Me.optReplaceFontNormal0.Name = "optReplaceFontNormal0"
        Me.optReplaceFontNormal0.Size = New System.Drawing.Size(90, 16)
        Me.optReplaceFontNormal0.TabIndex = 0
        Me.optReplaceFontNormal0.TabStop = True
        Me.optReplaceFontNormal0.Text = "元来のフォント"
        Me.optReplaceFontNormal0.UseVisualStyleBackColor = True
        '
        'txtLeftRotationCharacters
        '
        Me.txtLeftRotationCharacters.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLeftRotationCharacters.Location = New System.Drawing.Point(10, 67)
        Me.txtLeftRotationCharacters.Multiline = True
        Me.txtLeftRotationCharacters.Name = "txtLeftRotationCharacters"
        Me.txtLeftRotationCharacters.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLeftRotationCharacters.Size = New System.Drawing.Size(157, 56)
        Me.txtLeftRotationCharacters.TabIndex = 316
        '
        'txtRightRotationCharacters
        '
        Me.txtRightRotationCharacters.Location = New System.Drawing.Point(10, 42)
        Me.txtRightRotationCharacters.Name = "txtRightRotationCharacters"
        Me.txtRightRotationCharacters.Size = New System.Drawing.Size(108, 19)
        Me.txtRightRotationCharacters.TabIndex = 315
        '
        'numUserMainYYoffset
        '
        Me.numUserMainYYoffset.BackColor = System.Drawing.Color.LightCyan
        Me.numUserMainYYoffset.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numUserMainYYoffset.Location = New System.Drawing.Point(34, 321)
        Me.numUserMainYYoffset.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.numUserMainYYoffset.Minimum = New Decimal(New Integer() {20, 0, 0, -2147483648})
        Me.numUserMainYYoffset.Name = "numUserMainYYoffset"
        Me.numUserMainYYoffset.Size = New System.Drawing.Size(67, 23)
        Me.numUserMainYYoffset.TabIndex = 338
        Me.numUserMainYYoffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numUserMainXXoffset
        '
        Me.numUserMainXXoffset.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.numUserMainXXoffset.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numUserMainXXoffset.Location = New System.Drawing.Point(34, 297)
        Me.numUserMainXXoffset.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.numUserMainXXoffset.Minimum = New Decimal(New Integer() {20, 0, 0, -2147483648})
        Me.numUserMainXXoffset.Name = "numUserMainXXoffset"
        Me.numUserMainXXoffset.Size = New System.Drawing.Size(67, 23)
        Me.numUserMainXXoffset.TabIndex = 337
        Me.numUserMainXXoffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFontName
        '
        Me.lblFontName.AutoSize = True
        Me.lblFontName.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFontName.ForeColor = System.Drawing.Color.DimGray
        Me.lblFontName.Location = New System.Drawing.Point(9, 21)
        Me.lblFontName.Name = "lblFontName"
        Me.lblFontName.Size = New System.Drawing.Size(62, 12)
        Me.lblFontName.TabIndex = 342
        Me.lblFontName.Text = "ＭＳ　明朝"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DimGray
        Me.Label30.Location = New System.Drawing.Point(19, 205)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(83, 12)
        Me.Label30.TabIndex = 348
        Me.Label30.Text = "―－～…‥・：・"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label31.Location = New System.Drawing.Point(15, 371)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(415, 12)
        Me.Label31.TabIndex = 347
        Me.Label31.Text = "〝〟補正、フォント代用１、フォント代用２、縦横シフトは、MS明朝・MSゴシックでは無効"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.DimGray
        Me.Label32.Location = New System.Drawing.Point(19, 194)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(38, 11)
        Me.Label32.TabIndex = 346
        Me.Label32.Text = "括弧類"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(12, 176)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(70, 12)
        Me.Label33.TabIndex = 345
        Me.Label33.Text = "フォント代用１"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DimGray
        Me.Label34.Location = New System.Drawing.Point(19, 216)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(82, 11)
        Me.Label34.TabIndex = 344
        Me.Label34.Text = "＋－±×÷＝≠"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(12, 312)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(43, 12)
        Me.Label35.TabIndex = 334
        Me.Label35.Text = "横シフト"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(12, 336)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(43, 12)
        Me.Label36.TabIndex = 335
        Me.Label36.Text = "縦シフト"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(12, 145)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(53, 12)
        Me.Label37.TabIndex = 330
        Me.Label37.Text = "〝〟補正"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(11, 81)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(65, 12)
        Me.Label38.TabIndex = 313
        Me.Label38.Text = "左90度回転"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(11, 56)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(65, 12)
        Me.Label39.TabIndex = 312
        Me.Label39.Text = "右90度回転"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(483, 509)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "画像注記オプション"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Panel14)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.Label68)
        Me.GroupBox5.Location = New System.Drawing.Point(10, 13)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox5.Size = New System.Drawing.Size(461, 59)
        Me.GroupBox5.TabIndex = 243
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "画像表示の拡大率"
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel14.Controls.Add(Me.numPictMagni)
        Me.Panel14.Controls.Add(Me.Label69)
        Me.Panel14.Location = New System.Drawing.Point(338, 14)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(93, 37)
        Me.Panel14.TabIndex = 243
        '
        'numPictMagni
        '
        Me.numPictMagni.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numPictMagni.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numPictMagni.Location = New System.Drawing.Point(12, 8)
        Me.numPictMagni.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.numPictMagni.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numPictMagni.Name = "numPictMagni"
        Me.numPictMagni.Size = New System.Drawing.Size(50, 22)
        Me.numPictMagni.TabIndex = 238
        Me.numPictMagni.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numPictMagni.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("MS UI Gothic", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label69.Location = New System.Drawing.Point(66, 10)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(23, 15)
        Me.Label69.TabIndex = 239
        Me.Label69.Text = "％"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.DimGray
        Me.Label16.Location = New System.Drawing.Point(39, 35)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(222, 12)
        Me.Label16.TabIndex = 237
        Me.Label16.Text = "表示サイズ（拡大率）を調整することができます"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.ForeColor = System.Drawing.Color.DimGray
        Me.Label68.Location = New System.Drawing.Point(39, 21)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(274, 12)
        Me.Label68.TabIndex = 236
        Me.Label68.Text = "高精細画面のため、画像が小さく表示される場合などに、"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.White
        Me.GroupBox4.Controls.Add(Me.Label59)
        Me.GroupBox4.Controls.Add(Me.Panel7)
        Me.GroupBox4.Controls.Add(Me.Label67)
        Me.GroupBox4.Controls.Add(Me.Panel2)
        Me.GroupBox4.Controls.Add(Me.Label64)
        Me.GroupBox4.Controls.Add(Me.Label65)
        Me.GroupBox4.Controls.Add(Me.Label66)
        Me.GroupBox4.Controls.Add(Me.Label53)
        Me.GroupBox4.Controls.Add(Me.Label63)
        Me.GroupBox4.Controls.Add(Me.Label54)
        Me.GroupBox4.Controls.Add(Me.Label55)
        Me.GroupBox4.Controls.Add(Me.Label60)
        Me.GroupBox4.Controls.Add(Me.Label56)
        Me.GroupBox4.Controls.Add(Me.Label61)
        Me.GroupBox4.Controls.Add(Me.Label62)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 88)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(461, 415)
        Me.GroupBox4.TabIndex = 242
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "画像注記の種類とオプション"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.ForeColor = System.Drawing.Color.DimGray
        Me.Label59.Location = New System.Drawing.Point(37, 224)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(410, 12)
        Me.Label59.TabIndex = 243
        Me.Label59.Text = "位置指定がない場合は中央表示ですが、行頭に ｢○字下げ」 「地付き」 「地から○字"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel7.Controls.Add(Me.Label58)
        Me.Panel7.Controls.Add(Me.Label57)
        Me.Panel7.Controls.Add(Me.Label17)
        Me.Panel7.Controls.Add(Me.numLimitWidth)
        Me.Panel7.Location = New System.Drawing.Point(39, 282)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(359, 55)
        Me.Panel7.TabIndex = 242
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(18, 31)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(177, 12)
        Me.Label58.TabIndex = 231
        Me.Label58.Text = "ページの左右の余白を除いた範囲の"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(256, 31)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(77, 12)
        Me.Label57.TabIndex = 230
        Me.Label57.Text = "％ を超えるとき"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(18, 9)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(158, 12)
        Me.Label17.TabIndex = 229
        Me.Label17.Text = "画像の横サイズ × 拡大率 が、"
        '
        'numLimitWidth
        '
        Me.numLimitWidth.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numLimitWidth.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numLimitWidth.Location = New System.Drawing.Point(201, 26)
        Me.numLimitWidth.Name = "numLimitWidth"
        Me.numLimitWidth.Size = New System.Drawing.Size(50, 22)
        Me.numLimitWidth.TabIndex = 226
        Me.numLimitWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numLimitWidth.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.ForeColor = System.Drawing.Color.DimGray
        Me.Label67.Location = New System.Drawing.Point(37, 238)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(342, 12)
        Me.Label67.TabIndex = 241
        Me.Label67.Text = "上げ」 注記が付加されている場合は、それが指定する位置に表示します"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.rbnFullSize)
        Me.Panel2.Controls.Add(Me.rbnHalfSize)
        Me.Panel2.Location = New System.Drawing.Point(39, 103)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(359, 54)
        Me.Panel2.TabIndex = 224
        '
        'rbnFullSize
        '
        Me.rbnFullSize.AutoSize = True
        Me.rbnFullSize.Checked = True
        Me.rbnFullSize.Location = New System.Drawing.Point(20, 7)
        Me.rbnFullSize.Name = "rbnFullSize"
        Me.rbnFullSize.Size = New System.Drawing.Size(161, 16)
        Me.rbnFullSize.TabIndex = 38
        Me.rbnFullSize.TabStop = True
        Me.rbnFullSize.Text = "ページ全体を表示領域とする"
        Me.rbnFullSize.UseVisualStyleBackColor = True
        '
        'rbnHalfSize
        '
        Me.rbnHalfSize.AutoSize = True
        Me.rbnHalfSize.Location = New System.Drawing.Point(20, 29)
        Me.rbnHalfSize.Name = "rbnHalfSize"
        Me.rbnHalfSize.Size = New System.Drawing.Size(253, 16)
        Me.rbnHalfSize.TabIndex = 39
        Me.rbnHalfSize.Text = "上下左右の余白を除いた範囲を表示領域とする"
        Me.rbnHalfSize.UseVisualStyleBackColor = True
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.ForeColor = System.Drawing.Color.DimGray
        Me.Label64.Location = New System.Drawing.Point(37, 387)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(405, 12)
        Me.Label64.TabIndex = 240
        Me.Label64.Text = "画像の左クリックで、オリジナルサイズ × 拡大率 の画像を別ウインドウに表示できま" & _
            "す"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.ForeColor = System.Drawing.Color.DimGray
        Me.Label65.Location = New System.Drawing.Point(37, 373)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(416, 12)
        Me.Label65.TabIndex = 239
        Me.Label65.Text = "特殊な記号などの画像を、１文字サイズで行中に表示します。縮小されて見づらいとき" & _
            "は"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label66.Location = New System.Drawing.Point(17, 352)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(397, 12)
        Me.Label66.TabIndex = 238
        Me.Label66.Text = "３．行の中に（文字の間、または前後に） 記述されているもの　―　行中表示"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label53.Location = New System.Drawing.Point(17, 24)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(244, 12)
        Me.Label53.TabIndex = 229
        Me.Label53.Text = "１．表示サイズ指定のないもの　―　単独表示"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(37, 260)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(318, 12)
        Me.Label63.TabIndex = 237
        Me.Label63.Text = "表示サイズ指定があっても、下の条件の場合、単独表示になります"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.ForeColor = System.Drawing.Color.DimGray
        Me.Label54.Location = New System.Drawing.Point(37, 46)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(387, 12)
        Me.Label54.TabIndex = 230
        Me.Label54.Text = "改ページ後、ページの中央に、オリジナルサイズ × 拡大率 で、単独で表示します"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.ForeColor = System.Drawing.Color.DimGray
        Me.Label55.Location = New System.Drawing.Point(37, 60)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(386, 12)
        Me.Label55.TabIndex = 231
        Me.Label55.Text = "元画像が大き過ぎる場合は、画像表示領域からはみ出さないサイズに縮小します"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.ForeColor = System.Drawing.Color.DimGray
        Me.Label60.Location = New System.Drawing.Point(37, 210)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(269, 12)
        Me.Label60.TabIndex = 235
        Me.Label60.Text = "表示位置のオプション（上寄せ・中央・下寄せ）があります"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(37, 82)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(178, 12)
        Me.Label56.TabIndex = 232
        Me.Label56.Text = "画像表示領域を下から選択できます"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.ForeColor = System.Drawing.Color.DimGray
        Me.Label61.Location = New System.Drawing.Point(37, 196)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(378, 12)
        Me.Label61.TabIndex = 234
        Me.Label61.Text = "指定された横サイズ × 拡大率 分の行間を空け、そこに画像を挿入表示します"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label62.Location = New System.Drawing.Point(17, 175)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(243, 12)
        Me.Label62.TabIndex = 233
        Me.Label62.Text = "２．表示サイズ指定があるもの　―　行間表示"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox9)
        Me.TabPage4.Controls.Add(Me.GroupBox8)
        Me.TabPage4.Controls.Add(Me.GroupBox7)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(483, 509)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "ページ配置"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label83)
        Me.GroupBox9.Controls.Add(Me.Label86)
        Me.GroupBox9.Controls.Add(Me.Label87)
        Me.GroupBox9.Controls.Add(Me.Label85)
        Me.GroupBox9.Controls.Add(Me.chkAutoLeftOrRight)
        Me.GroupBox9.Location = New System.Drawing.Point(10, 201)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(462, 120)
        Me.GroupBox9.TabIndex = 2
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "自動ページ番号調整"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(54, 60)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(197, 12)
        Me.Label83.TabIndex = 276
        Me.Label83.Text = "されて、それがページ番号「1」になります。"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(54, 80)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(393, 12)
        Me.Label86.TabIndex = 11
        Me.Label86.Text = "テキスト冒頭に、作品名・著者名に続いて、「凡例」 のあるものを 「青空文庫作品」"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(54, 95)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(70, 12)
        Me.Label87.TabIndex = 10
        Me.Label87.Text = "とみなします。"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(54, 45)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(390, 12)
        Me.Label85.TabIndex = 275
        Me.Label85.Text = "先頭の見開きの右ページに作品名・著者名が表示され、左ページから本文が表示"
        '
        'chkAutoLeftOrRight
        '
        Me.chkAutoLeftOrRight.AutoSize = True
        Me.chkAutoLeftOrRight.Location = New System.Drawing.Point(24, 23)
        Me.chkAutoLeftOrRight.Name = "chkAutoLeftOrRight"
        Me.chkAutoLeftOrRight.Size = New System.Drawing.Size(386, 16)
        Me.chkAutoLeftOrRight.TabIndex = 9
        Me.chkAutoLeftOrRight.Text = "青空文庫作品の場合、自動的に 「左に奇数番号、右に偶数番号」 にします"
        Me.chkAutoLeftOrRight.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label82)
        Me.GroupBox8.Controls.Add(Me.Label84)
        Me.GroupBox8.Controls.Add(Me.Label79)
        Me.GroupBox8.Controls.Add(Me.Label78)
        Me.GroupBox8.Controls.Add(Me.Label76)
        Me.GroupBox8.Controls.Add(Me.Label75)
        Me.GroupBox8.Controls.Add(Me.chkInsertBlancPage)
        Me.GroupBox8.Location = New System.Drawing.Point(10, 338)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(462, 156)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "空白ページ挿入"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(54, 95)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(175, 12)
        Me.Label82.TabIndex = 8
        Me.Label82.Text = "「左ページが奇数番号」 になります。"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(54, 80)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(353, 12)
        Me.Label84.TabIndex = 7
        Me.Label84.Text = "これを指定したときは、上の「ページ番号調整」の指定のいかんに関わらず、"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(54, 130)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(195, 12)
        Me.Label79.TabIndex = 5
        Me.Label79.Text = "この指定は単ページ表示では無効です。"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(54, 115)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(386, 12)
        Me.Label78.TabIndex = 4
        Me.Label78.Text = "「縦書きの書物では、左ページに奇数番号がくる」 という原則に対応させるもので、"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(54, 45)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(397, 12)
        Me.Label76.TabIndex = 3
        Me.Label76.Text = "先頭の見開きの右側に空白ページが挿入され、左側から本文（画像も含む）が表示"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(54, 60)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(51, 12)
        Me.Label75.TabIndex = 2
        Me.Label75.Text = "されます。"
        '
        'chkInsertBlancPage
        '
        Me.chkInsertBlancPage.AutoSize = True
        Me.chkInsertBlancPage.Location = New System.Drawing.Point(24, 23)
        Me.chkInsertBlancPage.Name = "chkInsertBlancPage"
        Me.chkInsertBlancPage.Size = New System.Drawing.Size(236, 16)
        Me.chkInsertBlancPage.TabIndex = 0
        Me.chkInsertBlancPage.Text = "テキストの先頭に、空白のページを挿入します"
        Me.chkInsertBlancPage.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label81)
        Me.GroupBox7.Controls.Add(Me.Label80)
        Me.GroupBox7.Controls.Add(Me.Label73)
        Me.GroupBox7.Controls.Add(Me.Label72)
        Me.GroupBox7.Controls.Add(Me.rbnStartLeft)
        Me.GroupBox7.Controls.Add(Me.Label71)
        Me.GroupBox7.Controls.Add(Me.rbnStartRight)
        Me.GroupBox7.Location = New System.Drawing.Point(10, 15)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(462, 168)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "ページ番号調整"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(54, 60)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(215, 12)
        Me.Label81.TabIndex = 277
        Me.Label81.Text = "単ページ表示の時は、この指定が自然です。"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(54, 45)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(302, 12)
        Me.Label80.TabIndex = 6
        Me.Label80.Text = "先頭の見開きの右側がページ番号「1」、左側が「2」になります。"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(54, 140)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(214, 12)
        Me.Label73.TabIndex = 274
        Me.Label73.Text = "このページを指定するときは「0」として下さい。"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(54, 125)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(392, 12)
        Me.Label72.TabIndex = 273
        Me.Label72.Text = "先頭の見開きの右ページにはページ番号が表示されませんが、「ページ出力」などで"
        '
        'rbnStartLeft
        '
        Me.rbnStartLeft.AutoSize = True
        Me.rbnStartLeft.Location = New System.Drawing.Point(24, 88)
        Me.rbnStartLeft.Name = "rbnStartLeft"
        Me.rbnStartLeft.Size = New System.Drawing.Size(229, 16)
        Me.rbnStartLeft.TabIndex = 265
        Me.rbnStartLeft.TabStop = True
        Me.rbnStartLeft.Text = "左ページに奇数番号、右ページに偶数番号"
        Me.rbnStartLeft.UseVisualStyleBackColor = True
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(54, 110)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(242, 12)
        Me.Label71.TabIndex = 272
        Me.Label71.Text = "先頭の見開きの左側がページ番号「1」になります。"
        '
        'rbnStartRight
        '
        Me.rbnStartRight.AutoSize = True
        Me.rbnStartRight.Location = New System.Drawing.Point(25, 23)
        Me.rbnStartRight.Name = "rbnStartRight"
        Me.rbnStartRight.Size = New System.Drawing.Size(229, 16)
        Me.rbnStartRight.TabIndex = 266
        Me.rbnStartRight.TabStop = True
        Me.rbnStartRight.Text = "右ページに奇数番号、左ページに偶数番号"
        Me.rbnStartRight.UseVisualStyleBackColor = True
        '
        'btnInitPageDesign
        '
        Me.btnInitPageDesign.Location = New System.Drawing.Point(15, 537)
        Me.btnInitPageDesign.Name = "btnInitPageDesign"
        Me.btnInitPageDesign.Size = New System.Drawing.Size(117, 26)
        Me.btnInitPageDesign.TabIndex = 203
        Me.btnInitPageDesign.Text = "ページデザイン初期化"
        Me.btnInitPageDesign.UseVisualStyleBackColor = True
        '
        'btnEnd
        '
        Me.btnEnd.Location = New System.Drawing.Point(413, 537)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(67, 26)
        Me.btnEnd.TabIndex = 0
        Me.btnEnd.Text = "閉じる"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'Form5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(490, 565)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnInitPageDesign)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(506, 604)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(506, 604)
        Me.Name = "Form5"
        Me.ShowInTaskbar = False
        Me.Text = "ページデザイン　　　　　　　　　　　　　　　　　　　　　　　　　"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.numRubyEmphasizeLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMainEmphasizeLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.numUserRubyXXOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.numUserMainBoldYYoffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numUserMainBoldXXoffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.numUserMainYYoffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numUserMainXXoffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        CType(Me.numPictMagni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.numLimitWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
