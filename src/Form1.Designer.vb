Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.btnMark3 = New System.Windows.Forms.Button()
        Me.btnMark4 = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.青空文庫インデックスIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.新規OToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.再読込RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.URLを開くUToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.クリップボード読み込みCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.続きのファイルNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.書庫内ファイルAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.履歴RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.終了EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.表示VToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ページデザインPToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.画面モード切替ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.見開き表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.常時表示ONOFF全画面モード時ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.画像閲覧GToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.テキスト参照TToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.タスクトレイに入れるTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.拡大表示ルーペLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.検索ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ツールToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.機能設定SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.テキスト処理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ページ保存PToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.自動ページ行送りAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.設定保存SToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.設定読み込みLToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプテキスト処理編TToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.フォント補正についてFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.外字注記処理についてGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.入力者用ヘルプKToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.バージョン情報VToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnMark1 = New System.Windows.Forms.Button()
        Me.btnMark2 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnExternal = New System.Windows.Forms.Button()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.btnFullScreenMode = New System.Windows.Forms.Button()
        Me.btnTop = New System.Windows.Forms.Button()
        Me.btnLupe = New System.Windows.Forms.Button()
        Me.btnContinueFile = New System.Windows.Forms.Button()
        Me.btnWpage = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialog3 = New System.Windows.Forms.OpenFileDialog()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.OpenFileDialog4 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.btnDummy = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.btnQuit = New System.Windows.Forms.Button()
        Me.btnMinimam = New System.Windows.Forms.Button()
        Me.btnDummyButton = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.btnSinglePageNext = New System.Windows.Forms.Button()
        Me.btnSinglePageBack = New System.Windows.Forms.Button()
        Me.pbxDrug = New System.Windows.Forms.PictureBox()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxDrug, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TrackBar1
        '
        Me.TrackBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrackBar1.BackColor = System.Drawing.Color.White
        Me.TrackBar1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TrackBar1.Location = New System.Drawing.Point(98, 136)
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(173, 45)
        Me.TrackBar1.TabIndex = 7
        '
        'btnMark3
        '
        Me.btnMark3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMark3.BackColor = System.Drawing.Color.White
        Me.btnMark3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMark3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMark3.ForeColor = System.Drawing.Color.Gray
        Me.btnMark3.Location = New System.Drawing.Point(334, 139)
        Me.btnMark3.Name = "btnMark3"
        Me.btnMark3.Size = New System.Drawing.Size(20, 20)
        Me.btnMark3.TabIndex = 11
        Me.btnMark3.TabStop = False
        Me.btnMark3.Text = "3"
        Me.ToolTip1.SetToolTip(Me.btnMark3, "右クリック　しおり３の設定と消去" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "左クリック　しおり３へ移動／元に位置へ戻る")
        Me.btnMark3.UseVisualStyleBackColor = False
        '
        'btnMark4
        '
        Me.btnMark4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMark4.BackColor = System.Drawing.Color.White
        Me.btnMark4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMark4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMark4.ForeColor = System.Drawing.Color.Gray
        Me.btnMark4.Location = New System.Drawing.Point(353, 139)
        Me.btnMark4.Name = "btnMark4"
        Me.btnMark4.Size = New System.Drawing.Size(20, 20)
        Me.btnMark4.TabIndex = 12
        Me.btnMark4.TabStop = False
        Me.btnMark4.Text = "4"
        Me.ToolTip1.SetToolTip(Me.btnMark4, "右クリック　しおり４の設定と消去" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "左クリック　しおり４へ移動／元の位置へ戻る")
        Me.btnMark4.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.表示VToolStripMenuItem, Me.検索ToolStripMenuItem, Me.ツールToolStripMenuItem, Me.ヘルプToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(394, 30)
        Me.MenuStrip1.TabIndex = 21
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.青空文庫インデックスIToolStripMenuItem, Me.ToolStripSeparator4, Me.新規OToolStripMenuItem, Me.再読込RToolStripMenuItem, Me.ToolStripSeparator5, Me.URLを開くUToolStripMenuItem, Me.クリップボード読み込みCToolStripMenuItem, Me.ToolStripSeparator9, Me.ToolStripSeparator2, Me.続きのファイルNToolStripMenuItem, Me.ToolStripSeparator21, Me.書庫内ファイルAToolStripMenuItem, Me.ToolStripSeparator19, Me.履歴RToolStripMenuItem, Me.ToolStripSeparator20, Me.ToolStripSeparator17, Me.終了EToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(67, 26)
        Me.FileToolStripMenuItem.Text = "ファイル(&F)"
        '
        '青空文庫インデックスIToolStripMenuItem
        '
        Me.青空文庫インデックスIToolStripMenuItem.Name = "青空文庫インデックスIToolStripMenuItem"
        Me.青空文庫インデックスIToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.青空文庫インデックスIToolStripMenuItem.Text = "青空文庫インデックス(&I)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(192, 6)
        '
        '新規OToolStripMenuItem
        '
        Me.新規OToolStripMenuItem.Name = "新規OToolStripMenuItem"
        Me.新規OToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.新規OToolStripMenuItem.Text = "新規読み込み(&O)"
        '
        '再読込RToolStripMenuItem
        '
        Me.再読込RToolStripMenuItem.Name = "再読込RToolStripMenuItem"
        Me.再読込RToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.再読込RToolStripMenuItem.Text = "再読み込み(&R)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(192, 6)
        '
        'URLを開くUToolStripMenuItem
        '
        Me.URLを開くUToolStripMenuItem.Name = "URLを開くUToolStripMenuItem"
        Me.URLを開くUToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.URLを開くUToolStripMenuItem.Text = "URLを開く(&U)"
        '
        'クリップボード読み込みCToolStripMenuItem
        '
        Me.クリップボード読み込みCToolStripMenuItem.Name = "クリップボード読み込みCToolStripMenuItem"
        Me.クリップボード読み込みCToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.クリップボード読み込みCToolStripMenuItem.Text = "クリップボード読み込み(&C)"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(192, 6)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(192, 6)
        '
        '続きのファイルNToolStripMenuItem
        '
        Me.続きのファイルNToolStripMenuItem.Name = "続きのファイルNToolStripMenuItem"
        Me.続きのファイルNToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.続きのファイルNToolStripMenuItem.Text = "続きのファイル(&N)"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(192, 6)
        '
        '書庫内ファイルAToolStripMenuItem
        '
        Me.書庫内ファイルAToolStripMenuItem.Name = "書庫内ファイルAToolStripMenuItem"
        Me.書庫内ファイルAToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.書庫内ファイルAToolStripMenuItem.Text = "書庫内ファイル(&A)"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(192, 6)
        '
        '履歴RToolStripMenuItem
        '
        Me.履歴RToolStripMenuItem.Name = "履歴RToolStripMenuItem"
        Me.履歴RToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.履歴RToolStripMenuItem.Text = "履歴・お気に入り(&H)"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(192, 6)
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(192, 6)
        '
        '終了EToolStripMenuItem
        '
        Me.終了EToolStripMenuItem.Name = "終了EToolStripMenuItem"
        Me.終了EToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.終了EToolStripMenuItem.Text = "終了(&E)"
        '
        '表示VToolStripMenuItem
        '
        Me.表示VToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ページデザインPToolStripMenuItem1, Me.ToolStripSeparator11, Me.画面モード切替ToolStripMenuItem, Me.見開き表示ToolStripMenuItem, Me.ToolStripSeparator1, Me.常時表示ONOFF全画面モード時ToolStripMenuItem, Me.ToolStripSeparator6, Me.画像閲覧GToolStripMenuItem, Me.テキスト参照TToolStripMenuItem, Me.ToolStripSeparator10, Me.タスクトレイに入れるTToolStripMenuItem, Me.ToolStripSeparator13, Me.拡大表示ルーペLToolStripMenuItem})
        Me.表示VToolStripMenuItem.Name = "表示VToolStripMenuItem"
        Me.表示VToolStripMenuItem.Size = New System.Drawing.Size(58, 26)
        Me.表示VToolStripMenuItem.Text = "表示(&V)"
        '
        'ページデザインPToolStripMenuItem1
        '
        Me.ページデザインPToolStripMenuItem1.Name = "ページデザインPToolStripMenuItem1"
        Me.ページデザインPToolStripMenuItem1.Size = New System.Drawing.Size(260, 22)
        Me.ページデザインPToolStripMenuItem1.Text = "ページデザイン(&P)"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(257, 6)
        '
        '画面モード切替ToolStripMenuItem
        '
        Me.画面モード切替ToolStripMenuItem.Name = "画面モード切替ToolStripMenuItem"
        Me.画面モード切替ToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.画面モード切替ToolStripMenuItem.Text = "全画面モード(&F)"
        '
        '見開き表示ToolStripMenuItem
        '
        Me.見開き表示ToolStripMenuItem.Name = "見開き表示ToolStripMenuItem"
        Me.見開き表示ToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.見開き表示ToolStripMenuItem.Text = "見開き表示(W)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(257, 6)
        '
        '常時表示ONOFF全画面モード時ToolStripMenuItem
        '
        Me.常時表示ONOFF全画面モード時ToolStripMenuItem.Name = "常時表示ONOFF全画面モード時ToolStripMenuItem"
        Me.常時表示ONOFF全画面モード時ToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.常時表示ONOFF全画面モード時ToolStripMenuItem.Text = "トラックバー・クイックボタン 常時表示(&B)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(257, 6)
        '
        '画像閲覧GToolStripMenuItem
        '
        Me.画像閲覧GToolStripMenuItem.Name = "画像閲覧GToolStripMenuItem"
        Me.画像閲覧GToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.画像閲覧GToolStripMenuItem.Text = "画像参照(&G)"
        '
        'テキスト参照TToolStripMenuItem
        '
        Me.テキスト参照TToolStripMenuItem.Name = "テキスト参照TToolStripMenuItem"
        Me.テキスト参照TToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.テキスト参照TToolStripMenuItem.Text = "テキスト参照(&T)"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(257, 6)
        '
        'タスクトレイに入れるTToolStripMenuItem
        '
        Me.タスクトレイに入れるTToolStripMenuItem.Name = "タスクトレイに入れるTToolStripMenuItem"
        Me.タスクトレイに入れるTToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.タスクトレイに入れるTToolStripMenuItem.Text = "タスクトレイに入れる(&H)"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(257, 6)
        '
        '拡大表示ルーペLToolStripMenuItem
        '
        Me.拡大表示ルーペLToolStripMenuItem.Name = "拡大表示ルーペLToolStripMenuItem"
        Me.拡大表示ルーペLToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.拡大表示ルーペLToolStripMenuItem.Text = "ルーペ モード(&L)"
        '
        '検索ToolStripMenuItem
        '
        Me.検索ToolStripMenuItem.Name = "検索ToolStripMenuItem"
        Me.検索ToolStripMenuItem.Size = New System.Drawing.Size(57, 26)
        Me.検索ToolStripMenuItem.Text = "検索(&S)"
        '
        'ツールToolStripMenuItem
        '
        Me.ツールToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.機能設定SToolStripMenuItem, Me.ToolStripSeparator18, Me.テキスト処理ToolStripMenuItem, Me.ToolStripSeparator12, Me.ToolStripMenuItem1, Me.ToolStripSeparator3, Me.ページ保存PToolStripMenuItem, Me.ToolStripSeparator14, Me.自動ページ行送りAToolStripMenuItem, Me.ToolStripSeparator16, Me.設定保存SToolStripMenuItem1, Me.設定読み込みLToolStripMenuItem1})
        Me.ツールToolStripMenuItem.Name = "ツールToolStripMenuItem"
        Me.ツールToolStripMenuItem.Size = New System.Drawing.Size(60, 26)
        Me.ツールToolStripMenuItem.Text = "ツール(&T)"
        '
        '機能設定SToolStripMenuItem
        '
        Me.機能設定SToolStripMenuItem.Name = "機能設定SToolStripMenuItem"
        Me.機能設定SToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.機能設定SToolStripMenuItem.Text = "機能設定(&F)"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(177, 6)
        '
        'テキスト処理ToolStripMenuItem
        '
        Me.テキスト処理ToolStripMenuItem.Name = "テキスト処理ToolStripMenuItem"
        Me.テキスト処理ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.テキスト処理ToolStripMenuItem.Text = "テキスト処理(&T)"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(177, 6)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem1.Text = "外部プログラム(&E)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(177, 6)
        '
        'ページ保存PToolStripMenuItem
        '
        Me.ページ保存PToolStripMenuItem.Name = "ページ保存PToolStripMenuItem"
        Me.ページ保存PToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ページ保存PToolStripMenuItem.Text = "ページ出力(&O)"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(177, 6)
        '
        '自動ページ行送りAToolStripMenuItem
        '
        Me.自動ページ行送りAToolStripMenuItem.Name = "自動ページ行送りAToolStripMenuItem"
        Me.自動ページ行送りAToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.自動ページ行送りAToolStripMenuItem.Text = "自動ページ・行送り(&A)"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(177, 6)
        '
        '設定保存SToolStripMenuItem1
        '
        Me.設定保存SToolStripMenuItem1.Name = "設定保存SToolStripMenuItem1"
        Me.設定保存SToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.設定保存SToolStripMenuItem1.Text = "設定保存(&S)"
        '
        '設定読み込みLToolStripMenuItem1
        '
        Me.設定読み込みLToolStripMenuItem1.Name = "設定読み込みLToolStripMenuItem1"
        Me.設定読み込みLToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.設定読み込みLToolStripMenuItem1.Text = "設定読み込み(&L)"
        '
        'ヘルプToolStripMenuItem
        '
        Me.ヘルプToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ヘルプHToolStripMenuItem, Me.ヘルプテキスト処理編TToolStripMenuItem, Me.フォント補正についてFToolStripMenuItem, Me.外字注記処理についてGToolStripMenuItem, Me.ToolStripSeparator15, Me.入力者用ヘルプKToolStripMenuItem, Me.ToolStripSeparator7, Me.バージョン情報VToolStripMenuItem})
        Me.ヘルプToolStripMenuItem.Name = "ヘルプToolStripMenuItem"
        Me.ヘルプToolStripMenuItem.Size = New System.Drawing.Size(65, 26)
        Me.ヘルプToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'ヘルプHToolStripMenuItem
        '
        Me.ヘルプHToolStripMenuItem.Name = "ヘルプHToolStripMenuItem"
        Me.ヘルプHToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.ヘルプHToolStripMenuItem.Text = "ヘルプ (操作編）(&H)"
        '
        'ヘルプテキスト処理編TToolStripMenuItem
        '
        Me.ヘルプテキスト処理編TToolStripMenuItem.Name = "ヘルプテキスト処理編TToolStripMenuItem"
        Me.ヘルプテキスト処理編TToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.ヘルプテキスト処理編TToolStripMenuItem.Text = "ヘルプ (テキスト処理編・改訂履歴）(&T)"
        '
        'フォント補正についてFToolStripMenuItem
        '
        Me.フォント補正についてFToolStripMenuItem.Name = "フォント補正についてFToolStripMenuItem"
        Me.フォント補正についてFToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.フォント補正についてFToolStripMenuItem.Text = "フォント補正について(&F)"
        '
        '外字注記処理についてGToolStripMenuItem
        '
        Me.外字注記処理についてGToolStripMenuItem.Name = "外字注記処理についてGToolStripMenuItem"
        Me.外字注記処理についてGToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.外字注記処理についてGToolStripMenuItem.Text = "外字注記処理について(&G)"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(258, 6)
        '
        '入力者用ヘルプKToolStripMenuItem
        '
        Me.入力者用ヘルプKToolStripMenuItem.Name = "入力者用ヘルプKToolStripMenuItem"
        Me.入力者用ヘルプKToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.入力者用ヘルプKToolStripMenuItem.Text = "入力者用ヘルプ(&K)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(258, 6)
        '
        'バージョン情報VToolStripMenuItem
        '
        Me.バージョン情報VToolStripMenuItem.Name = "バージョン情報VToolStripMenuItem"
        Me.バージョン情報VToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.バージョン情報VToolStripMenuItem.Text = "バージョン情報(&V)"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnMark1
        '
        Me.btnMark1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMark1.BackColor = System.Drawing.Color.White
        Me.btnMark1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMark1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMark1.ForeColor = System.Drawing.Color.Gray
        Me.btnMark1.Location = New System.Drawing.Point(296, 139)
        Me.btnMark1.Name = "btnMark1"
        Me.btnMark1.Size = New System.Drawing.Size(20, 20)
        Me.btnMark1.TabIndex = 27
        Me.btnMark1.TabStop = False
        Me.btnMark1.Text = Global.Microsoft.VisualBasic.ChrW(&HE10E)
        Me.ToolTip1.SetToolTip(Me.btnMark1, "右クリック　しおり１の設定と消去" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "左クリック　しおり１へ移動／元に位置へ戻る")
        Me.btnMark1.UseVisualStyleBackColor = False
        '
        'btnMark2
        '
        Me.btnMark2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMark2.BackColor = System.Drawing.Color.White
        Me.btnMark2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMark2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMark2.ForeColor = System.Drawing.Color.Gray
        Me.btnMark2.Location = New System.Drawing.Point(315, 139)
        Me.btnMark2.Name = "btnMark2"
        Me.btnMark2.Size = New System.Drawing.Size(20, 20)
        Me.btnMark2.TabIndex = 28
        Me.btnMark2.TabStop = False
        Me.btnMark2.Text = "2"
        Me.ToolTip1.SetToolTip(Me.btnMark2, "右クリック　しおり２の設定と消去" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "左クリック　しおり２へ移動／元の位置へ戻る")
        Me.btnMark2.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 3000
        Me.ToolTip1.InitialDelay = 0
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.UseFading = False
        '
        'btnExternal
        '
        Me.btnExternal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExternal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExternal.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExternal.Location = New System.Drawing.Point(372, 139)
        Me.btnExternal.Name = "btnExternal"
        Me.btnExternal.Size = New System.Drawing.Size(20, 20)
        Me.btnExternal.TabIndex = 38
        Me.btnExternal.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnExternal, "左クリック　外部プログラム起動" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック　外部プログラムの設定")
        Me.btnExternal.UseVisualStyleBackColor = False
        '
        'btnEnd
        '
        Me.btnEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEnd.BackgroundImage = My.Resources.Resources.button_end_white
        Me.btnEnd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEnd.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEnd.ForeColor = System.Drawing.Color.Gray
        Me.btnEnd.Location = New System.Drawing.Point(78, 139)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(20, 20)
        Me.btnEnd.TabIndex = 37
        Me.btnEnd.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnEnd, "最終ページへ移動／元に位置へ戻る")
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'btnFullScreenMode
        '
        Me.btnFullScreenMode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFullScreenMode.BackColor = System.Drawing.Color.White
        Me.btnFullScreenMode.BackgroundImage = My.Resources.Resources.button_full
        Me.btnFullScreenMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFullScreenMode.ForeColor = System.Drawing.Color.Gray
        Me.btnFullScreenMode.Location = New System.Drawing.Point(2, 139)
        Me.btnFullScreenMode.Name = "btnFullScreenMode"
        Me.btnFullScreenMode.Size = New System.Drawing.Size(20, 20)
        Me.btnFullScreenMode.TabIndex = 33
        Me.btnFullScreenMode.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnFullScreenMode, "全画面モード／通常モード")
        Me.btnFullScreenMode.UseVisualStyleBackColor = False
        '
        'btnTop
        '
        Me.btnTop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTop.BackgroundImage = My.Resources.Resources.button_top_white
        Me.btnTop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTop.Location = New System.Drawing.Point(277, 139)
        Me.btnTop.Name = "btnTop"
        Me.btnTop.Size = New System.Drawing.Size(20, 20)
        Me.btnTop.TabIndex = 39
        Me.btnTop.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnTop, "先頭ページへ移動／元の位置へ戻る")
        Me.btnTop.UseVisualStyleBackColor = True
        '
        'btnLupe
        '
        Me.btnLupe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLupe.BackgroundImage = My.Resources.Resources.button_lupe_off
        Me.btnLupe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLupe.Location = New System.Drawing.Point(40, 139)
        Me.btnLupe.Name = "btnLupe"
        Me.btnLupe.Size = New System.Drawing.Size(20, 20)
        Me.btnLupe.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.btnLupe, "ルーペ (拡大表示)")
        Me.btnLupe.UseVisualStyleBackColor = True
        '
        'btnContinueFile
        '
        Me.btnContinueFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnContinueFile.BackgroundImage = My.Resources.Resources.button_continue
        Me.btnContinueFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnContinueFile.Location = New System.Drawing.Point(59, 139)
        Me.btnContinueFile.Name = "btnContinueFile"
        Me.btnContinueFile.Size = New System.Drawing.Size(20, 20)
        Me.btnContinueFile.TabIndex = 42
        Me.btnContinueFile.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnContinueFile, "左クリック　続きのファイル" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック　履歴・お気に入り")
        Me.btnContinueFile.UseVisualStyleBackColor = True
        '
        'btnWpage
        '
        Me.btnWpage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnWpage.BackgroundImage = My.Resources.Resources.button_wpage
        Me.btnWpage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWpage.Location = New System.Drawing.Point(21, 139)
        Me.btnWpage.Name = "btnWpage"
        Me.btnWpage.Size = New System.Drawing.Size(20, 20)
        Me.btnWpage.TabIndex = 53
        Me.btnWpage.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnWpage, "見開き表示／単ページ表示")
        Me.btnWpage.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Location = New System.Drawing.Point(0, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox1.TabIndex = 36
        Me.PictureBox1.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.BackColor = System.Drawing.Color.White
        Me.PictureBox3.Location = New System.Drawing.Point(266, 136)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(10, 28)
        Me.PictureBox3.TabIndex = 23
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox4.BackColor = System.Drawing.Color.White
        Me.PictureBox4.Location = New System.Drawing.Point(98, 136)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(10, 25)
        Me.PictureBox4.TabIndex = 40
        Me.PictureBox4.TabStop = False
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog2"
        '
        'OpenFileDialog3
        '
        Me.OpenFileDialog3.FileName = "OpenFileDialog3"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "DraroDor"
        Me.NotifyIcon1.Visible = True
        '
        'OpenFileDialog4
        '
        Me.OpenFileDialog4.FileName = "OpenFileDialog4"
        '
        'btnDummy
        '
        Me.btnDummy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDummy.Location = New System.Drawing.Point(372, 139)
        Me.btnDummy.Name = "btnDummy"
        Me.btnDummy.Size = New System.Drawing.Size(20, 20)
        Me.btnDummy.TabIndex = 42
        Me.btnDummy.UseVisualStyleBackColor = True
        '
        'btnQuit
        '
        Me.btnQuit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnQuit.BackgroundImage = My.Resources.Resources.QuitButton
        Me.btnQuit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnQuit.Enabled = False
        Me.btnQuit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnQuit.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnQuit.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnQuit.Location = New System.Drawing.Point(351, 0)
        Me.btnQuit.Name = "btnQuit"
        Me.btnQuit.Size = New System.Drawing.Size(43, 30)
        Me.btnQuit.TabIndex = 48
        Me.btnQuit.UseVisualStyleBackColor = True
        '
        'btnMinimam
        '
        Me.btnMinimam.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMinimam.BackgroundImage = My.Resources.Resources.MinimamButton
        Me.btnMinimam.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMinimam.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMinimam.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMinimam.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnMinimam.Location = New System.Drawing.Point(245, 0)
        Me.btnMinimam.Name = "btnMinimam"
        Me.btnMinimam.Size = New System.Drawing.Size(43, 30)
        Me.btnMinimam.TabIndex = 49
        Me.btnMinimam.UseVisualStyleBackColor = True
        '
        'btnDummyButton
        '
        Me.btnDummyButton.BackgroundImage = My.Resources.Resources.dummyButton
        Me.btnDummyButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDummyButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDummyButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDummyButton.Location = New System.Drawing.Point(298, 0)
        Me.btnDummyButton.Name = "btnDummyButton"
        Me.btnDummyButton.Size = New System.Drawing.Size(43, 30)
        Me.btnDummyButton.TabIndex = 50
        Me.btnDummyButton.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Location = New System.Drawing.Point(127, 80)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(370, 28)
        Me.PictureBox2.TabIndex = 22
        Me.PictureBox2.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.White
        Me.PictureBox5.Location = New System.Drawing.Point(306, 114)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(60, 27)
        Me.PictureBox5.TabIndex = 43
        Me.PictureBox5.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Location = New System.Drawing.Point(106, 39)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(100, 50)
        Me.PictureBox7.TabIndex = 44
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.White
        Me.PictureBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox6.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(394, 161)
        Me.PictureBox6.TabIndex = 44
        Me.PictureBox6.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.Yellow
        Me.PictureBox8.Location = New System.Drawing.Point(241, 39)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(100, 50)
        Me.PictureBox8.TabIndex = 51
        Me.PictureBox8.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.Aqua
        Me.PictureBox9.Location = New System.Drawing.Point(266, 49)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(100, 50)
        Me.PictureBox9.TabIndex = 52
        Me.PictureBox9.TabStop = False
        '
        'btnSinglePageNext
        '
        Me.btnSinglePageNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.btnSinglePageNext.BackgroundImage = CType(resources.GetObject("btnSinglePageNext.BackgroundImage"), System.Drawing.Image)
        Me.btnSinglePageNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSinglePageNext.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.btnSinglePageNext.Location = New System.Drawing.Point(186, 24)
        Me.btnSinglePageNext.Name = "btnSinglePageNext"
        Me.btnSinglePageNext.Size = New System.Drawing.Size(30, 30)
        Me.btnSinglePageNext.TabIndex = 54
        Me.btnSinglePageNext.UseVisualStyleBackColor = False
        '
        'btnSinglePageBack
        '
        Me.btnSinglePageBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.btnSinglePageBack.BackgroundImage = CType(resources.GetObject("btnSinglePageBack.BackgroundImage"), System.Drawing.Image)
        Me.btnSinglePageBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSinglePageBack.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.btnSinglePageBack.Location = New System.Drawing.Point(222, 24)
        Me.btnSinglePageBack.Name = "btnSinglePageBack"
        Me.btnSinglePageBack.Size = New System.Drawing.Size(30, 30)
        Me.btnSinglePageBack.TabIndex = 55
        Me.btnSinglePageBack.UseVisualStyleBackColor = False
        '
        'pbxDrug
        '
        Me.pbxDrug.Image = My.Resources.Resources.drugButton
        Me.pbxDrug.Location = New System.Drawing.Point(334, 58)
        Me.pbxDrug.Name = "pbxDrug"
        Me.pbxDrug.Size = New System.Drawing.Size(39, 40)
        Me.pbxDrug.TabIndex = 56
        Me.pbxDrug.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(394, 161)
        Me.Controls.Add(Me.pbxDrug)
        Me.Controls.Add(Me.btnSinglePageBack)
        Me.Controls.Add(Me.btnSinglePageNext)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.btnDummyButton)
        Me.Controls.Add(Me.btnMinimam)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.btnQuit)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.btnLupe)
        Me.Controls.Add(Me.btnContinueFile)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.btnFullScreenMode)
        Me.Controls.Add(Me.TrackBar1)
        Me.Controls.Add(Me.btnMark1)
        Me.Controls.Add(Me.btnMark2)
        Me.Controls.Add(Me.btnMark3)
        Me.Controls.Add(Me.btnMark4)
        Me.Controls.Add(Me.btnExternal)
        Me.Controls.Add(Me.btnTop)
        Me.Controls.Add(Me.btnDummy)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.btnWpage)
        Me.Controls.Add(Me.PictureBox6)
        Me.ForeColor = System.Drawing.Color.Gray
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "DraroDor verX.XX"
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxDrug, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
