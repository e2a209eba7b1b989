<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form4))
		Me.btnSearchBackward = New System.Windows.Forms.Button()
		Me.btnSearchForward = New System.Windows.Forms.Button()
		Me.btnEnd = New System.Windows.Forms.Button()
		Me.btnSearchWeb = New System.Windows.Forms.Button()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.btnHome = New System.Windows.Forms.Button()
		Me.btnTop = New System.Windows.Forms.Button()
		Me.btnTail = New System.Windows.Forms.Button()
		Me.btnCopy = New System.Windows.Forms.Button()
		Me.TabControl1 = New System.Windows.Forms.TabControl()
		Me.TabPage1 = New System.Windows.Forms.TabPage()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.btnDown = New System.Windows.Forms.Button()
		Me.btnUp = New System.Windows.Forms.Button()
		Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
		Me.TabPage2 = New System.Windows.Forms.TabPage()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.rbnWordMode = New System.Windows.Forms.RadioButton()
		Me.ComboBox1 = New System.Windows.Forms.ComboBox()
		Me.btnSearchClear = New System.Windows.Forms.Button()
		Me.GroupBox4 = New System.Windows.Forms.GroupBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.btnSearchDelete = New System.Windows.Forms.Button()
		Me.GroupBox3 = New System.Windows.Forms.GroupBox()
		Me.numFastMovePage = New System.Windows.Forms.NumericUpDown()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.PictureBox5 = New System.Windows.Forms.PictureBox()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.numNullLineNumber = New System.Windows.Forms.NumericUpDown()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.btnSearchSort = New System.Windows.Forms.Button()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.chkSearchPicture = New System.Windows.Forms.CheckBox()
		Me.PictureBox4 = New System.Windows.Forms.PictureBox()
		Me.rbnKaiPageMode = New System.Windows.Forms.RadioButton()
		Me.PictureBox3 = New System.Windows.Forms.PictureBox()
		Me.rbnMidashiChuukiMode = New System.Windows.Forms.RadioButton()
		Me.PictureBox2 = New System.Windows.Forms.PictureBox()
		Me.rbnNullLineMode = New System.Windows.Forms.RadioButton()
		Me.PictureBox1 = New System.Windows.Forms.PictureBox()
		Me.rbnFastMoveMode = New System.Windows.Forms.RadioButton()
		Me.TabPage3 = New System.Windows.Forms.TabPage()
		Me.GroupBox7 = New System.Windows.Forms.GroupBox()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.btnSearchColor = New System.Windows.Forms.Button()
		Me.lblSearchColor = New System.Windows.Forms.Label()
		Me.GroupBox6 = New System.Windows.Forms.GroupBox()
		Me.chkAutoCloseMidashi = New System.Windows.Forms.CheckBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.chkAutoCloseText = New System.Windows.Forms.CheckBox()
		Me.chkAutoCloseWeb = New System.Windows.Forms.CheckBox()
		Me.GroupBox5 = New System.Windows.Forms.GroupBox()
		Me.rbnSetCenter = New System.Windows.Forms.RadioButton()
		Me.rbnSetRight = New System.Windows.Forms.RadioButton()
		Me.TabPage4 = New System.Windows.Forms.TabPage()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.ListView1 = New System.Windows.Forms.ListView()
		Me.TabPage5 = New System.Windows.Forms.TabPage()
		Me.GroupBox9 = New System.Windows.Forms.GroupBox()
		Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
		Me.Button1 = New System.Windows.Forms.Button()
		Me.GroupBox8 = New System.Windows.Forms.GroupBox()
		Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
		Me.btnOk = New System.Windows.Forms.Button()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.TabControl1.SuspendLayout()
		Me.TabPage1.SuspendLayout()
		Me.TabPage2.SuspendLayout()
		Me.GroupBox4.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		CType(Me.numFastMovePage, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox2.SuspendLayout()
		CType(Me.numNullLineNumber, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabPage3.SuspendLayout()
		Me.GroupBox7.SuspendLayout()
		Me.GroupBox6.SuspendLayout()
		Me.GroupBox5.SuspendLayout()
		Me.TabPage4.SuspendLayout()
		Me.TabPage5.SuspendLayout()
		Me.GroupBox9.SuspendLayout()
		CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox8.SuspendLayout()
		CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'btnSearchBackward
		'
		Me.btnSearchBackward.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnSearchBackward.BackColor = System.Drawing.Color.SteelBlue
		Me.btnSearchBackward.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnSearchBackward.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnSearchBackward.Location = New System.Drawing.Point(434, 303)
		Me.btnSearchBackward.Name = "btnSearchBackward"
		Me.btnSearchBackward.Size = New System.Drawing.Size(78, 26)
		Me.btnSearchBackward.TabIndex = 2
		Me.btnSearchBackward.Text = "→後方検索"
		Me.ToolTip1.SetToolTip(Me.btnSearchBackward, "クイックボタンの[＞]でも可")
		Me.btnSearchBackward.UseVisualStyleBackColor = False
		'
		'btnSearchForward
		'
		Me.btnSearchForward.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnSearchForward.BackColor = System.Drawing.Color.SteelBlue
		Me.btnSearchForward.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnSearchForward.Location = New System.Drawing.Point(434, 272)
		Me.btnSearchForward.Name = "btnSearchForward"
		Me.btnSearchForward.Size = New System.Drawing.Size(78, 26)
		Me.btnSearchForward.TabIndex = 1
		Me.btnSearchForward.Text = "←前方検索"
		Me.ToolTip1.SetToolTip(Me.btnSearchForward, "クイックボタンの[＜]でも可")
		Me.btnSearchForward.UseVisualStyleBackColor = False
		'
		'btnEnd
		'
		Me.btnEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnEnd.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnEnd.Location = New System.Drawing.Point(434, 449)
		Me.btnEnd.Name = "btnEnd"
		Me.btnEnd.Size = New System.Drawing.Size(78, 26)
		Me.btnEnd.TabIndex = 0
		Me.btnEnd.Text = "閉じる"
		Me.btnEnd.UseVisualStyleBackColor = True
		'
		'btnSearchWeb
		'
		Me.btnSearchWeb.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnSearchWeb.BackColor = System.Drawing.Color.White
		Me.btnSearchWeb.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnSearchWeb.Location = New System.Drawing.Point(434, 241)
		Me.btnSearchWeb.Name = "btnSearchWeb"
		Me.btnSearchWeb.Size = New System.Drawing.Size(78, 26)
		Me.btnSearchWeb.TabIndex = 3
		Me.btnSearchWeb.Text = "WEB検索"
		Me.ToolTip1.SetToolTip(Me.btnSearchWeb, "「ツール」-「外部プログラム」-「WEB検索URL」で設定")
		Me.btnSearchWeb.UseVisualStyleBackColor = False
		'
		'btnHome
		'
		Me.btnHome.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnHome.Location = New System.Drawing.Point(434, 407)
		Me.btnHome.Name = "btnHome"
		Me.btnHome.Size = New System.Drawing.Size(78, 26)
		Me.btnHome.TabIndex = 9
		Me.btnHome.Text = "復帰"
		Me.ToolTip1.SetToolTip(Me.btnHome, "検索開始時の位置へ戻る")
		Me.btnHome.UseVisualStyleBackColor = True
		'
		'btnTop
		'
		Me.btnTop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnTop.Location = New System.Drawing.Point(434, 345)
		Me.btnTop.Name = "btnTop"
		Me.btnTop.Size = New System.Drawing.Size(78, 26)
		Me.btnTop.TabIndex = 42
		Me.btnTop.Text = "先頭ページ"
		Me.btnTop.UseVisualStyleBackColor = True
		'
		'btnTail
		'
		Me.btnTail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnTail.Location = New System.Drawing.Point(434, 376)
		Me.btnTail.Name = "btnTail"
		Me.btnTail.Size = New System.Drawing.Size(78, 26)
		Me.btnTail.TabIndex = 43
		Me.btnTail.Text = "末尾ページ"
		Me.btnTail.UseVisualStyleBackColor = True
		'
		'btnCopy
		'
		Me.btnCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnCopy.Location = New System.Drawing.Point(434, 197)
		Me.btnCopy.Name = "btnCopy"
		Me.btnCopy.Size = New System.Drawing.Size(78, 26)
		Me.btnCopy.TabIndex = 51
		Me.btnCopy.Text = "コピー"
		Me.btnCopy.UseVisualStyleBackColor = True
		'
		'TabControl1
		'
		Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TabControl1.Controls.Add(Me.TabPage1)
		Me.TabControl1.Controls.Add(Me.TabPage2)
		Me.TabControl1.Controls.Add(Me.TabPage3)
		Me.TabControl1.Controls.Add(Me.TabPage4)
		Me.TabControl1.Controls.Add(Me.TabPage5)
		Me.TabControl1.Location = New System.Drawing.Point(2, 0)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(427, 486)
		Me.TabControl1.TabIndex = 50
		'
		'TabPage1
		'
		Me.TabPage1.Controls.Add(Me.Label9)
		Me.TabPage1.Controls.Add(Me.btnDown)
		Me.TabPage1.Controls.Add(Me.btnUp)
		Me.TabPage1.Controls.Add(Me.RichTextBox1)
		Me.TabPage1.Location = New System.Drawing.Point(4, 22)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage1.Size = New System.Drawing.Size(419, 460)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "選択ビューア"
		Me.TabPage1.UseVisualStyleBackColor = True
		'
		'Label9
		'
		Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label9.AutoSize = True
		Me.Label9.ForeColor = System.Drawing.Color.DimGray
		Me.Label9.Location = New System.Drawing.Point(14, 442)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(156, 12)
		Me.Label9.TabIndex = 42
		Me.Label9.Text = "フォントサイズの変更  100 point"
		'
		'btnDown
		'
		Me.btnDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btnDown.Location = New System.Drawing.Point(225, 439)
		Me.btnDown.MaximumSize = New System.Drawing.Size(42, 18)
		Me.btnDown.MinimumSize = New System.Drawing.Size(42, 18)
		Me.btnDown.Name = "btnDown"
		Me.btnDown.Size = New System.Drawing.Size(42, 18)
		Me.btnDown.TabIndex = 41
		Me.btnDown.Text = "▽"
		Me.btnDown.UseVisualStyleBackColor = True
		'
		'btnUp
		'
		Me.btnUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btnUp.Location = New System.Drawing.Point(181, 439)
		Me.btnUp.MaximumSize = New System.Drawing.Size(42, 18)
		Me.btnUp.MinimumSize = New System.Drawing.Size(42, 18)
		Me.btnUp.Name = "btnUp"
		Me.btnUp.Size = New System.Drawing.Size(42, 18)
		Me.btnUp.TabIndex = 40
		Me.btnUp.Text = "△"
		Me.btnUp.UseVisualStyleBackColor = True
		'
		'RichTextBox1
		'
		Me.RichTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.RichTextBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.RichTextBox1.Location = New System.Drawing.Point(6, 6)
		Me.RichTextBox1.Name = "RichTextBox1"
		Me.RichTextBox1.Size = New System.Drawing.Size(405, 429)
		Me.RichTextBox1.TabIndex = 39
		Me.RichTextBox1.Text = ""
		'
		'TabPage2
		'
		Me.TabPage2.Controls.Add(Me.Label1)
		Me.TabPage2.Controls.Add(Me.Label5)
		Me.TabPage2.Controls.Add(Me.rbnWordMode)
		Me.TabPage2.Controls.Add(Me.ComboBox1)
		Me.TabPage2.Controls.Add(Me.btnSearchClear)
		Me.TabPage2.Controls.Add(Me.GroupBox4)
		Me.TabPage2.Controls.Add(Me.btnSearchDelete)
		Me.TabPage2.Controls.Add(Me.GroupBox3)
		Me.TabPage2.Controls.Add(Me.PictureBox5)
		Me.TabPage2.Controls.Add(Me.GroupBox2)
		Me.TabPage2.Controls.Add(Me.btnSearchSort)
		Me.TabPage2.Controls.Add(Me.GroupBox1)
		Me.TabPage2.Controls.Add(Me.PictureBox4)
		Me.TabPage2.Controls.Add(Me.rbnKaiPageMode)
		Me.TabPage2.Controls.Add(Me.PictureBox3)
		Me.TabPage2.Controls.Add(Me.rbnMidashiChuukiMode)
		Me.TabPage2.Controls.Add(Me.PictureBox2)
		Me.TabPage2.Controls.Add(Me.rbnNullLineMode)
		Me.TabPage2.Controls.Add(Me.PictureBox1)
		Me.TabPage2.Controls.Add(Me.rbnFastMoveMode)
		Me.TabPage2.Location = New System.Drawing.Point(4, 22)
		Me.TabPage2.Name = "TabPage2"
		Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage2.Size = New System.Drawing.Size(419, 460)
		Me.TabPage2.TabIndex = 1
		Me.TabPage2.Text = " 検索方法 "
		Me.TabPage2.UseVisualStyleBackColor = True
		'
		'Label1
		'
		Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.ForeColor = System.Drawing.Color.DimGray
		Me.Label1.Location = New System.Drawing.Point(39, 412)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(281, 12)
		Me.Label1.TabIndex = 48
		Me.Label1.Text = "クイックボタンの[＜][＞]で、前方検索･後方検索ができます"
		'
		'Label5
		'
		Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.ForeColor = System.Drawing.Color.DimGray
		Me.Label5.Location = New System.Drawing.Point(41, 429)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(328, 12)
		Me.Label5.TabIndex = 49
		Me.Label5.Text = "[＜][＞]のホイールクリックで、最終ページ・先頭ページへ移動できます"
		'
		'rbnWordMode
		'
		Me.rbnWordMode.AutoSize = True
		Me.rbnWordMode.BackColor = System.Drawing.Color.Transparent
		Me.rbnWordMode.Location = New System.Drawing.Point(19, 19)
		Me.rbnWordMode.Name = "rbnWordMode"
		Me.rbnWordMode.Size = New System.Drawing.Size(71, 16)
		Me.rbnWordMode.TabIndex = 12
		Me.rbnWordMode.Text = "語句検索"
		Me.rbnWordMode.UseVisualStyleBackColor = False
		'
		'ComboBox1
		'
		Me.ComboBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
		Me.ComboBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ComboBox1.FormattingEnabled = True
		Me.ComboBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me.ComboBox1.Location = New System.Drawing.Point(110, 11)
		Me.ComboBox1.Name = "ComboBox1"
		Me.ComboBox1.Size = New System.Drawing.Size(227, 126)
		Me.ComboBox1.TabIndex = 0
		'
		'btnSearchClear
		'
		Me.btnSearchClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnSearchClear.Location = New System.Drawing.Point(347, 11)
		Me.btnSearchClear.Name = "btnSearchClear"
		Me.btnSearchClear.Size = New System.Drawing.Size(61, 20)
		Me.btnSearchClear.TabIndex = 6
		Me.btnSearchClear.Text = "全消去"
		Me.btnSearchClear.UseVisualStyleBackColor = True
		'
		'GroupBox4
		'
		Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox4.Controls.Add(Me.Label8)
		Me.GroupBox4.Location = New System.Drawing.Point(110, 234)
		Me.GroupBox4.Name = "GroupBox4"
		Me.GroupBox4.Size = New System.Drawing.Size(303, 42)
		Me.GroupBox4.TabIndex = 42
		Me.GroupBox4.TabStop = False
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Location = New System.Drawing.Point(8, 18)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(296, 12)
		Me.Label8.TabIndex = 40
		Me.Label8.Text = """見出し"" 注記 のある行へ移動 　(「見出し一覧」タブを参照)"
		'
		'btnSearchDelete
		'
		Me.btnSearchDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnSearchDelete.Location = New System.Drawing.Point(347, 38)
		Me.btnSearchDelete.Name = "btnSearchDelete"
		Me.btnSearchDelete.Size = New System.Drawing.Size(61, 20)
		Me.btnSearchDelete.TabIndex = 7
		Me.btnSearchDelete.Text = "個別消去"
		Me.btnSearchDelete.UseVisualStyleBackColor = True
		'
		'GroupBox3
		'
		Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
		Me.GroupBox3.Controls.Add(Me.numFastMovePage)
		Me.GroupBox3.Controls.Add(Me.Label7)
		Me.GroupBox3.Location = New System.Drawing.Point(110, 352)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(303, 42)
		Me.GroupBox3.TabIndex = 36
		Me.GroupBox3.TabStop = False
		'
		'numFastMovePage
		'
		Me.numFastMovePage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.numFastMovePage.BackColor = System.Drawing.Color.White
		Me.numFastMovePage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.numFastMovePage.Increment = New Decimal(New Integer() {10, 0, 0, 0})
		Me.numFastMovePage.Location = New System.Drawing.Point(10, 12)
		Me.numFastMovePage.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.numFastMovePage.Name = "numFastMovePage"
		Me.numFastMovePage.Size = New System.Drawing.Size(40, 22)
		Me.numFastMovePage.TabIndex = 0
		Me.numFastMovePage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.numFastMovePage.Value = New Decimal(New Integer() {10, 0, 0, 0})
		'
		'Label7
		'
		Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label7.AutoSize = True
		Me.Label7.Location = New System.Drawing.Point(56, 17)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(78, 12)
		Me.Label7.TabIndex = 1
		Me.Label7.Text = "ページずつ移動"
		'
		'PictureBox5
		'
		Me.PictureBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.PictureBox5.BackColor = System.Drawing.Color.LightSalmon
		Me.PictureBox5.Location = New System.Drawing.Point(9, 362)
		Me.PictureBox5.Name = "PictureBox5"
		Me.PictureBox5.Size = New System.Drawing.Size(4, 37)
		Me.PictureBox5.TabIndex = 47
		Me.PictureBox5.TabStop = False
		'
		'GroupBox2
		'
		Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
		Me.GroupBox2.Controls.Add(Me.numNullLineNumber)
		Me.GroupBox2.Controls.Add(Me.Label4)
		Me.GroupBox2.Controls.Add(Me.Label3)
		Me.GroupBox2.Location = New System.Drawing.Point(110, 282)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(303, 64)
		Me.GroupBox2.TabIndex = 35
		Me.GroupBox2.TabStop = False
		'
		'numNullLineNumber
		'
		Me.numNullLineNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.numNullLineNumber.BackColor = System.Drawing.Color.White
		Me.numNullLineNumber.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.numNullLineNumber.Location = New System.Drawing.Point(10, 12)
		Me.numNullLineNumber.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
		Me.numNullLineNumber.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.numNullLineNumber.Name = "numNullLineNumber"
		Me.numNullLineNumber.Size = New System.Drawing.Size(40, 22)
		Me.numNullLineNumber.TabIndex = 22
		Me.numNullLineNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.numNullLineNumber.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'Label4
		'
		Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label4.AutoSize = True
		Me.Label4.ForeColor = System.Drawing.Color.Black
		Me.Label4.Location = New System.Drawing.Point(25, 40)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(213, 12)
		Me.Label4.TabIndex = 23
		Me.Label4.Text = "全/半角空白のみの行も、空行と見なします"
		'
		'Label3
		'
		Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label3.AutoSize = True
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(56, 17)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(142, 12)
		Me.Label3.TabIndex = 21
		Me.Label3.Text = "個以上連続する空行へ移動"
		'
		'btnSearchSort
		'
		Me.btnSearchSort.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnSearchSort.Location = New System.Drawing.Point(347, 65)
		Me.btnSearchSort.Name = "btnSearchSort"
		Me.btnSearchSort.Size = New System.Drawing.Size(61, 20)
		Me.btnSearchSort.TabIndex = 8
		Me.btnSearchSort.Text = "ソート"
		Me.btnSearchSort.UseVisualStyleBackColor = True
		'
		'GroupBox1
		'
		Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
		Me.GroupBox1.Controls.Add(Me.Label23)
		Me.GroupBox1.Controls.Add(Me.Label2)
		Me.GroupBox1.Controls.Add(Me.chkSearchPicture)
		Me.GroupBox1.Location = New System.Drawing.Point(110, 142)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(303, 86)
		Me.GroupBox1.TabIndex = 34
		Me.GroupBox1.TabStop = False
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.ForeColor = System.Drawing.Color.Black
		Me.Label2.Location = New System.Drawing.Point(8, 18)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(284, 12)
		Me.Label2.TabIndex = 15
		Me.Label2.Text = """改ページ"" 　""改丁"" 　""改見開き""　""ページの左右中央"""
		'
		'chkSearchPicture
		'
		Me.chkSearchPicture.AutoSize = True
		Me.chkSearchPicture.Location = New System.Drawing.Point(26, 58)
		Me.chkSearchPicture.Name = "chkSearchPicture"
		Me.chkSearchPicture.Size = New System.Drawing.Size(271, 16)
		Me.chkSearchPicture.TabIndex = 11
		Me.chkSearchPicture.Text = "画像を含むページも検索する （行中画像は対象外）"
		Me.chkSearchPicture.UseVisualStyleBackColor = True
		'
		'PictureBox4
		'
		Me.PictureBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.PictureBox4.BackColor = System.Drawing.Color.Gold
		Me.PictureBox4.Location = New System.Drawing.Point(9, 291)
		Me.PictureBox4.Name = "PictureBox4"
		Me.PictureBox4.Size = New System.Drawing.Size(4, 37)
		Me.PictureBox4.TabIndex = 46
		Me.PictureBox4.TabStop = False
		'
		'rbnKaiPageMode
		'
		Me.rbnKaiPageMode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.rbnKaiPageMode.AutoSize = True
		Me.rbnKaiPageMode.BackColor = System.Drawing.Color.Transparent
		Me.rbnKaiPageMode.Location = New System.Drawing.Point(19, 158)
		Me.rbnKaiPageMode.Name = "rbnKaiPageMode"
		Me.rbnKaiPageMode.Size = New System.Drawing.Size(89, 16)
		Me.rbnKaiPageMode.TabIndex = 13
		Me.rbnKaiPageMode.Text = "改ページ検索"
		Me.rbnKaiPageMode.UseVisualStyleBackColor = False
		'
		'PictureBox3
		'
		Me.PictureBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.PictureBox3.BackColor = System.Drawing.Color.YellowGreen
		Me.PictureBox3.Location = New System.Drawing.Point(9, 244)
		Me.PictureBox3.Name = "PictureBox3"
		Me.PictureBox3.Size = New System.Drawing.Size(4, 37)
		Me.PictureBox3.TabIndex = 45
		Me.PictureBox3.TabStop = False
		'
		'rbnMidashiChuukiMode
		'
		Me.rbnMidashiChuukiMode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.rbnMidashiChuukiMode.AutoSize = True
		Me.rbnMidashiChuukiMode.BackColor = System.Drawing.Color.Transparent
		Me.rbnMidashiChuukiMode.Checked = True
		Me.rbnMidashiChuukiMode.Location = New System.Drawing.Point(19, 250)
		Me.rbnMidashiChuukiMode.Name = "rbnMidashiChuukiMode"
		Me.rbnMidashiChuukiMode.Size = New System.Drawing.Size(80, 16)
		Me.rbnMidashiChuukiMode.TabIndex = 39
		Me.rbnMidashiChuukiMode.TabStop = True
		Me.rbnMidashiChuukiMode.Text = "見出し検索"
		Me.rbnMidashiChuukiMode.UseVisualStyleBackColor = False
		'
		'PictureBox2
		'
		Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.PictureBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.PictureBox2.Location = New System.Drawing.Point(10, 153)
		Me.PictureBox2.Name = "PictureBox2"
		Me.PictureBox2.Size = New System.Drawing.Size(4, 37)
		Me.PictureBox2.TabIndex = 44
		Me.PictureBox2.TabStop = False
		'
		'rbnNullLineMode
		'
		Me.rbnNullLineMode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.rbnNullLineMode.AutoSize = True
		Me.rbnNullLineMode.BackColor = System.Drawing.Color.Transparent
		Me.rbnNullLineMode.Location = New System.Drawing.Point(19, 297)
		Me.rbnNullLineMode.Name = "rbnNullLineMode"
		Me.rbnNullLineMode.Size = New System.Drawing.Size(71, 16)
		Me.rbnNullLineMode.TabIndex = 17
		Me.rbnNullLineMode.Text = "空行検索"
		Me.rbnNullLineMode.UseVisualStyleBackColor = False
		'
		'PictureBox1
		'
		Me.PictureBox1.BackColor = System.Drawing.Color.White
		Me.PictureBox1.Location = New System.Drawing.Point(9, 19)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(4, 37)
		Me.PictureBox1.TabIndex = 43
		Me.PictureBox1.TabStop = False
		'
		'rbnFastMoveMode
		'
		Me.rbnFastMoveMode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.rbnFastMoveMode.AutoSize = True
		Me.rbnFastMoveMode.BackColor = System.Drawing.Color.Transparent
		Me.rbnFastMoveMode.Location = New System.Drawing.Point(19, 367)
		Me.rbnFastMoveMode.Name = "rbnFastMoveMode"
		Me.rbnFastMoveMode.Size = New System.Drawing.Size(85, 16)
		Me.rbnFastMoveMode.TabIndex = 29
		Me.rbnFastMoveMode.Text = "ページ早送り"
		Me.rbnFastMoveMode.UseVisualStyleBackColor = False
		'
		'TabPage3
		'
		Me.TabPage3.Controls.Add(Me.GroupBox7)
		Me.TabPage3.Controls.Add(Me.GroupBox6)
		Me.TabPage3.Controls.Add(Me.GroupBox5)
		Me.TabPage3.Location = New System.Drawing.Point(4, 22)
		Me.TabPage3.Name = "TabPage3"
		Me.TabPage3.Size = New System.Drawing.Size(419, 460)
		Me.TabPage3.TabIndex = 2
		Me.TabPage3.Text = "検索設定　"
		Me.TabPage3.UseVisualStyleBackColor = True
		'
		'GroupBox7
		'
		Me.GroupBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox7.Controls.Add(Me.Label22)
		Me.GroupBox7.Controls.Add(Me.Label21)
		Me.GroupBox7.Controls.Add(Me.Label18)
		Me.GroupBox7.Controls.Add(Me.Label20)
		Me.GroupBox7.Controls.Add(Me.Label17)
		Me.GroupBox7.Controls.Add(Me.btnSearchColor)
		Me.GroupBox7.Controls.Add(Me.lblSearchColor)
		Me.GroupBox7.Location = New System.Drawing.Point(15, 93)
		Me.GroupBox7.Name = "GroupBox7"
		Me.GroupBox7.Size = New System.Drawing.Size(386, 138)
		Me.GroupBox7.TabIndex = 70
		Me.GroupBox7.TabStop = False
		Me.GroupBox7.Text = "検索マーク"
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.ForeColor = System.Drawing.Color.DimGray
		Me.Label22.Location = New System.Drawing.Point(30, 108)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(219, 12)
		Me.Label22.TabIndex = 433
		Me.Label22.Text = "行数・文字数などの変更を行っても消えます。"
		'
		'Label21
		'
		Me.Label21.AutoSize = True
		Me.Label21.ForeColor = System.Drawing.Color.DimGray
		Me.Label21.Location = New System.Drawing.Point(30, 92)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(329, 12)
		Me.Label21.TabIndex = 72
		Me.Label21.Text = "再度開くと消えます。　また、ファイルの読み込み、表示モードの変更、"
		'
		'Label18
		'
		Me.Label18.AutoSize = True
		Me.Label18.Location = New System.Drawing.Point(52, 42)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(191, 12)
		Me.Label18.TabIndex = 432
		Me.Label18.Text = "(指定した色を半透明にして表示します)"
		'
		'Label20
		'
		Me.Label20.AutoSize = True
		Me.Label20.ForeColor = System.Drawing.Color.DimGray
		Me.Label20.Location = New System.Drawing.Point(30, 76)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(336, 12)
		Me.Label20.TabIndex = 71
		Me.Label20.Text = "語句検索終了後も検索マークが表示されていますが、検索ウインドウを"
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.Location = New System.Drawing.Point(52, 23)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(78, 12)
		Me.Label17.TabIndex = 431
		Me.Label17.Text = "検索マークの色"
		'
		'btnSearchColor
		'
		Me.btnSearchColor.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnSearchColor.Location = New System.Drawing.Point(236, 20)
		Me.btnSearchColor.Name = "btnSearchColor"
		Me.btnSearchColor.Size = New System.Drawing.Size(20, 16)
		Me.btnSearchColor.TabIndex = 430
		Me.btnSearchColor.Text = "…"
		Me.btnSearchColor.UseVisualStyleBackColor = True
		'
		'lblSearchColor
		'
		Me.lblSearchColor.AutoSize = True
		Me.lblSearchColor.ForeColor = System.Drawing.Color.Black
		Me.lblSearchColor.Location = New System.Drawing.Point(202, 22)
		Me.lblSearchColor.Name = "lblSearchColor"
		Me.lblSearchColor.Size = New System.Drawing.Size(29, 12)
		Me.lblSearchColor.TabIndex = 187
		Me.lblSearchColor.Text = "□□"
		'
		'GroupBox6
		'
		Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox6.Controls.Add(Me.chkAutoCloseMidashi)
		Me.GroupBox6.Controls.Add(Me.Label6)
		Me.GroupBox6.Controls.Add(Me.chkAutoCloseText)
		Me.GroupBox6.Controls.Add(Me.chkAutoCloseWeb)
		Me.GroupBox6.Location = New System.Drawing.Point(15, 249)
		Me.GroupBox6.Name = "GroupBox6"
		Me.GroupBox6.Size = New System.Drawing.Size(386, 120)
		Me.GroupBox6.TabIndex = 69
		Me.GroupBox6.TabStop = False
		Me.GroupBox6.Text = "自動閉窓"
		'
		'chkAutoCloseMidashi
		'
		Me.chkAutoCloseMidashi.AutoSize = True
		Me.chkAutoCloseMidashi.Location = New System.Drawing.Point(21, 87)
		Me.chkAutoCloseMidashi.Name = "chkAutoCloseMidashi"
		Me.chkAutoCloseMidashi.Size = New System.Drawing.Size(315, 16)
		Me.chkAutoCloseMidashi.TabIndex = 71
		Me.chkAutoCloseMidashi.Text = "「見出し一覧」で移動すると、自動的に検索ウインドウを閉じる"
		Me.chkAutoCloseMidashi.UseVisualStyleBackColor = True
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(37, 66)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(221, 12)
		Me.Label6.TabIndex = 68
		Me.Label6.Text = "（ クイックボタンの ［＜］ ［＞］ で検索を継続 ）"
		'
		'chkAutoCloseText
		'
		Me.chkAutoCloseText.AutoSize = True
		Me.chkAutoCloseText.Location = New System.Drawing.Point(21, 47)
		Me.chkAutoCloseText.Name = "chkAutoCloseText"
		Me.chkAutoCloseText.Size = New System.Drawing.Size(349, 16)
		Me.chkAutoCloseText.TabIndex = 62
		Me.chkAutoCloseText.Text = "［前方検索］ ［後方検索］ を行うと、自動的に検索ウインドウを閉じる"
		Me.chkAutoCloseText.UseVisualStyleBackColor = True
		'
		'chkAutoCloseWeb
		'
		Me.chkAutoCloseWeb.AutoSize = True
		Me.chkAutoCloseWeb.Location = New System.Drawing.Point(21, 23)
		Me.chkAutoCloseWeb.Name = "chkAutoCloseWeb"
		Me.chkAutoCloseWeb.Size = New System.Drawing.Size(285, 16)
		Me.chkAutoCloseWeb.TabIndex = 67
		Me.chkAutoCloseWeb.Text = "［WEB検索］ を行うと、自動的に検索ウインドウを閉じる"
		Me.chkAutoCloseWeb.UseVisualStyleBackColor = True
		'
		'GroupBox5
		'
		Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox5.Controls.Add(Me.rbnSetCenter)
		Me.GroupBox5.Controls.Add(Me.rbnSetRight)
		Me.GroupBox5.Location = New System.Drawing.Point(15, 15)
		Me.GroupBox5.Name = "GroupBox5"
		Me.GroupBox5.Size = New System.Drawing.Size(386, 61)
		Me.GroupBox5.TabIndex = 68
		Me.GroupBox5.TabStop = False
		Me.GroupBox5.Text = "ヒットした語句や行を表示する位置"
		'
		'rbnSetCenter
		'
		Me.rbnSetCenter.AutoSize = True
		Me.rbnSetCenter.ForeColor = System.Drawing.Color.Black
		Me.rbnSetCenter.Location = New System.Drawing.Point(54, 26)
		Me.rbnSetCenter.Name = "rbnSetCenter"
		Me.rbnSetCenter.Size = New System.Drawing.Size(102, 16)
		Me.rbnSetCenter.TabIndex = 65
		Me.rbnSetCenter.Text = "中央の行に表示"
		Me.rbnSetCenter.UseVisualStyleBackColor = True
		'
		'rbnSetRight
		'
		Me.rbnSetRight.AutoSize = True
		Me.rbnSetRight.Checked = True
		Me.rbnSetRight.ForeColor = System.Drawing.Color.Black
		Me.rbnSetRight.Location = New System.Drawing.Point(204, 26)
		Me.rbnSetRight.Name = "rbnSetRight"
		Me.rbnSetRight.Size = New System.Drawing.Size(102, 16)
		Me.rbnSetRight.TabIndex = 64
		Me.rbnSetRight.TabStop = True
		Me.rbnSetRight.Text = "右端の行に表示"
		Me.rbnSetRight.UseVisualStyleBackColor = True
		'
		'TabPage4
		'
		Me.TabPage4.Controls.Add(Me.Label19)
		Me.TabPage4.Controls.Add(Me.ListView1)
		Me.TabPage4.Location = New System.Drawing.Point(4, 22)
		Me.TabPage4.Name = "TabPage4"
		Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage4.Size = New System.Drawing.Size(419, 460)
		Me.TabPage4.TabIndex = 3
		Me.TabPage4.Text = "見出し一覧"
		Me.TabPage4.UseVisualStyleBackColor = True
		'
		'Label19
		'
		Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label19.AutoSize = True
		Me.Label19.ForeColor = System.Drawing.Color.DimGray
		Me.Label19.Location = New System.Drawing.Point(17, 444)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(250, 12)
		Me.Label19.TabIndex = 2
		Me.Label19.Text = "見出しをダブルクリックすると、そのページに移動します"
		'
		'ListView1
		'
		Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
		Me.ListView1.Location = New System.Drawing.Point(6, 6)
		Me.ListView1.Name = "ListView1"
		Me.ListView1.Size = New System.Drawing.Size(407, 431)
		Me.ListView1.TabIndex = 1
		Me.ListView1.UseCompatibleStateImageBehavior = False
		'
		'TabPage5
		'
		Me.TabPage5.Controls.Add(Me.GroupBox9)
		Me.TabPage5.Controls.Add(Me.GroupBox8)
		Me.TabPage5.Location = New System.Drawing.Point(4, 22)
		Me.TabPage5.Name = "TabPage5"
		Me.TabPage5.Size = New System.Drawing.Size(419, 460)
		Me.TabPage5.TabIndex = 4
		Me.TabPage5.Text = "　移 動　"
		Me.TabPage5.UseVisualStyleBackColor = True
		'
		'GroupBox9
		'
		Me.GroupBox9.Controls.Add(Me.NumericUpDown2)
		Me.GroupBox9.Controls.Add(Me.Button1)
		Me.GroupBox9.Location = New System.Drawing.Point(16, 115)
		Me.GroupBox9.Name = "GroupBox9"
		Me.GroupBox9.Size = New System.Drawing.Size(213, 65)
		Me.GroupBox9.TabIndex = 8
		Me.GroupBox9.TabStop = False
		Me.GroupBox9.Text = "指定論理行へ移動"
		'
		'NumericUpDown2
		'
		Me.NumericUpDown2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.NumericUpDown2.Location = New System.Drawing.Point(23, 24)
		Me.NumericUpDown2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
		Me.NumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.NumericUpDown2.Name = "NumericUpDown2"
		Me.NumericUpDown2.Size = New System.Drawing.Size(83, 23)
		Me.NumericUpDown2.TabIndex = 2
		Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'Button1
		'
		Me.Button1.Location = New System.Drawing.Point(127, 23)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(67, 26)
		Me.Button1.TabIndex = 10
		Me.Button1.Text = "移動"
		Me.Button1.UseVisualStyleBackColor = True
		'
		'GroupBox8
		'
		Me.GroupBox8.Controls.Add(Me.NumericUpDown1)
		Me.GroupBox8.Controls.Add(Me.btnOk)
		Me.GroupBox8.Location = New System.Drawing.Point(16, 25)
		Me.GroupBox8.Name = "GroupBox8"
		Me.GroupBox8.Size = New System.Drawing.Size(213, 65)
		Me.GroupBox8.TabIndex = 7
		Me.GroupBox8.TabStop = False
		Me.GroupBox8.Text = "指定ページへ移動"
		'
		'NumericUpDown1
		'
		Me.NumericUpDown1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.NumericUpDown1.Location = New System.Drawing.Point(23, 24)
		Me.NumericUpDown1.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
		Me.NumericUpDown1.Name = "NumericUpDown1"
		Me.NumericUpDown1.Size = New System.Drawing.Size(83, 23)
		Me.NumericUpDown1.TabIndex = 2
		Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'btnOk
		'
		Me.btnOk.Location = New System.Drawing.Point(127, 23)
		Me.btnOk.Name = "btnOk"
		Me.btnOk.Size = New System.Drawing.Size(67, 26)
		Me.btnOk.TabIndex = 5
		Me.btnOk.Text = "移動"
		Me.btnOk.UseVisualStyleBackColor = True
		'
		'Label10
		'
		Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label10.AutoSize = True
		Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label10.ForeColor = System.Drawing.Color.Navy
		Me.Label10.Location = New System.Drawing.Point(434, 100)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(67, 12)
		Me.Label10.TabIndex = 58
		Me.Label10.Text = "追加されます"
		'
		'Label11
		'
		Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label11.AutoSize = True
		Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label11.ForeColor = System.Drawing.Color.Navy
		Me.Label11.Location = New System.Drawing.Point(434, 86)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(62, 12)
		Me.Label11.TabIndex = 57
		Me.Label11.Text = "検索リストに"
		'
		'Label12
		'
		Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label12.AutoSize = True
		Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label12.ForeColor = System.Drawing.Color.Navy
		Me.Label12.Location = New System.Drawing.Point(434, 72)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(81, 12)
		Me.Label12.TabIndex = 56
		Me.Label12.Text = "検索した語句は"
		'
		'Label13
		'
		Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label13.AutoSize = True
		Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label13.ForeColor = System.Drawing.Color.Navy
		Me.Label13.Location = New System.Drawing.Point(434, 51)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(63, 12)
		Me.Label13.TabIndex = 55
		Me.Label13.Text = "クリックします"
		'
		'Label14
		'
		Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label14.AutoSize = True
		Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label14.ForeColor = System.Drawing.Color.Navy
		Me.Label14.Location = New System.Drawing.Point(434, 37)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(65, 12)
		Me.Label14.TabIndex = 54
		Me.Label14.Text = "検索ボタンを"
		'
		'Label15
		'
		Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label15.AutoSize = True
		Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label15.ForeColor = System.Drawing.Color.Navy
		Me.Label15.Location = New System.Drawing.Point(434, 23)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(78, 12)
		Me.Label15.TabIndex = 53
		Me.Label15.Text = "で選択し、下の"
		'
		'Label16
		'
		Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label16.AutoSize = True
		Me.Label16.BackColor = System.Drawing.Color.WhiteSmoke
		Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label16.ForeColor = System.Drawing.Color.Navy
		Me.Label16.Location = New System.Drawing.Point(434, 9)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(76, 12)
		Me.Label16.TabIndex = 52
		Me.Label16.Text = "語句をカーソル"
		'
		'Panel1
		'
		Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Panel1.Location = New System.Drawing.Point(0, 0)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(429, 0)
		Me.Panel1.TabIndex = 59
		'
		'Label23
		'
		Me.Label23.AutoSize = True
		Me.Label23.ForeColor = System.Drawing.Color.Black
		Me.Label23.Location = New System.Drawing.Point(8, 35)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(146, 12)
		Me.Label23.TabIndex = 16
		Me.Label23.Text = "　の 注記 に続くページへ移動"
		'
		'Form4
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BackColor = System.Drawing.Color.WhiteSmoke
		Me.ClientSize = New System.Drawing.Size(519, 487)
		Me.ControlBox = False
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.Label13)
		Me.Controls.Add(Me.Label14)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.Label16)
		Me.Controls.Add(Me.btnCopy)
		Me.Controls.Add(Me.btnTail)
		Me.Controls.Add(Me.btnTop)
		Me.Controls.Add(Me.btnHome)
		Me.Controls.Add(Me.btnSearchWeb)
		Me.Controls.Add(Me.btnEnd)
		Me.Controls.Add(Me.btnSearchForward)
		Me.Controls.Add(Me.btnSearchBackward)
		Me.Controls.Add(Me.Panel1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MaximumSize = New System.Drawing.Size(2000, 2000)
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(535, 503)
		Me.Name = "Form4"
		Me.ShowInTaskbar = False
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
		Me.Text = "検索"
		Me.TabControl1.ResumeLayout(False)
		Me.TabPage1.ResumeLayout(False)
		Me.TabPage1.PerformLayout()
		Me.TabPage2.ResumeLayout(False)
		Me.TabPage2.PerformLayout()
		Me.GroupBox4.ResumeLayout(False)
		Me.GroupBox4.PerformLayout()
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox3.PerformLayout()
		CType(Me.numFastMovePage, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		CType(Me.numNullLineNumber, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabPage3.ResumeLayout(False)
		Me.GroupBox7.ResumeLayout(False)
		Me.GroupBox7.PerformLayout()
		Me.GroupBox6.ResumeLayout(False)
		Me.GroupBox6.PerformLayout()
		Me.GroupBox5.ResumeLayout(False)
		Me.GroupBox5.PerformLayout()
		Me.TabPage4.ResumeLayout(False)
		Me.TabPage4.PerformLayout()
		Me.TabPage5.ResumeLayout(False)
		Me.GroupBox9.ResumeLayout(False)
		CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox8.ResumeLayout(False)
		CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

End Class
