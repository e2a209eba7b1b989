' Applies the current settings to the program's running state and forms. It starts with layout
' values scaled from mainFontSize, then sets the auto-move timer, the mark buttons and the slider.
' It then refills the key-choice combo boxes on cForm2, the installed-font lists on cForm5 and the
' command rows on cForm12, and copies the remaining flags and strings into their check boxes,
' radio buttons and text boxes. Everything is read from and written to shared module and form
' state, so the forms show whatever those globals hold at call time. mode only decides whether
' resetShiori runs, and the last step is wWritePage(0).
Imports DraroDor.Form1

Partial Module Module2
    ''' <summary>
    ''' A mode of 0 is the only value that triggers resetShiori; every other step runs the same for
    ''' any mode.
    ''' </summary>
    Public Sub firstSetting(ByVal mode As Integer)
        ' The ruby size is converted with CDec, so fractions are kept: a mainFontSize of 25 with
        ' rubyFontSizePercentage 50 gives 12.5.
        rubyFontSize = CDec(mainFontSize * rubyFontSizePercentage / 100)

        ' Each spacing and margin is mainFontSize scaled by its percentage and rounded to an
        ' Integer. Convert.ToInt32 rounds halves to the even value, so 25 at 10% gives 2.5 and
        ' becomes 2, while 20 at 50% gives exactly 10.
        lineSpace = Convert.ToInt32(mainFontSize * lineSpacePercentage / 100)
        characterSpace = Convert.ToInt32(mainFontSize * characterSpacePercentage / 100)
        endMargin = Convert.ToInt32(mainFontSize * endMarginPercentage / 100)
        leftMargin = Convert.ToInt32(mainFontSize * leftMarginPercentage / 100)
        topMargin = Convert.ToInt32(mainFontSize * topMarginPercentage / 100)

        ' autoMoveInterval counts tenths of a second, so 5 becomes 500 ms. A product below 1 would
        ' make the Windows Forms timer reject the value with an exception.
        Form1.Timer2.Interval = autoMoveInterval * 100

        ' Or evaluates both isVista and isXP. When either is true the mark captions use full-width
        ' digits; otherwise they use ASCII digits.
        If isVista() Or isXP() Then
            cMark1 = "１"
            cMark2 = "２"
            cMark3 = "３"
            cMark4 = "４"
        Else
            cMark1 = "1"
            cMark2 = "2"
            cMark3 = "3"
            cMark4 = "4"
        End If

        ' The four mark buttons show whichever digit set was chosen above.
        Form1.btnMark1.Text = cMark1
        Form1.btnMark2.Text = cMark2
        Form1.btnMark3.Text = cMark3
        Form1.btnMark4.Text = cMark4

        Form1.TrackBar1.Height = 10
        ' After its height is fixed at 10, the slider is placed at its maximum position.
        Form1.TrackBar1.Value = Form1.TrackBar1.Maximum

        ' Only mode 0 calls resetShiori, so any other mode keeps that state as it was.
        If mode = 0 Then
            resetShiori()
        End If

        ' There are 45 unmodified entries, the first being the no-key choice, followed by the same
        ' 44 keys under Shift, Ctrl and Alt in turn. That makes 177 names, at indices 0 to 176. A
        ' name's position here is its index in every combo box, so inserting or reordering entries
        ' shifts every index after it.
        Dim cItems() As Object =
                   {"(なし)", "Space", "Enter",
                   "Back", "Escape", "Right", "Left", "Up", "Down",
                   "PgUp", "PgDw", "Home", "End",
                   "F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "F10", "F11", "F12",
                   "D1", "D2", "D3", "D4", "D5", "D6", "D7", "D8", "D9", "D0",
                   "NumPad1", "NumPad2", "NumPad3", "NumPad4", "NumPad5", "NumPad6", "NumPad7", "NumPad8", "NumPad9", "NumPad0",
                   "Shift+Space", "Shift+Enter",
                   "Shift+Back", "Shift+Escape", "Shift+Right", "Shift+Left", "Shift+Up", "Shift+Down",
                   "Shift+PgUp", "Shift+PgDw", "Shift+Home", "Shift+End",
                   "Shift+F1", "Shift+F2", "Shift+F3", "Shift+F4", "Shift+F5", "Shift+F6", "Shift+F7", "Shift+F8", "Shift+F9", "Shift+F10", "Shift+F11", "Shift+F12",
                   "Shift+D1", "Shift+D2", "Shift+D3", "Shift+D4", "Shift+D5", "Shift+D6", "Shift+D7", "Shift+D8", "Shift+D9", "Shift+D0",
                   "Shift+NumPad1", "Shift+NumPad2", "Shift+NumPad3", "Shift+NumPad4", "Shift+NumPad5", "Shift+NumPad6", "Shift+NumPad7", "Shift+NumPad8", "Shift+NumPad9", "Shift+NumPad0",
                   "Ctrl+Space", "Ctrl+Enter",
                   "Ctrl+Back", "Ctrl+Escape", "Ctrl+Right", "Ctrl+Left", "Ctrl+Up", "Ctrl+Down",
                  "Ctrl+PgUp", "Ctrl+PgDw", "Ctrl+Home", "Ctrl+End",
                  "Ctrl+F1", "Ctrl+F2", "Ctrl+F3", "Ctrl+F4", "Ctrl+F5", "Ctrl+F6", "Ctrl+F7", "Ctrl+F8", "Ctrl+F9", "Ctrl+F10", "Ctrl+F11", "Ctrl+F12",
                  "Ctrl+D1", "Ctrl+D2", "Ctrl+D3", "Ctrl+D4", "Ctrl+D5", "Ctrl+D6", "Ctrl+D7", "Ctrl+D8", "Ctrl+D9", "Ctrl+D0",
                  "Ctrl+NumPad1", "Ctrl+NumPad2", "Ctrl+NumPad3", "Ctrl+NumPad4", "Ctrl+NumPad5", "Ctrl+NumPad6", "Ctrl+NumPad7", "Ctrl+NumPad8", "Ctrl+NumPad9", "Ctrl+NumPad0",
                  "Alt+Space", "Alt+Enter",
                  "Alt+Back", "Alt+Escape", "Alt+Right", "Alt+Left", "Alt+Up", "Alt+Down",
                  "Alt+PgUp", "Alt+PgDw", "Alt+Home", "Alt+End",
                  "Alt+F1", "Alt+F2", "Alt+F3", "Alt+F4", "Alt+F5", "Alt+F6", "Alt+F7", "Alt+F8", "Alt+F9", "Alt+F10", "Alt+F11", "Alt+F12",
                  "Alt+D1", "Alt+D2", "Alt+D3", "Alt+D4", "Alt+D5", "Alt+D6", "Alt+D7", "Alt+D8", "Alt+D9", "Alt+D0",
                  "Alt+NumPad1", "Alt+NumPad2", "Alt+NumPad3", "Alt+NumPad4", "Alt+NumPad5", "Alt+NumPad6", "Alt+NumPad7", "Alt+NumPad8", "Alt+NumPad9", "Alt+NumPad0"}



        ' Each of the 48 combo boxes, cmb0 to cmb47, is cleared before refilling, so repeated
        ' calls do not pile up duplicates. The loop bound 176 must stay equal to the last index of
        ' cItems.
        cForm2.cmb0.Items.Clear()
        For i = 0 To 176
            cForm2.cmb0.Items.Add(cItems(i))
        Next
        cForm2.cmb1.Items.Clear()
        For i = 0 To 176
            cForm2.cmb1.Items.Add(cItems(i))
        Next
        cForm2.cmb2.Items.Clear()
        For i = 0 To 176
            cForm2.cmb2.Items.Add(cItems(i))
        Next
        cForm2.cmb3.Items.Clear()
        For i = 0 To 176
            cForm2.cmb3.Items.Add(cItems(i))
        Next
        cForm2.cmb4.Items.Clear()
        For i = 0 To 176
            cForm2.cmb4.Items.Add(cItems(i))
        Next
        cForm2.cmb5.Items.Clear()
        For i = 0 To 176
            cForm2.cmb5.Items.Add(cItems(i))
        Next
        cForm2.cmb6.Items.Clear()
        For i = 0 To 176
            cForm2.cmb6.Items.Add(cItems(i))
        Next
        cForm2.cmb7.Items.Clear()
        For i = 0 To 176
            cForm2.cmb7.Items.Add(cItems(i))
        Next
        cForm2.cmb8.Items.Clear()
        For i = 0 To 176
            cForm2.cmb8.Items.Add(cItems(i))
        Next
        cForm2.cmb9.Items.Clear()
        For i = 0 To 176
            cForm2.cmb9.Items.Add(cItems(i))
        Next
        cForm2.cmb10.Items.Clear()
        For i = 0 To 176
            cForm2.cmb10.Items.Add(cItems(i))
        Next
        cForm2.cmb11.Items.Clear()
        For i = 0 To 176
            cForm2.cmb11.Items.Add(cItems(i))
        Next
        cForm2.cmb12.Items.Clear()
        For i = 0 To 176
            cForm2.cmb12.Items.Add(cItems(i))
        Next
        cForm2.cmb13.Items.Clear()
        For i = 0 To 176
            cForm2.cmb13.Items.Add(cItems(i))
        Next
        cForm2.cmb14.Items.Clear()
        For i = 0 To 176
            cForm2.cmb14.Items.Add(cItems(i))
        Next
        cForm2.cmb15.Items.Clear()
        For i = 0 To 176
            cForm2.cmb15.Items.Add(cItems(i))
        Next
        cForm2.cmb16.Items.Clear()
        For i = 0 To 176
            cForm2.cmb16.Items.Add(cItems(i))
        Next
        cForm2.cmb17.Items.Clear()
        For i = 0 To 176
            cForm2.cmb17.Items.Add(cItems(i))
        Next
        cForm2.cmb18.Items.Clear()
        For i = 0 To 176
            cForm2.cmb18.Items.Add(cItems(i))
        Next
        cForm2.cmb19.Items.Clear()
        For i = 0 To 176
            cForm2.cmb19.Items.Add(cItems(i))
        Next
        cForm2.cmb20.Items.Clear()
        For i = 0 To 176
            cForm2.cmb20.Items.Add(cItems(i))
        Next
        cForm2.cmb21.Items.Clear()
        For i = 0 To 176
            cForm2.cmb21.Items.Add(cItems(i))
        Next
        cForm2.cmb22.Items.Clear()
        For i = 0 To 176
            cForm2.cmb22.Items.Add(cItems(i))
        Next
        cForm2.cmb23.Items.Clear()
        For i = 0 To 176
            cForm2.cmb23.Items.Add(cItems(i))
        Next
        cForm2.cmb24.Items.Clear()
        For i = 0 To 176
            cForm2.cmb24.Items.Add(cItems(i))
        Next
        cForm2.cmb25.Items.Clear()
        For i = 0 To 176
            cForm2.cmb25.Items.Add(cItems(i))
        Next
        cForm2.cmb26.Items.Clear()
        For i = 0 To 176
            cForm2.cmb26.Items.Add(cItems(i))
        Next
        cForm2.cmb27.Items.Clear()
        For i = 0 To 176
            cForm2.cmb27.Items.Add(cItems(i))
        Next
        cForm2.cmb28.Items.Clear()
        For i = 0 To 176
            cForm2.cmb28.Items.Add(cItems(i))
        Next
        cForm2.cmb29.Items.Clear()
        For i = 0 To 176
            cForm2.cmb29.Items.Add(cItems(i))
        Next
        cForm2.cmb30.Items.Clear()
        For i = 0 To 176
            cForm2.cmb30.Items.Add(cItems(i))
        Next
        cForm2.cmb31.Items.Clear()
        For i = 0 To 176
            cForm2.cmb31.Items.Add(cItems(i))
        Next
        cForm2.cmb32.Items.Clear()
        For i = 0 To 176
            cForm2.cmb32.Items.Add(cItems(i))
        Next
        cForm2.cmb33.Items.Clear()
        For i = 0 To 176
            cForm2.cmb33.Items.Add(cItems(i))
        Next
        cForm2.cmb34.Items.Clear()
        For i = 0 To 176
            cForm2.cmb34.Items.Add(cItems(i))
        Next
        cForm2.cmb35.Items.Clear()
        For i = 0 To 176
            cForm2.cmb35.Items.Add(cItems(i))
        Next
        cForm2.cmb36.Items.Clear()
        For i = 0 To 176
            cForm2.cmb36.Items.Add(cItems(i))
        Next
        cForm2.cmb37.Items.Clear()
        For i = 0 To 176
            cForm2.cmb37.Items.Add(cItems(i))
        Next
        cForm2.cmb38.Items.Clear()
        For i = 0 To 176
            cForm2.cmb38.Items.Add(cItems(i))
        Next
        cForm2.cmb39.Items.Clear()
        For i = 0 To 176
            cForm2.cmb39.Items.Add(cItems(i))
        Next
        cForm2.cmb40.Items.Clear()
        For i = 0 To 176
            cForm2.cmb40.Items.Add(cItems(i))
        Next
        cForm2.cmb41.Items.Clear()
        For i = 0 To 176
            cForm2.cmb41.Items.Add(cItems(i))
        Next
        cForm2.cmb42.Items.Clear()
        For i = 0 To 176
            cForm2.cmb42.Items.Add(cItems(i))
        Next
        cForm2.cmb43.Items.Clear()
        For i = 0 To 176
            cForm2.cmb43.Items.Add(cItems(i))
        Next
        cForm2.cmb44.Items.Clear()
        For i = 0 To 176
            cForm2.cmb44.Items.Add(cItems(i))
        Next
        cForm2.cmb45.Items.Clear()
        For i = 0 To 176
            cForm2.cmb45.Items.Add(cItems(i))
        Next
        cForm2.cmb46.Items.Clear()
        For i = 0 To 176
            cForm2.cmb46.Items.Add(cItems(i))
        Next
        cForm2.cmb47.Items.Clear()
        For i = 0 To 176
            cForm2.cmb47.Items.Add(cItems(i))
        Next

        cForm2.chkShowToolTips.Checked = toolTipFlag
        setToolTip()

        ' Both radio buttons of each pair are set explicitly, so exactly one of the pair ends up
        ' checked whatever the previous state was.
        If wheelFunctionLine = True Then
            cForm2.rbnWheelLine.Checked = True
            cForm2.rbnWheelPage.Checked = False
        Else
            cForm2.rbnWheelLine.Checked = False
            cForm2.rbnWheelPage.Checked = True
        End If

        If cursorAutoHide = True Then
            cForm2.rbnAutoHideOn.Checked = True
            cForm2.rbnAutoHideOff.Checked = False
        Else
            cForm2.rbnAutoHideOn.Checked = False
            cForm2.rbnAutoHideOff.Checked = True
        End If

        cForm2.chkTouchPanelMode.Checked = touchPanelMode
        cForm2.chkRightSideBack.Checked = rightSideBack
        cForm2.chkLeftClickChuuki.Checked = leftClickChuuki
        cForm2.chkClickMenuAndBar.Checked = clickMenuAndBar
        cForm2.chkMousePointerInvisible.Checked = mousePointerInvisible
        cForm2.chkTopEndFunction.Checked = TopEndFunction

        ' The touch-panel options group can be used only while the touch-panel check box, just set
        ' from touchPanelMode, is checked.
        If cForm2.chkTouchPanelMode.Checked = True Then
            cForm2.grpTouchPanelMode.Enabled = True
        Else
            cForm2.grpTouchPanelMode.Enabled = False
        End If

        '*** ユーザーインストールフォント名を取得して、コンボボックスに登録する
        Dim fonts As New System.Drawing.Text.InstalledFontCollection()
        ' This one family array feeds the three font combo boxes below and also allFontName.
        Dim ffamilies() As System.Drawing.FontFamily = fonts.Families
        fonts.Dispose()

        cForm5.cmbMainFontName.Items.Clear()
        cForm5.cmbBoldFontName.Items.Clear()
        cForm5.cmbRubyFontName.Items.Clear()

        ' A family counts as listed when fontNamesAll contains its name wrapped in asterisks, for
        ' example "*Abc*"; InStr accepts a match anywhere in the string. Listed families get a "*
        ' " prefix and the others two spaces, both two characters long, so the name always starts
        ' at the same offset. When showRecomendedOnly is True the unlisted families are left out,
        ' and families with an empty name are always skipped.
        For Each tempfamily As System.Drawing.FontFamily In ffamilies
            If Not tempfamily.Name = "" Then
                If InStr(fontNamesAll, "*" & tempfamily.Name & "*") > 0 Then
                    cForm5.cmbMainFontName.Items.Add("* " & tempfamily.Name)

                Else
                    If showRecomendedOnly = False Then
                        cForm5.cmbMainFontName.Items.Add("  " & tempfamily.Name)
                    End If
                End If
            End If


        Next

        ' The bold-font list uses the same listing rule and prefixes as the main-font list.
        For Each tempfamily As System.Drawing.FontFamily In ffamilies
            If Not tempfamily.Name = "" Then
                If InStr(fontNamesAll, "*" & tempfamily.Name & "*") > 0 Then
                    cForm5.cmbBoldFontName.Items.Add("* " & tempfamily.Name)
                Else
                    If showRecomendedOnly = False Then
                        cForm5.cmbBoldFontName.Items.Add("  " & tempfamily.Name)
                    End If
                End If
            End If

        Next

        For Each tempfamily As System.Drawing.FontFamily In ffamilies
            If Not tempfamily.Name = "" Then
                If InStr(fontNamesAll, "*" & tempfamily.Name & "*") > 0 Then
                    ' The ruby list marks listed families with "> " instead of "* ", which is
                    ' still two characters, so name offsets match the other lists.
                    cForm5.cmbRubyFontName.Items.Add("> " & tempfamily.Name)
                Else
                    If showRecomendedOnly = False Then
                        cForm5.cmbRubyFontName.Items.Add("  " & tempfamily.Name)
                    End If
                End If
            End If
        Next


        ' allFontName is rebuilt from empty on each call, with each name wrapped in "#": two
        ' families A and B give "#A##B#". Unlike the combo lists, it includes empty names and
        ' unlisted families.
        allFontName = ""
        For Each tempfamily As System.Drawing.FontFamily In ffamilies
            allFontName = allFontName & "#" & tempfamily.Name & "#"
        Next

        cForm5.txtRightRotationCharacters.Text = rightRotateCharacters
        cForm5.txtLeftRotationCharacters.Text = leftRotateCharacters
        cForm5.txtRightRotationCharactersBold.Text = rightRotateCharactersBold
        cForm5.txtLeftRotationCharactersBold.Text = leftRotateCharactersBold

        cForm5.numMainEmphasizeLevel.Value = mainEmphasizeLevel
        cForm5.numRubyEmphasizeLevel.Value = rubyEmphasizeLevel
        cForm5.numPictMagni.Value = pictMagni

        cForm5.numLimitWidth.Value = limitWidth

        '保存処理用
        Form10.Hide()
        ' These are reset on every call: the screen-mode flag goes off, the temp file path becomes
        ' empty and xchkShowPictureFlag returns to 0.
        _bScreenMode = False
        tempFilePath = ""

        xchkShowPictureFlag = 0

        ' execute is read at indices 0 to 6, and each entry fills one row of command, parameter
        ' and key controls on cForm12.
        cForm12.txtExcuteCommand1.Text = execute(0).command
        cForm12.txtExecuteParameter1.Text = execute(0).parameter
        cForm12.cmbExecuteKey1.Text = execute(0).key

        cForm12.txtExcuteCommand2.Text = execute(1).command
        cForm12.txtExecuteParameter2.Text = execute(1).parameter
        cForm12.cmbExecuteKey2.Text = execute(1).key

        cForm12.txtExcuteCommand3.Text = execute(2).command
        cForm12.txtExecuteParameter3.Text = execute(2).parameter
        cForm12.cmbExecuteKey3.Text = execute(2).key

        cForm12.txtExcuteCommand4.Text = execute(3).command
        cForm12.txtExecuteParameter4.Text = execute(3).parameter
        cForm12.cmbExecuteKey4.Text = execute(3).key

        cForm12.txtExcuteCommand5.Text = execute(4).command
        cForm12.txtExecuteParameter5.Text = execute(4).parameter
        cForm12.cmbExecuteKey5.Text = execute(4).key

        cForm12.txtExcuteCommand6.Text = execute(5).command
        cForm12.txtExecuteParameter6.Text = execute(5).parameter
        cForm12.cmbExecuteKey6.Text = execute(5).key

        cForm12.txtExcuteCommand7.Text = execute(6).command
        cForm12.txtExecuteParameter7.Text = execute(6).parameter
        cForm12.cmbExecuteKey7.Text = execute(6).key

        ' QBNumber is used as 1-based here, so a value of 3 puts execute(2).key on btnExternal.
        Form1.btnExternal.Text = execute(QBNumber - 1).key

        ' The key choices are an empty entry plus A to Z, 27 items in all, which matches the loop
        ' bound 26 below.
        Dim cItems2() As Object =
                      {"", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"}

        ' The key combo boxes already received their text from execute above, and only now are
        ' their item lists cleared and rebuilt.
        cForm12.cmbExecuteKey1.Items.Clear()
        For i = 0 To 26
            cForm12.cmbExecuteKey1.Items.Add(cItems2(i))
        Next
        cForm12.cmbExecuteKey2.Items.Clear()
        For i = 0 To 26
            cForm12.cmbExecuteKey2.Items.Add(cItems2(i))
        Next
        cForm12.cmbExecuteKey3.Items.Clear()
        For i = 0 To 26
            cForm12.cmbExecuteKey3.Items.Add(cItems2(i))
        Next
        cForm12.cmbExecuteKey4.Items.Clear()
        For i = 0 To 26
            cForm12.cmbExecuteKey4.Items.Add(cItems2(i))
        Next
        cForm12.cmbExecuteKey5.Items.Clear()
        For i = 0 To 26
            cForm12.cmbExecuteKey5.Items.Add(cItems2(i))
        Next
        cForm12.cmbExecuteKey6.Items.Clear()
        For i = 0 To 26
            cForm12.cmbExecuteKey6.Items.Add(cItems2(i))
        Next
        cForm12.cmbExecuteKey7.Items.Clear()
        For i = 0 To 26
            cForm12.cmbExecuteKey7.Items.Add(cItems2(i))
        Next

        ' All seven radio buttons are cleared first, and the Select Case then checks only the one
        ' matching QBNumber. A value outside 1 to 7 leaves none of them checked.
        cForm12.rbnQB1.Checked = False
        cForm12.rbnQB2.Checked = False
        cForm12.rbnQB3.Checked = False
        cForm12.rbnQB4.Checked = False
        cForm12.rbnQB5.Checked = False
        cForm12.rbnQB6.Checked = False
        cForm12.rbnQB7.Checked = False

        Select Case QBNumber
            Case 1
                cForm12.rbnQB1.Checked = True
            Case 2
                cForm12.rbnQB2.Checked = True
            Case 3
                cForm12.rbnQB3.Checked = True
            Case 4
                cForm12.rbnQB4.Checked = True
            Case 5
                cForm12.rbnQB5.Checked = True
            Case 6
                cForm12.rbnQB6.Checked = True
            Case 7
                cForm12.rbnQB7.Checked = True

        End Select

        cForm12.chkTrackBarAutoHide.Checked = trackBarAutoHide
        ' The cform31 text boxes are filled straight from the matching module strings, with no
        ' checking or trimming.
        cform31.txtGyoutouKinsokuCharacters.Text = gyoutouKinsokuCharacters
        cform31.txtGyoutouKinsokuCharacters2.Text = gyoutouKinsokuCharacters2
        cform31.txtGyoumatsuKinsokuCharacters.Text = gyoumatsuKinsokuCharacters
        cform31.txtNoOrikaeshiCharacters.Text = NoOrikaeshiCharacters

        cform31.chkReplace4.Text = Chr(&H8167) & " " & Chr(&H8168) & "     →" & "〝 〟"
        cform31.txtNoJoinCharacters.Text = NoJoinCharacters

        ' wWritePage(0) runs last, after every setting above has been applied.
        wWritePage(0)

    End Sub

End Module
