' Turns hover help on or off, in one call, across the main window and several helper windows,
' based on the shared toolTipFlag setting. When the flag is set, each listed button, picture box
' and check box gets a description through its form's ToolTip component, and each Form1 menu item
' gets a ToolTipText. When the flag is cleared, the same controls and items get empty text. The
' wording for btnTop and btnEnd also depends on touchPanelMode and TopEndFunction. These texts are
' assigned only here, so the routine must run again after any of those three flags changes.
Partial Module Module2

    ''' <summary>
    ''' Takes no arguments: all input comes from module-level flags, and it writes straight into
    ''' form members. Form1, Form4, Form18 and Form29 are reached through their default instances.
    ''' cForm5, cForm24 and cForm25 are dereferenced directly, so they must already refer to form
    ''' objects when this runs.
    ''' </summary>
    Public Sub setToolTip()              'ToolTip1.SetToolTip
        If toolTipFlag Then
            ' Each multi-line text joins its left-click and right-click descriptions with vbCrLf,
            ' so the tooltip shows one action per line.
            Form1.ToolTip1.SetToolTip(Form1.btnFullScreenMode, "左クリック　全画面モード／通常モード" & vbCrLf & "右クリック　タッチパネル対応設定")
            Form1.ToolTip1.SetToolTip(Form1.btnWpage, "左クリック　見開き表示／単ページ表示" & vbCrLf & "右クリック　ページデザイン")
            Form1.ToolTip1.SetToolTip(Form1.btnLupe, "ルーペ (拡大表示)")
            Form1.ToolTip1.SetToolTip(Form1.btnContinueFile, "左クリック　続きのファイル" & vbCrLf & "右クリック　履歴・お気に入り")
            ' The four bookmark buttons differ only in the bookmark number, so keep all four in
            ' step when the wording of one changes.
            Form1.ToolTip1.SetToolTip(Form1.btnMark1, "左クリック　しおり１へ移動／元に位置へ戻る" & vbCrLf & "右クリック　しおり１の設定と消去")
            Form1.ToolTip1.SetToolTip(Form1.btnMark2, "左クリック　しおり２へ移動／元に位置へ戻る" & vbCrLf & "右クリック　しおり２の設定と消去")
            Form1.ToolTip1.SetToolTip(Form1.btnMark3, "左クリック　しおり３へ移動／元に位置へ戻る" & vbCrLf & "右クリック　しおり３の設定と消去")
            Form1.ToolTip1.SetToolTip(Form1.btnMark4, "左クリック　しおり４へ移動／元に位置へ戻る" & vbCrLf & "右クリック　しおり４の設定と消去")
            Form1.ToolTip1.SetToolTip(Form1.btnExternal, "左クリック　外部プログラムの起動" & vbCrLf & "右クリック　外部プログラムの設定")
            Form1.ToolTip1.SetToolTip(Form1.btnSinglePageNext, "１ページだけ進む")
            Form1.ToolTip1.SetToolTip(Form1.btnSinglePageBack, "１ページだけ戻る")
            Form1.ToolTip1.SetToolTip(Form1.pbxDrug, "左右にドラッグして行数を変更")

            ' Chooses the wording for btnTop and btnEnd. Right-click means jumping to the first or
            ' last page only when both flags are True. Otherwise right-click runs the
            ' opposite-direction search, and the jump moves to the wheel click. For example,
            ' touchPanelMode True with TopEndFunction False falls to the Else branch and shows
            ' three lines.
            If touchPanelMode And TopEndFunction Then
                Form1.ToolTip1.SetToolTip(Form1.btnTop, "左クリック　後方検索" & vbCrLf & "右クリック　先頭ページへ移動／元の位置へ戻る")
                Form1.ToolTip1.SetToolTip(Form1.btnEnd, "左クリック　前方検索" & vbCrLf & "右クリック　最終ページへ移動／元に位置へ戻る")
            Else
                Form1.ToolTip1.SetToolTip(Form1.btnTop, "左クリック　後方検索" & vbCrLf & "右クリック　前方検索" & vbCrLf & "ホイールクリック　先頭ページへ移動／元の位置へ戻る")
                Form1.ToolTip1.SetToolTip(Form1.btnEnd, "左クリック　前方検索" & vbCrLf & "右クリック　後方検索" & vbCrLf & "ホイールクリック　最終ページへ移動／元に位置へ戻る")
            End If

            ' TrackBar1 is served by toolTipMsg rather than Form1.ToolTip1, so its text must be
            ' set and cleared through that component. vbTab keeps the three action descriptions
            ' lined up in a column.
            toolTipMsg.SetToolTip(Form1.TrackBar1, "左クリック" & vbTab & "　指定位置へ移動" & vbCrLf & "右クリック" & vbTab & "　元の位置へ戻る" & vbCrLf & "ホイールのクリック" & vbTab & "　常時表示 ON/OFF")
            ' Form4, Form18 and Form29 are used through their default instances. VB creates a
            ' default instance on first access, so this call can construct those forms even before
            ' they are shown.
            Form4.ToolTip1.SetToolTip(Form4.btnHome, "検索開始時の位置へ戻る")
            Form4.ToolTip1.SetToolTip(Form4.btnCopy, "選択した語句をクリップボードにコピー（検索はしません）")
            Form18.ToolTip1.SetToolTip(Form18.PictureBox1, "画像のクリックで前後の画像を連続表示")

            ' cForm24 and cForm25 give their btnSave the same save-and-reopen wording, and
            ' btnHomePage1 and btnHomePage2 likewise share one text.
            cForm24.ToolTip1.SetToolTip(cForm24.btnSave, "表示中のファイルを名前を付けて保存し、開き直す")
            cForm24.ToolTip1.SetToolTip(cForm24.btnDownload, "この図書カード内の作品ファイル（.zip）をダウンロードし表示")
            cForm25.ToolTip1.SetToolTip(cForm25.btnDeleteOne, "コンボボックスに表示されているURLを既読リストから消去")
            cForm25.ToolTip1.SetToolTip(cForm25.btnDeleteAll, "コンボボックスの既読リストから全URLを消去")
            cForm25.ToolTip1.SetToolTip(cForm25.btnHomePageOption, "ホームボタンにURLを設定")
            cForm25.ToolTip1.SetToolTip(cForm25.btnHomePage1, "設定したURLに移動")
            cForm25.ToolTip1.SetToolTip(cForm25.btnHomePage2, "設定したURLに移動")
            cForm25.ToolTip1.SetToolTip(cForm25.btnJump, "コンボボックスに表示されているURLに移動")
            cForm25.ToolTip1.SetToolTip(cForm25.btnSave, "表示中のファイルを名前を付けて保存し、開き直す")
            cForm25.ToolTip1.SetToolTip(cForm25.btnOpen, "このウインドウにあるページをダウンロードし表示")
            cForm25.ToolTip1.SetToolTip(cForm25.btnDeleteKaigyou, "［テキスト処理］を開き設定")
            Form29.ToolTip1.SetToolTip(Form29.pbxFontSizeUp, "主フォントサイズを＋１")
            Form29.ToolTip1.SetToolTip(Form29.pbxFontSizeDown, "主フォントサイズを－１")

            'メニュー
            Form1.URLを開くUToolStripMenuItem.ToolTipText = "指定したURLのページを表示"
            ' Menu items are ToolStripMenuItem objects, not controls, so they take their hint
            ' through the ToolTipText property instead of a ToolTip component.
            Form1.青空文庫インデックスIToolStripMenuItem.ToolTipText = "青空文庫サイトから直接ダウンロードして表示"
            Form1.新規OToolStripMenuItem.ToolTipText = "新規ファイルを選択し表示"
            Form1.再読込RToolStripMenuItem.ToolTipText = "表示中のファイルを読み込み直し、再表示"
            Form1.履歴RToolStripMenuItem.ToolTipText = "過去に表示したファイルの一覧から選択し表示"
            Form1.書庫内ファイルAToolStripMenuItem.ToolTipText = "参照中の書庫内の他のファイルを選択し表示"
            Form1.クリップボード読み込みCToolStripMenuItem.ToolTipText = "クリップボード内のテキストを表示"
            Form1.続きのファイルNToolStripMenuItem.ToolTipText = "次の（前の）連番のファイルを選択・表示"
            Form1.終了EToolStripMenuItem.ToolTipText = "DraroDorの終了"
            Form1.ページデザインPToolStripMenuItem1.ToolTipText = "行数、文字数、行間、フォントの種類・サイズ・色 などの設定"
            Form1.画面モード切替ToolStripMenuItem.ToolTipText = "全画面モード／通常モード の切り替え"
            Form1.見開き表示ToolStripMenuItem.ToolTipText = "見開き表示／単ページ表示 の切り替え"
            Form1.常時表示ONOFF全画面モード時ToolStripMenuItem.ToolTipText = "トラックバー・クイックボタン常時表示 の可否の切り替え"
            Form1.画像閲覧GToolStripMenuItem.ToolTipText = "参照フォルダ内（または書庫内）の画像ファイルを別ウインドウに表示"
            Form1.テキスト参照TToolStripMenuItem.ToolTipText = "参照フォルダ内（または書庫内）のテキストファイルを別ウインドウに表示"
            Form1.タスクトレイに入れるTToolStripMenuItem.ToolTipText = "DraroDorをタスクトレイ内に格納" & vbCrLf & "タスクトレイ内のアイコンのクリックで復帰"
            Form1.拡大表示ルーペLToolStripMenuItem.ToolTipText = "ルーペ（拡大表示）モードにする"
            Form1.機能設定SToolStripMenuItem.ToolTipText = "タッチパネル、ショートカットキー、フォント補正 などの設定"
            Form1.テキスト処理ToolStripMenuItem.ToolTipText = "青空文庫注記、禁則処理 などの設定"
            Form1.ToolStripMenuItem1.ToolTipText = "外部プログラムの設定と起動"
            Form1.ページ保存PToolStripMenuItem.ToolTipText = "表示ページを画像ファイルとして個別または一括保存"
            Form1.自動ページ行送りAToolStripMenuItem.ToolTipText = "一定時間間隔で自動的にページ/行送りする"
            Form1.設定保存SToolStripMenuItem1.ToolTipText = "ページデザイン・機能設定・テキスト処理・外部プログラム・ページ出力 の設定の保存"
            Form1.設定読み込みLToolStripMenuItem1.ToolTipText = "ページデザイン・機能設定・テキスト処理・外部プログラム・ページ出力 の設定の読み込み"

            ' The cForm5 check box is handled last, after the menus. Its text explains a marker
            ' shown beside fonts in that form rather than a click action.
            cForm5.ToolTip1.SetToolTip(cForm5.chkShowRecomendedOnly, "* > 付きフォントは自動補正が可能です")
        Else
            ' Clearing branch: every control given text above gets an empty string here, which
            ' leaves no hover text. Any control added to the first branch needs a matching line
            ' here, or its tip will stay visible after the flag is switched off.
            Form1.ToolTip1.SetToolTip(Form1.btnFullScreenMode, "")
            Form1.ToolTip1.SetToolTip(Form1.btnWpage, "")
            Form1.ToolTip1.SetToolTip(Form1.btnLupe, "")
            Form1.ToolTip1.SetToolTip(Form1.btnContinueFile, "")
            Form1.ToolTip1.SetToolTip(Form1.btnMark1, "")
            Form1.ToolTip1.SetToolTip(Form1.btnMark2, "")
            Form1.ToolTip1.SetToolTip(Form1.btnMark3, "")
            Form1.ToolTip1.SetToolTip(Form1.btnMark4, "")
            Form1.ToolTip1.SetToolTip(Form1.btnExternal, "")
            Form1.ToolTip1.SetToolTip(Form1.btnSinglePageNext, "")
            Form1.ToolTip1.SetToolTip(Form1.btnSinglePageBack, "")
            ' btnTop and btnEnd are cleared regardless of touchPanelMode and TopEndFunction,
            ' because whichever wording the inner If chose must go.
            Form1.ToolTip1.SetToolTip(Form1.btnTop, "")
            Form1.ToolTip1.SetToolTip(Form1.btnEnd, "")
            Form1.ToolTip1.SetToolTip(Form1.pbxDrug, "")

            ' Cleared through toolTipMsg, the same component that set it. Clearing it through
            ' Form1.ToolTip1 would leave the text in place.
            toolTipMsg.SetToolTip(Form1.TrackBar1, "")
            Form4.ToolTip1.SetToolTip(Form4.btnHome, "")
            Form4.ToolTip1.SetToolTip(Form4.btnCopy, "")
            Form18.ToolTip1.SetToolTip(Form18.PictureBox1, "")

            cForm24.ToolTip1.SetToolTip(cForm24.btnSave, "")
            cForm24.ToolTip1.SetToolTip(cForm24.btnDownload, "")
            cForm25.ToolTip1.SetToolTip(cForm25.btnDeleteOne, "")
            cForm25.ToolTip1.SetToolTip(cForm25.btnDeleteAll, "")
            cForm25.ToolTip1.SetToolTip(cForm25.btnHomePageOption, "")
            cForm25.ToolTip1.SetToolTip(cForm25.btnHomePage1, "")
            cForm25.ToolTip1.SetToolTip(cForm25.btnHomePage2, "")
            cForm25.ToolTip1.SetToolTip(cForm25.btnJump, "")
            cForm25.ToolTip1.SetToolTip(cForm25.btnSave, "")
            cForm25.ToolTip1.SetToolTip(cForm25.btnOpen, "")
            cForm25.ToolTip1.SetToolTip(cForm25.btnDeleteKaigyou, "")
            Form29.ToolTip1.SetToolTip(Form29.pbxFontSizeUp, "")
            Form29.ToolTip1.SetToolTip(Form29.pbxFontSizeDown, "")

            'メニュー
            Form1.URLを開くUToolStripMenuItem.ToolTipText = ""
            ' Menu items are blanked through ToolTipText, item for item with the list set in the
            ' first branch.
            Form1.青空文庫インデックスIToolStripMenuItem.ToolTipText = ""
            Form1.新規OToolStripMenuItem.ToolTipText = ""
            Form1.再読込RToolStripMenuItem.ToolTipText = ""
            Form1.履歴RToolStripMenuItem.ToolTipText = ""
            Form1.書庫内ファイルAToolStripMenuItem.ToolTipText = ""
            Form1.クリップボード読み込みCToolStripMenuItem.ToolTipText = ""
            Form1.続きのファイルNToolStripMenuItem.ToolTipText = ""
            Form1.終了EToolStripMenuItem.ToolTipText = ""
            Form1.ページデザインPToolStripMenuItem1.ToolTipText = ""
            Form1.画面モード切替ToolStripMenuItem.ToolTipText = ""
            Form1.見開き表示ToolStripMenuItem.ToolTipText = ""
            Form1.常時表示ONOFF全画面モード時ToolStripMenuItem.ToolTipText = ""
            Form1.画像閲覧GToolStripMenuItem.ToolTipText = ""
            Form1.テキスト参照TToolStripMenuItem.ToolTipText = ""
            Form1.タスクトレイに入れるTToolStripMenuItem.ToolTipText = ""
            Form1.拡大表示ルーペLToolStripMenuItem.ToolTipText = ""
            Form1.機能設定SToolStripMenuItem.ToolTipText = ""
            Form1.テキスト処理ToolStripMenuItem.ToolTipText = ""
            Form1.ToolStripMenuItem1.ToolTipText = ""
            Form1.ページ保存PToolStripMenuItem.ToolTipText = ""
            Form1.自動ページ行送りAToolStripMenuItem.ToolTipText = ""
            Form1.設定保存SToolStripMenuItem1.ToolTipText = ""
            Form1.設定読み込みLToolStripMenuItem1.ToolTipText = ""

            ' Last step of the clearing branch, matching the cForm5 line that ends the first
            ' branch.
            cForm5.ToolTip1.SetToolTip(cForm5.chkShowRecomendedOnly, "")
        End If
    End Sub

End Module
