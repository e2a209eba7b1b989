' Opens one of two settings windows: the general window cForm2 or the text-file window cform31.
' Both routines first pause auto-move and clear every other tool window away. They then copy the
' module-level setting values into the window's controls and set which controls are enabled from
' those values. Only then do they make Form1 the owner and show the window, so it appears already
' filled in. Apart from autoMoveEnabled and the *_last snapshot variables, nothing is written back
' to module state.
Partial Module Module2
    ''' <summary>
    ''' Loads the general settings into cForm2 and shows it non-modally; the routine returns as soon
    ''' as the window is shown, and nothing the user edits is read back here.
    ''' </summary>
    Sub callSetting()
        'Form2==============================================================
        autoMoveEnabled = False
        ' Auto-move is switched off before setAutoMovePauseButton runs, so that call already sees
        ' autoMoveEnabled as False while the settings window is open.
        Call Module20_諸機能実行.setAutoMovePauseButton()
        ' Both settings windows are hidden, including the one being opened, so only one of them is
        ' visible at a time. The c-prefixed forms are hidden, which keeps their instances and
        ' control values, while the remaining forms are closed.
        cForm2.Hide()
        cform31.Hide()
        Form3.Close()
        Form4.Close()
        cForm5.Hide()
        Form6.Close()
        Form7.Close()
        Form8.Close()
        Form9.Close()
        Form10.Close()
        Form11.Close()
        cForm12.Hide()
        Form14.Close()
        Form15.Close()
        Form17.Close()
        Form18.Close()
        Form19.Close()
        cForm20.Hide()
        Form21.Close()
        ' The extension strings go straight into the text boxes; no check is made here, so an
        ' empty setting shows an empty box.
        cForm2.txtTextExtension.Text = textExtension
        cForm2.txtHtmlExtension.Text = htmlExtension
        'ファイル名表示
        cForm2.rbnName1.Checked = xrbnName1
        cForm2.rbnName2.Checked = xrbnName2
        '文字サイズ
        cForm2.numFontSize.Value = xnumFontSize
        '標準キー
        cForm2.cmb0.Text = keyFunction(0)
        ' Together with cmb0 above, keyFunction(0) to keyFunction(47) map one-to-one onto cmb0 to
        ' cmb47, so keyFunction needs at least 48 entries; a shorter array raises
        ' IndexOutOfRangeException at the first missing index, and cForm2 is then never shown.
        cForm2.cmb1.Text = keyFunction(1)
        cForm2.cmb2.Text = keyFunction(2)
        cForm2.cmb3.Text = keyFunction(3)
        cForm2.cmb4.Text = keyFunction(4)
        cForm2.cmb5.Text = keyFunction(5)
        cForm2.cmb6.Text = keyFunction(6)
        cForm2.cmb7.Text = keyFunction(7)
        cForm2.cmb8.Text = keyFunction(8)
        cForm2.cmb9.Text = keyFunction(9)
        cForm2.cmb10.Text = keyFunction(10)
        cForm2.cmb11.Text = keyFunction(11)
        cForm2.cmb12.Text = keyFunction(12)
        cForm2.cmb13.Text = keyFunction(13)
        cForm2.cmb14.Text = keyFunction(14)
        cForm2.cmb15.Text = keyFunction(15)
        cForm2.cmb16.Text = keyFunction(16)
        cForm2.cmb17.Text = keyFunction(17)
        cForm2.cmb18.Text = keyFunction(18)
        cForm2.cmb19.Text = keyFunction(19)
        cForm2.cmb20.Text = keyFunction(20)
        cForm2.cmb21.Text = keyFunction(21)
        cForm2.cmb22.Text = keyFunction(22)
        cForm2.cmb23.Text = keyFunction(23)
        cForm2.cmb24.Text = keyFunction(24)
        cForm2.cmb25.Text = keyFunction(25)
        cForm2.cmb26.Text = keyFunction(26)
        cForm2.cmb27.Text = keyFunction(27)
        cForm2.cmb28.Text = keyFunction(28)
        cForm2.cmb29.Text = keyFunction(29)
        cForm2.cmb30.Text = keyFunction(30)
        cForm2.cmb31.Text = keyFunction(31)
        cForm2.cmb32.Text = keyFunction(32)
        cForm2.cmb33.Text = keyFunction(33)
        cForm2.cmb34.Text = keyFunction(34)
        cForm2.cmb35.Text = keyFunction(35)
        cForm2.cmb36.Text = keyFunction(36)
        cForm2.cmb37.Text = keyFunction(37)
        cForm2.cmb38.Text = keyFunction(38)
        cForm2.cmb39.Text = keyFunction(39)
        cForm2.cmb40.Text = keyFunction(40)
        cForm2.cmb41.Text = keyFunction(41)
        cForm2.cmb42.Text = keyFunction(42)
        cForm2.cmb43.Text = keyFunction(43)
        cForm2.cmb44.Text = keyFunction(44)
        cForm2.cmb45.Text = keyFunction(45)
        cForm2.cmb46.Text = keyFunction(46)
        cForm2.cmb47.Text = keyFunction(47)
        '連続読込み
        If autoContinue = False Then
            ' Two flags choose one of three radio buttons: autoContinue False gives rbnNo;
            ' otherwise folderOrArchive True gives rbnFolder and False gives rbnArchive. For
            ' example, autoContinue True with folderOrArchive False checks rbnArchive. All three
            ' are assigned in every branch, so no earlier state is left checked.
            cForm2.rbnNo.Checked = True
            cForm2.rbnFolder.Checked = False
            cForm2.rbnArchive.Checked = False
        Else
            If folderOrArchive = True Then
                'フォルダ
                cForm2.rbnNo.Checked = False
                cForm2.rbnFolder.Checked = True
                cForm2.rbnArchive.Checked = False
            Else
                'アーカイブ
                cForm2.rbnNo.Checked = False
                cForm2.rbnFolder.Checked = False
                cForm2.rbnArchive.Checked = True
            End If
        End If
        '常に最前面に表示
        cForm2.chkTopMostFlag.Checked = topMostFlag
        '更新チェック
        cForm2.chkCheckUpdate.Checked = checkUpdate
        ' updateManual and updateAuto are copied as they are, with no check that exactly one of
        ' them is True.
        cForm2.rbnUpdateManual.Checked = updateManual
        cForm2.rbnUpdateAuto.Checked = updateAuto
        '自動更新チェックが外れているとき、更新手動/自動の選択肢をグレーアウトする
        If cForm2.chkCheckUpdate.Checked = True Then
            ' The enabled state is taken from the checkbox just filled from checkUpdate. When it
            ' is unchecked, both choices are greyed out but keep their loaded Checked values.
            cForm2.rbnUpdateManual.Enabled = True
            cForm2.rbnUpdateAuto.Enabled = True
        Else
            cForm2.rbnUpdateManual.Enabled = False
            cForm2.rbnUpdateAuto.Enabled = False
        End If
        'タッチパネルモード使用
        cForm2.chkTouchPanelMode.Checked = touchPanelMode
        '右側クリックで戻る
        cForm2.chkRightSideBack.Checked = rightSideBack
        '左クリックで注記表示
        cForm2.chkLeftClickChuuki.Checked = leftClickChuuki
        'タッチパネルモード 画面左上のクリックで、メニューバーを表示
        cForm2.chkClickMenuAndBar.Checked = clickMenuAndBar
        'マウスポインタを隠す
        cForm2.chkMousePointerInvisible.Checked = mousePointerInvisible
        'タッチパネルモード使用
        If cForm2.chkTouchPanelMode.Checked = True Then
            ' The touch-panel group is enabled only when the touch-panel checkbox, just loaded
            ' from touchPanelMode, is checked; the values inside it are loaded either way.
            cForm2.grpTouchPanelMode.Enabled = True
        Else
            cForm2.grpTouchPanelMode.Enabled = False
        End If
        'ツールチップ表示
        cForm2.chkShowToolTips.Checked = toolTipFlag
        'ホイール1回で送る行数/ページ数
        'tachiyomiFlagはtachiyomiのために使用している内部的なフラグなので、さわらない
        'wheelFunctionLine（ホイール行数/ページ数のorigin）が真のときには、
        '行ラジオボタンに真を入れる
        If wheelFunctionLine = True Then
            ' Both wheel buttons are set explicitly in each branch, so exactly one ends up checked
            ' whatever the form showed before.
            cForm2.rbnWheelLine.Checked = True
            cForm2.rbnWheelPage.Checked = False
        Else
            cForm2.rbnWheelLine.Checked = False
            cForm2.rbnWheelPage.Checked = True
        End If
        'カーソルの自動消去
        If cursorAutoHide = True Then
            ' As with the wheel buttons, each branch sets both auto-hide buttons, so exactly one
            ' of them is checked.
            cForm2.rbnAutoHideOn.Checked = True
            cForm2.rbnAutoHideOff.Checked = False
        Else
            cForm2.rbnAutoHideOn.Checked = False
            cForm2.rbnAutoHideOff.Checked = True
        End If
        '校正モード
        cForm2.chkProofreadingMode.Checked = proofreadingMode
        '●色指定
        cForm2.lblHankakuColor.BackColor = Color.FromArgb(255, hankakuColor_R, hankakuColor_G, hankakuColor_B)
        ' Together with the BackColor line above, each colour label gets the same fully opaque
        ' colour for back and fore, so any label text blends into the swatch. Color.FromArgb
        ' throws ArgumentException if any R, G or B value lies outside 0 to 255.
        cForm2.lblHankakuColor.ForeColor = Color.FromArgb(255, hankakuColor_R, hankakuColor_G, hankakuColor_B)
        cForm2.lblKatakanaColor.BackColor = Color.FromArgb(255, katakanaColor_R, katakanaColor_G, katakanaColor_B)
        cForm2.lblKatakanaColor.ForeColor = Color.FromArgb(255, katakanaColor_R, katakanaColor_G, katakanaColor_B)
        cForm2.lblDainisuijunColor.BackColor = Color.FromArgb(255, dainisuijunColor_R, dainisuijunColor_G, dainisuijunColor_B)
        cForm2.lblDainisuijunColor.ForeColor = Color.FromArgb(255, dainisuijunColor_R, dainisuijunColor_G, dainisuijunColor_B)
        cForm2.lblTextGroup1Color.BackColor = Color.FromArgb(255, textGroup1Color_R, textGroup1Color_G, textGroup1Color_B)
        cForm2.lblTextGroup1Color.ForeColor = Color.FromArgb(255, textGroup1Color_R, textGroup1Color_G, textGroup1Color_B)
        cForm2.lblTextGroup2Color.BackColor = Color.FromArgb(255, textGroup2Color_R, textGroup2Color_G, textGroup2Color_B)
        cForm2.lblTextGroup2Color.ForeColor = Color.FromArgb(255, textGroup2Color_R, textGroup2Color_G, textGroup2Color_B)
        cForm2.lblKogakikanaColor.BackColor = Color.FromArgb(255, kogakikanaColor_R, kogakikanaColor_G, kogakikanaColor_B)
        cForm2.lblKogakikanaColor.ForeColor = Color.FromArgb(255, kogakikanaColor_R, kogakikanaColor_G, kogakikanaColor_B)
        cForm2.lblGaijiColor.BackColor = Color.FromArgb(255, gaijiColor_R, gaijiColor_G, gaijiColor_B)
        cForm2.lblGaijiColor.ForeColor = Color.FromArgb(255, gaijiColor_R, gaijiColor_G, gaijiColor_B)
        '-----------------------------------------
        cForm2.txtTextGroup1.Text = textGroup1
        cForm2.txtTextGroup2.Text = textGroup2
        ' Owning cForm2 keeps it above Form1 and ties it to Form1's minimise and close. This is
        ' done just before Show, once every control is filled.
        Form1.AddOwnedForm(cForm2)
        cForm2.Show()
    End Sub

    ''' <summary>
    ''' Loads the text-file settings into cform31 and shows it non-modally. It starts with the same
    ''' pause-and-clear sequence as callSetting, so opening either settings window leaves the other
    ''' one hidden.
    ''' </summary>
    Sub callSettingText()

        'Form31(txt)            テキストファイル用設定==========================================
        autoMoveEnabled = False
        ' Auto-move is disabled before the button update, exactly as in callSetting.
        Call Module20_諸機能実行.setAutoMovePauseButton()
        cForm2.Hide()
        cform31.Hide()
        Form3.Close()
        Form4.Close()
        cForm5.Hide()
        Form6.Close()
        Form7.Close()
        Form8.Close()
        Form9.Close()
        Form10.Close()
        Form11.Close()
        cForm12.Hide()
        Form14.Close()
        Form15.Close()
        Form17.Close()
        Form18.Close()
        Form19.Close()
        cForm20.Hide()
        Form21.Close()
        '行頭禁則文字
        cform31.txtGyoutouKinsokuCharacters.Text = gyoutouKinsokuCharacters
        '行頭禁則文字2
        cform31.txtGyoutouKinsokuCharacters2.Text = gyoutouKinsokuCharacters2
        '行末禁則文字
        cform31.txtGyoumatsuKinsokuCharacters.Text = gyoumatsuKinsokuCharacters
        '　折り返さない文字列
        cform31.txtNoOrikaeshiCharacters.Text = NoOrikaeshiCharacters

        '　連結禁止文字列
        cform31.txtNoJoinCharacters.Text = NoJoinCharacters
        '　禁則/行頭を追い込む
        cform31.chkKinsoku.Checked = xchkKinsoku
        '行頭禁則2
        cform31.chkGyoutouKinsoku2.Checked = xchkGyoutouKinsoku2
        ' The second line-start rule and GroupBox11 are usable only when chkKinsoku is checked.
        ' Their values are still loaded when they are disabled, so re-checking chkKinsoku brings
        ' back the stored settings.
        If cform31.chkKinsoku.Checked = True Then
            '禁則/行頭を追い込むが有効の場合
            cform31.chkGyoutouKinsoku2.Enabled = True
            cform31.GroupBox11.Enabled = True
        Else
            '禁則/行頭を追い込むが無効の場合
            cform31.chkGyoutouKinsoku2.Enabled = False
            cform31.GroupBox11.Enabled = False
        End If
        '縦中横を入れる字数
        cform31.numTatechuuyokoMax.Value = tatechuuyokoMax
        '半角→全角
        cform31.chkReplaceHanToZen.Checked = replaceHanToZen
        '縦中横(数字1,2桁)
        cform31.chkTateChuuYokoNum.Checked = xchkTateChuuYokoNum
        '縦中横(数字・アルファベット)
        cform31.chkTateChuuYokoQandE.Checked = xchkTateChuuYokoQandE
        '縦中横(S)
        cform31.chkTateChuuYokoS.Checked = xchkTateChuuYokoS
        '縦中横(濁点)
        cform31.chkTateChuuYokoDakuten.Checked = xchkTateChuuYokoDakuten
        '置き換え１
        cform31.chkReplace1.Checked = xchkReplace1
        '置き換え２
        cform31.chkReplace2.Checked = xchkReplace2
        '置き換え３
        cform31.chkReplace3.Checked = xchkReplace3
        '置き換え４
        cform31.chkReplace4.Checked = xchkReplace4
        '置き換え５
        cform31.chkReplace5.Checked = xchkReplace5
        '数字・ローマ字
        cform31.chkCReplaceQandE.Checked = xchkCReplaceQandE
        '外字リストの文字
        cform31.chkCReplaceGaijiList.Checked = xchkCReplaceGaijiList
        '数字二桁
        cform31.chkCReplaceNum.Checked = xchkCReplaceNum
        '結合文字式・ハット記号
        cform31.chkCReplaceDakuten.Checked = xchkCReplaceDakuten
        'Unicode
        cform31.chkCReplaceUnicode.Checked = xchkCReplaceUnicode
        '面区点
        cform31.chkCReplaceMenkuten.Checked = xchkCReplaceMenkuten
        '小書き
        cform31.chkCReplaceKogaki.Checked = xchkCReplaceKogaki
        '括弧前後
        cform31.chkCReplaceKakko.Checked = xchkCReplaceKakko
        '　くずし字
        cform31.chkKuzushiji.Checked = xchkKuzushiji
        'スペースの注記
        cform31.chkShowSpace.Checked = showSpace
        'KEの置き換え
        cform31.chkReplaceKE.Checked = replaceKE
        'ルビのシフト
        cform31.chkRubyShift.Checked = rubyShift
        'アクセント分解
        cform31.chkDoAccent.Checked = doAccent
        '終わりの括弧をルビの前に追い込む
        cform31.chkKakkoShift.Checked = kakkoShift
        '割り注を括弧に変換する
        cform31.chkWarichuuKakkoFlag.Checked = warichuuKakkoFlag
        '　割り注を括弧に変換に使う文字列
        cform31.txtWarichuuKakkoChr.Text = warichuuKakkoChr
        '　小さめの文字を括弧に変換する
        cform31.chkChiisaimojiKakkoFlag.Checked = chiisaimojiKakkoFlag
        '　小さめの文字を括弧に変換に使う文字列
        cform31.txtChiisaimojiKakkoChr.Text = chiisaimojiKakkoChr
        '　青空文庫形式の処理を行わない
        cform31.chkNonAozora.Checked = nonAozora
        ' The label only shows its notice while the non-Aozora option is on, and is emptied
        ' otherwise, so it always matches the checkbox just loaded.
        If cform31.chkNonAozora.Checked = False Then
            cform31.lblNonAozora.Text = ""
        Else
            cform31.lblNonAozora.Text = "青空文庫形式の処理を行いません"
        End If
        '　置換文字列１を使う
        cform31.chkReplFlag1.Checked = replFlag1
        '　置換文字列１
        cform31.txtReplStringBefore1.Text = replStringBefore1
        '　置換後の文字列１
        cform31.txtReplStringAfter1.Text = replStringAfter1
        '　置換文字列２を使う
        cform31.chkReplFlag2.Checked = replFlag2
        '　置換文字列２
        cform31.txtReplStringBefore2.Text = replStringBefore2
        '　置換後の文字列２
        cform31.txtReplStringAfter2.Text = replStringAfter2
        '　置換文字列３を使う
        cform31.chkReplFlag3.Checked = replFlag3
        '　置換文字列３
        cform31.txtReplStringBefore3.Text = replStringBefore3
        '　置換後の文字列３
        cform31.txtReplStringAfter3.Text = replStringAfter3
        '　置換文字列４を使う
        cform31.chkReplFlag4.Checked = replFlag4
        '　置換文字列４
        cform31.txtReplStringBefore4.Text = replStringBefore4
        '　置換後の文字列４
        cform31.txtReplStringAfter4.Text = replStringAfter4
        '　置換文字列５を使う
        cform31.chkReplFlag5.Checked = replFlag5
        '　置換文字列５
        cform31.txtReplStringBefore5.Text = replStringBefore5
        '　置換後の文字列５
        cform31.txtReplStringAfter5.Text = replStringAfter5
        '　置換文字列６を使う
        cform31.chkReplFlag6.Checked = replFlag6
        '　置換文字列６
        cform31.txtReplStringBefore6.Text = replStringBefore6
        '　置換後の文字列６
        cform31.txtReplStringAfter6.Text = replStringAfter6
        '　置換文字列７を使う
        cform31.chkReplFlag7.Checked = replFlag7
        '　置換文字列７
        cform31.txtReplStringBefore7.Text = replStringBefore7
        '　置換後の文字列７
        cform31.txtReplStringAfter7.Text = replStringAfter7
        '　置換文字列８を使う
        cform31.chkReplFlag8.Checked = replFlag8
        '　置換文字列８
        cform31.txtReplStringBefore8.Text = replStringBefore8
        '　置換後の文字列８
        cform31.txtReplStringAfter8.Text = replStringAfter8
        '　置換文字列９を使う
        cform31.chkReplFlag9.Checked = replFlag9
        '　置換文字列９
        cform31.txtReplStringBefore9.Text = replStringBefore9
        '　置換後の文字列９
        cform31.txtReplStringAfter9.Text = replStringAfter9
        '　置換文字列10を使う
        cform31.chkReplFlag10.Checked = replFlag10
        '　置換文字列10
        cform31.txtReplStringBefore10.Text = replStringBefore10
        '　置換後の文字列10
        cform31.txtReplStringAfter10.Text = replStringAfter10
        '　ルビを括弧で囲む
        cform31.chkKakkoRuby.Checked = kakkoRuby
        '●仕切り線
        cform31.chkShikirisen.Checked = xchkShikirisen
        ' The no-wrap text box and its two labels follow the shikirisen checkbox rather than any
        ' flag of their own. Their text is loaded above in every case, even when they end up
        ' disabled.
        If cform31.chkShikirisen.Checked = True Then
            '●仕切り線が有効の場合
            cform31.txtNoOrikaeshiCharacters.Enabled = True
            cform31.Label11.Enabled = True
            cform31.Label21.Enabled = True
        Else
            '●仕切り線が無効の場合
            cform31.txtNoOrikaeshiCharacters.Enabled = False
            cform31.Label11.Enabled = False
            cform31.Label21.Enabled = False
        End If
        '■ルビの空白を詰める
        cform31.chkRemoveRubySpace.Checked = xchkRemoveRubySpace
        '●クリップボードへの連結文字コード
        cform31.chkClipJoinFlag.Checked = xchkClipJoinFlag
        '●クリップボードに入れるときに単語の途中で改行する
        cform31.chkWordWrap.Checked = xchkWordWrap
        '●文字サイズの注記を使わない
        cform31.chkNoFontSizeChuuki.Checked = xchkNoFontSizeChuuki
        'xchkClipJoinFlagの変更前の値
        xchkClipJoinFlag_last = xchkClipJoinFlag
        ' The no-join text box and its labels are enabled only while chkClipJoinFlag is checked.
        ' This runs after xchkClipJoinFlag_last is recorded, so the snapshot holds the value as
        ' loaded.
        If cform31.chkClipJoinFlag.Checked = True Then
            '●クリップボードへの連結文字コードが有効の場合
            cform31.txtNoJoinCharacters.Enabled = True
            cform31.Label12.Enabled = True
            cform31.Label13.Enabled = True
        Else
            '●クリップボードへの連結文字コードが無効の場合
            cform31.txtNoJoinCharacters.Enabled = False
            cform31.Label12.Enabled = False
            cform31.Label13.Enabled = False
        End If
        '改ページのみを処理
        cform31.chkKaiPageOnly.Checked = kaiPageOnly
        xchkPREflag_last = xchkClipJoinFlag
        ' NoJoinCharacters_last records the no-join string exactly as shown when the window opens,
        ' giving a baseline for later comparison alongside the flag snapshot recorded above.
        NoJoinCharacters_last = NoJoinCharacters

        ' gaijiList is kept tab-separated, and each tab becomes a line break so that every entry
        ' sits on its own line in the text box. For example, A, tab, B becomes two lines, A and B.
        ' An empty list gives an empty box, and the reverse conversion is not done here.
        cform31.txtGaijiList.Text = Replace(gaijiList, vbTab, vbCrLf)
        ' This runs only after every checkbox and text box is filled, so whatever enabled states
        ' it sets are based on the loaded values rather than on what the form held before.
        cform31.enabledDisabledKinsoku()
        ' Form1 becomes the owner just before Show, so cform31 stays above the main window and
        ' closes with it. Show is non-modal, so callSettingText returns at once.
        Form1.AddOwnedForm(cform31)
        cform31.Show()
    End Sub
End Module
