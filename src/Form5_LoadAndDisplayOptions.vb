' Handlers on this partial Form5 copy checkbox, radio button and combo box states into shared
' settings fields, enable or grey out dependent controls, and then call wWritePage(startLine).
' Some handlers also call pageDesign, or run saveStartlineAndShioi, readFile and
' loadStartlineAndShiori in that order before redrawing. Seventeen of the change handlers return
' at once while initialMode is 1, so setting control values in that mode does not feed back into
' the settings. checkButtonEnabled holds each plus/minus button to a fixed range and mirrors the
' font-size buttons onto Form29 and the page range onto cForm20. The two wallpaper pickers share
' loadUnlockedImage and setPanelImage, which load a file into its own Bitmap and dispose the panel
' image it replaces.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Partial Public Class Form5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies a newly chosen bold font name, lets checkAutoFontAdjust veto it through yesNoCancel,
    ''' rolls back on cancel, sets the offset controls for the font, and redraws.
    ''' </summary>
    Private Sub cmbBoldFontName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBoldFontName.SelectedIndexChanged

        Dim wCurrentBoldFontName As String

        ' When fileSelectCancelFlag is set, one change event is swallowed and the flag is cleared.
        ' The cancel branch below sets the flag, so the next selection change after a rollback is
        ' ignored once.
        If initialMode = 1 Or fileSelectCancelFlag Then
            fileSelectCancelFlag = False
            Exit Sub
        End If

        wCurrentBoldFontName = cmbBoldFontName.Text

        ' Combo items carry a two-character prefix, so Mid(..., 3) strips it before comparing with
        ' the stored name. boldFontNameClicked forces processing even when the name is unchanged.
        If boldFontName = Mid(wCurrentBoldFontName, 3) And boldFontNameClicked = False Then Exit Sub 'フォント名に変更が無い場合は、処理をスキップする

        boldFontNameClicked = False

        ' Keeps the name from two steps back so a cancel can restore both fields. Example:
        ' previous=A, current=B, user picks C gives buffer=A, previous=B, current=C; on cancel,
        ' current=B and previous=A again.
        Dim wBufPreviousBoldFontName
        wBufPreviousBoldFontName = previousBoldFontName

        previousBoldFontName = boldFontName

        boldFontName = cmbBoldFontName.Text
        ' The prefix is removed only when it is "* " or two spaces; any other text is kept whole.
        ' The ruby handler instead always drops the first two characters.
        If VB.Left(boldFontName, 2) = "* " Then boldFontName = Mid(boldFontName, 3)
        If VB.Left(boldFontName, 2) = "  " Then boldFontName = Mid(boldFontName, 3) '頭に付与されたスペースを除去

        lblFontNameBold.Text = boldFontName

        ' Preset to 6, the vbYes value, before the check. Only a result equal to vbCancel (2)
        ' after checkAutoFontAdjust rolls back; any other value keeps the new font.
        yesNoCancel = 6

        checkAutoFontAdjust(True, boldFontName)

        If yesNoCancel = vbCancel Then

            ' Rollback restores the name fields and the label. The combo box text itself is not
            ' reset here.
            boldFontName = previousBoldFontName
            previousBoldFontName = wBufPreviousBoldFontName

            fileSelectCancelFlag = True

            lblFontNameBold.Text = boldFontName

        End If

        ' The label is tested, not the combo, so after a rollback the enabled state follows the
        ' restored font. For these two fixed names the quote-shift group and the X/Y offset
        ' controls are disabled; any other name enables them.
        If lblFontNameBold.Text = "ＭＳ 明朝" Or lblFontNameBold.Text = "ＭＳ ゴシック" Then
            chkQuoteShiftBold.Enabled = False
            GroupBox13.Enabled = False
            GroupBox3.Enabled = False
            numUserMainBoldXXoffset.Enabled = False
            numUserMainBoldYYoffset.Enabled = False
        Else
            chkQuoteShiftBold.Enabled = True
            GroupBox13.Enabled = True
            GroupBox3.Enabled = True
            numUserMainBoldXXoffset.Enabled = True
            numUserMainBoldYYoffset.Enabled = True
        End If

        ' Runs whether or not the change was cancelled, so the page is redrawn and pageDesign is
        ' called in both cases.
        wWritePage(startLine)

        pageDesign()

    End Sub

    ''' <summary>
    ''' Ruby counterpart of the bold handler. It has no cancel path or fileSelectCancelFlag check,
    ''' and the label is set only after checkAutoFontAdjustForRuby returns.
    ''' </summary>
    Private Sub cmbRubyFontName_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles cmbRubyFontName.SelectedIndexChanged

        Dim wCurrentRubyFontName As String

        If initialMode = 1 Then
            Exit Sub
        End If

        wCurrentRubyFontName = cmbRubyFontName.Text

        If rubyFontName = Mid(wCurrentRubyFontName, 3) And rubyFontNameClicked = False Then Exit Sub 'フォント名に変更が無い場合は、処理をスキップする

        rubyFontNameClicked = False

        previousRubyFontName = rubyFontName

        rubyFontName = cmbRubyFontName.Text
        ' Always drops the first two characters, so every item in cmbRubyFontName must carry a
        ' two-character prefix, or the start of the name is lost.
        rubyFontName = Mid(rubyFontName, 3)

        checkAutoFontAdjustForRuby(rubyFontName)

        lblRubyFontName.Text = rubyFontName

        wWritePage(startLine)

        pageDesign()

    End Sub

    Private Sub chkMainAntialias_click_1(sender As Object, e As EventArgs) Handles chkMainAntialias.Click

        If initialMode = 1 Then
            Exit Sub
        End If

        ' The field is written before wWritePage so that the redraw reads the new value; the other
        ' checkbox handlers follow the same order.
        xchkMainAntialias = chkMainAntialias.Checked

        wWritePage(startLine)

    End Sub

    Private Sub chkmainemphasize_click_1(sender As Object, e As EventArgs) Handles chkMainEmphasize.Click

        If initialMode = 1 Then
            Exit Sub
        End If

        xchkMainEmphasize = chkMainEmphasize.Checked
        ' The emphasize level box is usable only while emphasis is on; its value is left as it is
        ' when it is disabled.
        If xchkMainEmphasize Then
            numMainEmphasizeLevel.Enabled = True
        Else
            numMainEmphasizeLevel.Enabled = False
        End If

        wWritePage(startLine)

    End Sub

    Private Sub chkRubyAntialias_click_1(sender As Object, e As EventArgs) Handles chkRubyAntialias.Click

        If initialMode = 1 Then
            Exit Sub
        End If

        xchkRubyAntialias = chkRubyAntialias.Checked

        wWritePage(startLine)

    End Sub

    Private Sub chkrubyemphasize_click_1(sender As Object, e As EventArgs) Handles chkRubyEmphasize.Click

        If initialMode = 1 Then
            Exit Sub
        End If

        xchkRubyEmphasize = chkRubyEmphasize.Checked
        If xchkRubyEmphasize Then
            numRubyEmphasizeLevel.Enabled = True
        Else
            numRubyEmphasizeLevel.Enabled = False
        End If

        wWritePage(startLine)

    End Sub

    Private Sub chkShowRuledLine_click_1(sender As Object, e As EventArgs) Handles chkShowRuledLine.Click

        If initialMode = 1 Then
            Exit Sub
        End If

        xchkShowRuledLine = chkShowRuledLine.Checked

        wWritePage(startLine)

    End Sub

    Private Sub chkShowLogicalLineNumber_click_1(sender As Object, e As EventArgs) Handles chkShowLogicalLineNumber.Click

        If initialMode = 1 Then
            Exit Sub
        End If

        xchkShowLogicalLineNumber = chkShowLogicalLineNumber.Checked

        wWritePage(startLine)

    End Sub

    Private Sub chkShowPageDirection_click_1(sender As Object, e As EventArgs) Handles chkShowPageDirection.Click

        If initialMode = 1 Then
            Exit Sub
        End If

        ' Only the slide-speed controls follow this flag. No wWritePage call is made here.
        showPageDirection = chkShowPageDirection.Checked

        If showPageDirection Then
            btnSlideSpeedUp.Enabled = True
            btnSlideSpeedDown.Enabled = True
            lblSlideSpeed.Enabled = True
        Else
            btnSlideSpeedUp.Enabled = False
            btnSlideSpeedDown.Enabled = False
            lblSlideSpeed.Enabled = False
        End If


    End Sub

    Private Sub chkshowWallPaper_click_1(sender As Object, e As EventArgs) Handles chkshowWallPaper.Click

        If initialMode = 1 Then
            Exit Sub
        End If

        showWallPaper = chkshowWallPaper.Checked

        If showWallPaper Then
            lblWallPaper.Enabled = True
        Else
            lblWallPaper.Enabled = False
        End If

        wWritePage(startLine)

    End Sub

    ''' <summary>
    ''' Lets the user pick an inner wallpaper image. The path and panel change only if the file
    ''' exists and loads as an image. A dialog cancel changes nothing.
    ''' </summary>
    Private Sub btnWallPaperPath_Click_1(sender As Object, e As EventArgs) Handles btnWallPaperPath.Click

        OpenFileDialog1.Filter = "画像ファイル(*.jpg *.png *.bmp)|*.jpg;*.png;*.bmp;*.gif"
        OpenFileDialog1.InitialDirectory = GetAppPath()
        ' Presetting FileName opens the dialog on the current wallpaper file.
        OpenFileDialog1.FileName = wallPaperPath
        OpenFileDialog1.Title = "背景壁紙の選択"
        Dim newImage As System.Drawing.Image = Nothing

        '[開く]ダイアローグボックスを表示する
        Dim buf As DialogResult = OpenFileDialog1.ShowDialog()

        '何が選択されたか調べる
        If buf = Windows.Forms.DialogResult.OK Then
            'OKボタンがクリックされたとき、選択されたファイル名を表示する
            Console.WriteLine(OpenFileDialog1.FileName)

            Dim filePath As String
            filePath = OpenFileDialog1.FileName

            'ファイルがないとき、エラーメッセージを表示しリターン
            If Dir(filePath) = "" Then
                MessageBox.Show("指定されたファイルがありません" & ChrW(12288), "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Else
                ' Load errors are swallowed. newImage then stays Nothing, and wallPaperPath keeps
                ' its old value.
                Try
                    newImage = loadUnlockedImage(filePath)
                Catch
                End Try
                If newImage IsNot Nothing Then
                    wallPaperPath = filePath
                    lblWallPaper.Text = "[" + Path.GetFileName(wallPaperPath) + "]"
                    cForm5.pnlWallPaperPicture.Visible = True
                    setPanelImage(cForm5.pnlWallPaperPicture, newImage)
                    wWritePage(startLine)
                End If

            End If

            ' After any OK, the label and panel are re-synced to whatever wallPaperPath now holds.
            ' If the new file failed, the old path's image is reloaded from disk; if that also
            ' throws, the panel is hidden.
            If wallPaperPath = "" Then
                cForm5.pnlWallPaperPicture.Visible = False
            Else
                lblWallPaper.Text = "[" + Path.GetFileName(wallPaperPath) + "]"
                Try
                    cForm5.pnlWallPaperPicture.Visible = True
                    ' Skipped when the new image was already set above, so the file is not loaded
                    ' twice.
                    If newImage Is Nothing Then setPanelImage(cForm5.pnlWallPaperPicture, loadUnlockedImage(wallPaperPath))
                Catch
                    cForm5.pnlWallPaperPicture.Visible = False
                End Try
            End If
        End If

    End Sub

    Private Sub chkShowRuby_click_1(sender As Object, e As EventArgs) Handles chkShowRuby.Click

        If initialMode = 1 Then
            Exit Sub
        End If

        xchkShowRuby = chkShowRuby.Checked

        wWritePage(startLine)

    End Sub

    Private Sub chkShowChuuki_click_1(sender As Object, e As EventArgs) Handles chkShowChuuki.Click

        If initialMode = 1 Then
            Exit Sub
        End If

        xchkShowChuuki = chkShowChuuki.Checked

        ' The direct-display checkbox and its label are usable only while chkShowChuuki is on.
        If xchkShowChuuki Then
            chkDirectDispChuuki.Enabled = True
            lblDirectDispChuuki.Enabled = True
        Else
            chkDirectDispChuuki.Enabled = False
            lblDirectDispChuuki.Enabled = False
        End If

        wWritePage(startLine)

    End Sub

    Private Sub chkShowPicture_click_1(sender As Object, e As EventArgs) Handles chkShowPicture.Click

        If initialMode = 1 Then
            Exit Sub
        End If

        xchkShowPicture = chkShowPicture.Checked

        ' Picture magnification is held to 50..300. Example: pictMagni=300 greys the up button and
        ' leaves the down button enabled; pictMagni=50 does the opposite.
        If xchkShowPicture = False Then
            btnPictMagniUp.Enabled = False
            btnPictMagniUp.BackColor = System.Drawing.Color.DarkGray
            btnPictMagniDown.Enabled = False
            btnPictMagniDown.BackColor = System.Drawing.Color.DarkGray
            lblPictMagni.Enabled = False
        Else
            btnPictMagniUp.Enabled = True
            btnPictMagniUp.BackColor = System.Drawing.Color.White
            If pictMagni >= 300 Then
                btnPictMagniUp.Enabled = False
                btnPictMagniUp.BackColor = System.Drawing.Color.DarkGray
            End If

            btnPictMagniDown.Enabled = True
            btnPictMagniDown.BackColor = System.Drawing.Color.White
            If pictMagni <= 50 Then
                btnPictMagniDown.Enabled = False
                btnPictMagniDown.BackColor = System.Drawing.Color.DarkGray
            End If

            lblPictMagni.Enabled = True

        End If

        ' Only when xchkShowPictureFlag is 0 is the file re-read. The start line is saved before
        ' readFile and restored after it, so the reader keeps its position across the reload.
        If xchkShowPictureFlag = 0 Then
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
        End If

    End Sub

    Private Sub rbnFullSize_click(sender As Object, e As EventArgs) Handles rbnFullSize.Click

        If initialMode = 1 Then
            Exit Sub
        End If

        ' Both radio fields are read because one click changes the state of both buttons.
        xrbnFullSizeChecked = rbnFullSize.Checked
        xrbnHalfSizeChecked = rbnHalfSize.Checked

        If xchkShowPictureFlag = 0 Then
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
        End If

    End Sub

    Private Sub rbnHalfSize_click(sender As Object, e As EventArgs) Handles rbnHalfSize.Click

        If initialMode = 1 Then
            Exit Sub
        End If

        xrbnFullSizeChecked = rbnFullSize.Checked
        xrbnHalfSizeChecked = rbnHalfSize.Checked

        If xchkShowPictureFlag = 0 Then
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
        End If

    End Sub

    Private Sub Form5_Load(sender As Object, e As EventArgs)
        ' Fixes the form size; the tab control is kept 16 pixels narrower than the form.
        Me.Width = 670
        Me.Height = 749

        TabControl1.Width = Me.Width - 16

        ' Both branches make the same call, so checkButtonEnabled runs regardless of _bScreenMode.
        If _bScreenMode = False Then
            checkButtonEnabled() 'ページデザインフォーム用のボタン連動表示状態制御
        Else
            checkButtonEnabled() 'ページデザインフォーム用のボタン連動表示状態制御
        End If

        txtRightRotationCharacters.ImeMode = System.Windows.Forms.ImeMode.On
        txtRightRotationCharactersBold.ImeMode = System.Windows.Forms.ImeMode.On
        txtLeftRotationCharacters.ImeMode = System.Windows.Forms.ImeMode.On
        txtLeftRotationCharactersBold.ImeMode = System.Windows.Forms.ImeMode.On

        ' Each colon button caption reflects whether the full-width colon is already in its
        ' rotation list: "add" when absent, "remove" when present.
        If InStr(rightRotateCharacters, "：") = 0 Then
            btnAddColonN.Text = "：を追加"
        Else
            btnAddColonN.Text = "：を削除"
        End If

        If InStr(rightRotateCharactersBold, "：") = 0 Then
            btnAddColonB.Text = "：を追加"
        Else
            btnAddColonB.Text = "：を削除"
        End If

        ' In screen mode the line-length label and its caption are greyed.
        If _bScreenMode Then
            Label3.ForeColor = System.Drawing.Color.DarkGray
            lblLineLength.ForeColor = System.Drawing.Color.DarkGray
        Else
            Label3.ForeColor = System.Drawing.Color.Black
            lblLineLength.ForeColor = System.Drawing.Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Sets the enabled state and colour of each plus/minus button from the current setting and
    ''' fixed limits. It also updates Form29's font-size buttons and cForm20's page range, so it
    ''' should be called after any size or page-count change.
    ''' </summary>
    Sub checkButtonEnabled()

        'マニュアルモードでフォントサイズ設定の+-同時表示対応用
        If _bScreenMode Then
            If mainFontSize >= 50 Then
                Me.pbxFontSizeUp.Enabled = False
                Me.pbxFontSizeUp.BackColor = System.Drawing.Color.DarkGray
                Form29.pbxFontSizeUp.Enabled = False
                Form29.pbxFontSizeUp.Image = My.Resources.fontSizeStopButton
            Else
                Me.pbxFontSizeUp.Enabled = True
                Me.pbxFontSizeUp.BackColor = System.Drawing.Color.White
                Form29.pbxFontSizeUp.Enabled = True
                Form29.pbxFontSizeUp.Image = My.Resources.fontSizeUpButton
            End If
        Else 'オートモードでフォントサイズ設定の+-同時表示対応用
            If mainFontSize >= 50 Then
                Me.pbxFontSizeUp.Enabled = False
                Me.pbxFontSizeUp.BackColor = System.Drawing.Color.DarkGray
                Form29.pbxFontSizeUp.Enabled = False
                Form29.pbxFontSizeUp.Image = My.Resources.fontSizeStopButton
            Else
                Me.pbxFontSizeUp.Enabled = True
                Me.pbxFontSizeUp.BackColor = System.Drawing.Color.White
                Form29.pbxFontSizeUp.Enabled = True
                Form29.pbxFontSizeUp.Image = My.Resources.fontSizeUpButton
            End If
        End If
        If mainFontSize <= 10 Then
            Me.pbxFontSizeDown.Enabled = False
            Me.pbxFontSizeDown.BackColor = System.Drawing.Color.DarkGray
            Form29.pbxFontSizeDown.Enabled = False
            Form29.pbxFontSizeDown.Image = My.Resources.fontSizeStopButton
        Else
            Me.pbxFontSizeDown.Enabled = True
            Me.pbxFontSizeDown.BackColor = System.Drawing.Color.White
            Form29.pbxFontSizeDown.Enabled = True
            Form29.pbxFontSizeDown.Image = My.Resources.fontSizeDownButton
        End If


        ' btnWide is enabled only when checkNewSizeX(0, 1, 0, 0) returns True.
        If Not checkNewSizeX(0, 1, 0, 0) Then
            btnWide.Enabled = False
            btnWide.BackColor = System.Drawing.Color.DarkGray
        Else
            btnWide.Enabled = True
            btnWide.BackColor = System.Drawing.Color.White
        End If


        If lineSize <= 5 Then
            btnNarrow.Enabled = False
            btnNarrow.BackColor = System.Drawing.Color.DarkGray
        Else
            btnNarrow.Enabled = True
            btnNarrow.BackColor = System.Drawing.Color.White
        End If

        'マニュアルモードでは背丈設定の+-同時表示に対応
        If _bScreenMode Then  'マニュアルモードでは背丈が設定できないので、ボタンはdisabled
            btnTall.Enabled = False
            btnTall.BackColor = System.Drawing.Color.DarkGray
        Else
            If Not checkNewSizeY(0, 1, 0, 0, 0) Then  '1は無視
                btnTall.Enabled = False
                btnTall.BackColor = System.Drawing.Color.DarkGray
            Else
                btnTall.Enabled = True
                btnTall.BackColor = System.Drawing.Color.White
            End If
        End If

        'マニュアルモードでは行幅設定の+-同時表示に対応
        If _bScreenMode Then
            btnSmall.Enabled = False
            btnSmall.BackColor = System.Drawing.Color.DarkGray
        Else
            If lineLength <= 10 Then
                btnSmall.Enabled = False
                btnSmall.BackColor = System.Drawing.Color.DarkGray
            Else
                btnSmall.Enabled = True
                btnSmall.BackColor = System.Drawing.Color.White
            End If
        End If

        ' Remaining limits: ruby 30..80, line space 0..200, character space 0..100, left margin
        ' 100..1000, top and end margins 50..500. A button greys out at its bound.
        If rubyFontSizePercentage >= 80 Then
            btnRubyFontSizeUp.Enabled = False
            btnRubyFontSizeUp.BackColor = System.Drawing.Color.DarkGray
        Else
            btnRubyFontSizeUp.Enabled = True
            btnRubyFontSizeUp.BackColor = System.Drawing.Color.White
        End If

        If rubyFontSizePercentage <= 30 Then
            btnRubyFontSizeDown.Enabled = False
            btnRubyFontSizeDown.BackColor = System.Drawing.Color.DarkGray
        Else
            btnRubyFontSizeDown.Enabled = True
            btnRubyFontSizeDown.BackColor = System.Drawing.Color.White
        End If

        If lineSpacePercentage >= 200 Then
            btnLineSpaceUp.Enabled = False
            btnLineSpaceUp.BackColor = System.Drawing.Color.DarkGray
        Else
            btnLineSpaceUp.Enabled = True
            btnLineSpaceUp.BackColor = System.Drawing.Color.White
        End If

        If lineSpacePercentage <= 0 Then
            btnLineSpaceDown.Enabled = False
            btnLineSpaceDown.BackColor = System.Drawing.Color.DarkGray
        Else
            btnLineSpaceDown.Enabled = True
            btnLineSpaceDown.BackColor = System.Drawing.Color.White
        End If

        If _bScreenMode Then
            If characterSpacePercentage >= 100 Then
                btnCharacterSpaceUp.Enabled = False
                btnCharacterSpaceUp.BackColor = System.Drawing.Color.DarkGray
            Else
                btnCharacterSpaceUp.Enabled = True
                btnCharacterSpaceUp.BackColor = System.Drawing.Color.White
            End If
        Else
            If characterSpacePercentage >= 100 Then
                btnCharacterSpaceUp.Enabled = False
                btnCharacterSpaceUp.BackColor = System.Drawing.Color.DarkGray
            Else
                btnCharacterSpaceUp.Enabled = True
                btnCharacterSpaceUp.BackColor = System.Drawing.Color.White
            End If
        End If
        If characterSpacePercentage <= 0 Then
            btnCharacterSpaceDown.Enabled = False
            btnCharacterSpaceDown.BackColor = System.Drawing.Color.DarkGray
        Else
            btnCharacterSpaceDown.Enabled = True
            btnCharacterSpaceDown.BackColor = System.Drawing.Color.White
        End If

        If leftMarginPercentage >= 1000 Then
            btnLeftMarginUp.Enabled = False
            btnLeftMarginUp.BackColor = System.Drawing.Color.DarkGray
        Else
            btnLeftMarginUp.Enabled = True
            btnLeftMarginUp.BackColor = System.Drawing.Color.White
        End If


        If leftMarginPercentage <= 100 Then
            btnLeftMarginDown.Enabled = False
            btnLeftMarginDown.BackColor = System.Drawing.Color.DarkGray
        Else
            btnLeftMarginDown.Enabled = True
            btnLeftMarginDown.BackColor = System.Drawing.Color.White
        End If

        'マニュアルモードでは背丈側の余白設定を+-同時表示に対応
        If _bScreenMode Then
            If topMarginPercentage >= 500 Then
                btnTopMarginUp.Enabled = False
                btnTopMarginUp.BackColor = System.Drawing.Color.DarkGray
            Else
                btnTopMarginUp.Enabled = True
                btnTopMarginUp.BackColor = System.Drawing.Color.White
            End If
        Else
            If topMarginPercentage >= 500 Then
                btnTopMarginUp.Enabled = False
                btnTopMarginUp.BackColor = System.Drawing.Color.DarkGray
            Else
                btnTopMarginUp.Enabled = True
                btnTopMarginUp.BackColor = System.Drawing.Color.White
            End If
        End If

        If topMarginPercentage <= 50 Then
            btnTopMarginDown.Enabled = False
            btnTopMarginDown.BackColor = System.Drawing.Color.DarkGray
        Else
            btnTopMarginDown.Enabled = True
            btnTopMarginDown.BackColor = System.Drawing.Color.White
        End If

        'マニュアルモードでは背丈側の余白設定を+-同時表示に対応
        If _bScreenMode Then
            If endMarginPercentage >= 500 Then
                btnEndMarginUp.Enabled = False
                btnEndMarginUp.BackColor = System.Drawing.Color.DarkGray
            Else
                btnEndMarginUp.Enabled = True
                btnEndMarginUp.BackColor = System.Drawing.Color.White
            End If
        Else
            If endMarginPercentage >= 500 Then
                btnEndMarginUp.Enabled = False
                btnEndMarginUp.BackColor = System.Drawing.Color.DarkGray
            Else
                btnEndMarginUp.Enabled = True
                btnEndMarginUp.BackColor = System.Drawing.Color.White
            End If
        End If


        If endMarginPercentage <= 50 Then
            btnEndMarginDown.Enabled = False
            btnEndMarginDown.BackColor = System.Drawing.Color.DarkGray
        Else
            btnEndMarginDown.Enabled = True
            btnEndMarginDown.BackColor = System.Drawing.Color.White
        End If

        'キャプチャボード用ラベル表示
        lblPicBoxSize.Text = "表示領域 (1ページ)  " + pictureBoxSizeX.ToString & " x " & pictureBoxSizeY.ToString & " pixels"

        Dim endPageNo As Integer
        ' The page count from getEndPage sets the 1..endPageNo range of both cForm20 page
        ' selectors. Values beyond it are pulled down; for example, endPageNo=12 with numEndPage
        ' at 20 becomes 12.
        endPageNo = getEndPage()

        cForm20.numStartPage.Minimum = 1
        cForm20.numStartPage.Maximum = endPageNo
        cForm20.numEndPage.Minimum = 1
        cForm20.numEndPage.Maximum = endPageNo

        If cForm20.numStartPage.Value > endPageNo Then
            cForm20.numStartPage.Value = endPageNo
        End If

        If cForm20.numEndPage.Value > endPageNo Then
            cForm20.numEndPage.Value = endPageNo
        End If

        cForm20.lblPicBoxSize.Text = "画像サイズ" & ChrW(12288) & pictureBoxSizeX.ToString & " x " & pictureBoxSizeY.ToString & " pixels"

    End Sub

    ''' <summary>
    ''' Unlike most toggles, this handler has no initialMode check. The total-page checkbox and its
    ''' label are usable only while page numbers are shown.
    ''' </summary>
    Private Sub chkShowPageNumber_click_1(sender As Object, e As EventArgs) Handles chkShowPageNumber.Click

        If chkShowPageNumber.Checked Then
            xchkshowPageNumber = True
            cForm5.chkShowTotalPageNumber.Enabled = True
            cForm5.Label22.Enabled = True
        Else
            xchkshowPageNumber = False
            cForm5.chkShowTotalPageNumber.Enabled = False
            cForm5.Label22.Enabled = False
        End If

        wWritePage(startLine)
        If _bScreenMode = False Then
            checkButtonEnabled() 'ページデザインフォーム用のボタン連動表示状態制御
        Else
            checkButtonEnabled() 'ページデザインフォーム用のボタン連動表示状態制御
        End If
    End Sub

    Private Sub chkShowTotalPageNumber_click_1(sender As Object, e As EventArgs) Handles chkShowTotalPageNumber.Click

        If chkShowTotalPageNumber.Checked Then
            xchkShowTotalPageNumber = True
        Else
            xchkShowTotalPageNumber = False
        End If

        wWritePage(startLine)
        If _bScreenMode = False Then
            checkButtonEnabled() 'ページデザインフォーム用のボタン連動表示状態制御
        Else
            checkButtonEnabled() 'ページデザインフォーム用のボタン連動表示状態制御
        End If
    End Sub

    Private Sub chkshowTitle_click_1(sender As Object, e As EventArgs) Handles chkShowTitle.Click

        ' The book-name and file-name radio buttons are usable only while the title is shown.
        If chkShowTitle.Checked Then
            xchkshowTitle = True
            rbnShowBookName.Enabled = True
            rbnShowFileName.Enabled = True
        Else
            xchkshowTitle = False
            rbnShowBookName.Enabled = False
            rbnShowFileName.Enabled = False
        End If

        wWritePage(startLine)
        If _bScreenMode = False Then
            checkButtonEnabled() 'ページデザインフォーム用のボタン連動表示状態制御
        Else
            checkButtonEnabled() 'ページデザインフォーム用のボタン連動表示状態制御
        End If
    End Sub

    ''' <summary>
    ''' Resets the page design after confirmation; the default button is Cancel. Screen mode is left
    ''' before initialize(2) and re-entered afterward according to the saved flag.
    ''' </summary>
    Private Sub btnInitPageDesign_Click_1(sender As Object, e As EventArgs) Handles btnInitPageDesign.Click

        Dim res As DialogResult
        res = MessageBox.Show("「ページデザイン」を初期化しますか？" & ChrW(12288), "DraroDor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If res <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        'スクリーンの組がマニュアルモードの場合、ノーマルに移行する
        Dim flag As Boolean
        ' flag records whether screen mode was active so the matching
        ' toFullScreenMode/toNormalScreenMode sequence can be chosen after the reset.
        If _bScreenMode Then
            toNormalScreenMode(1) 'body => symbol
            flag = True
        Else
            flag = False
        End If

        initialize(2)

        ' Labels are refreshed, then the file is re-read with the start line saved and restored
        ' around readFile before the redraw.
        dispLabelNumbers()

        saveStartlineAndShioi()
        readFile()
        loadStartlineAndShiori()
        wWritePage(startLine)

        'スクリーンの組がマニュアルモードだった場合、マニュアルモードに復帰する
        If flag Then
            toFullScreenMode(0)
        Else
            toFullScreenMode(1) '強制全画面実施
            toNormalScreenMode(0)
        End If
    End Sub

    Private Sub btnSlideSpeedDown_Click_1(sender As Object, e As EventArgs) Handles btnSlideSpeedDown.Click

        ' slideSpeed stays within 1..15. A click at a bound leaves it unchanged, but the buttons
        ' are still refreshed.
        If slideSpeed > 1 Then
            slideSpeed = slideSpeed - 1
        End If
        setSlideSpeedButtons()

    End Sub

    Private Sub btnSlideSpeedUp_Click_1(sender As Object, e As EventArgs) Handles btnSlideSpeedUp.Click

        If slideSpeed < 15 Then
            slideSpeed = slideSpeed + 1
        End If
        setSlideSpeedButtons()

    End Sub

    ''' <summary>
    ''' Greys the down button at 1 and the up button at 15, and shows the speed. Example:
    ''' slideSpeed=15 disables up and enables down.
    ''' </summary>
    Sub setSlideSpeedButtons()

        If slideSpeed <= 1 Then
            Me.btnSlideSpeedDown.Enabled = False
            Me.btnSlideSpeedDown.BackColor = System.Drawing.Color.DarkGray
        Else
            Me.btnSlideSpeedDown.Enabled = True
            Me.btnSlideSpeedDown.BackColor = System.Drawing.Color.White
        End If

        If slideSpeed >= 15 Then
            Me.btnSlideSpeedUp.Enabled = False
            Me.btnSlideSpeedUp.BackColor = System.Drawing.Color.DarkGray
        Else
            Me.btnSlideSpeedUp.Enabled = True
            Me.btnSlideSpeedUp.BackColor = System.Drawing.Color.White
        End If
        ' Assigning the number to Text relies on Option Strict Off for the implicit conversion to
        ' a string.
        lblSlideSpeed.Text = slideSpeed

    End Sub

    Private Sub chkDirectDispChuuki_click(sender As Object, e As EventArgs) Handles chkDirectDispChuuki.Click

        If initialMode = 1 Then
            Exit Sub
        End If

        directDispChuuki = chkDirectDispChuuki.Checked
        wWritePage(startLine)

    End Sub

    Private Sub chkshowOuterWallPaper_click_1(sender As Object, e As EventArgs) Handles chkshowOuterWallPaper.Click

        If initialMode = 1 Then
            Exit Sub
        End If

        showOuterWallPaper = chkshowOuterWallPaper.Checked

        If showOuterWallPaper Then
            lblOuterWallPaper.Enabled = True
        Else
            lblOuterWallPaper.Enabled = False
        End If

        wWritePage(startLine)

    End Sub

    ''' <summary>
    ''' Outer-wallpaper version of the inner picker, with the same checks and rollback. When no path
    ''' is set, the label shows the unset text.
    ''' </summary>
    Private Sub btnOuterWallPaperPath_Click_1(sender As Object, e As EventArgs) Handles btnOuterWallPaperPath.Click

        OpenFileDialog1.Filter = "画像ファイル(*.jpg *.png *.bmp)|*.jpg;*.png;*.bmp;*.gif"
        OpenFileDialog1.InitialDirectory = GetAppPath()
        ' The dialog opens on the current outer wallpaper file.
        OpenFileDialog1.FileName = outerWallPaperPath
        OpenFileDialog1.Title = "域外壁紙の選択"
        Dim newImage As System.Drawing.Image = Nothing

        '[開く]ダイアローグボックスを表示する
        Dim buf As DialogResult = OpenFileDialog1.ShowDialog()

        '何が選択されたか調べる
        If buf = Windows.Forms.DialogResult.OK Then
            'OKボタンがクリックされたとき、選択されたファイル名を表示する
            Console.WriteLine(OpenFileDialog1.FileName)

            Dim filePath As String
            filePath = OpenFileDialog1.FileName

            'ファイルがないとき、エラーメッセージを表示しリターン
            If Dir(filePath) = "" Then
                MessageBox.Show("指定されたファイルがありません" & ChrW(12288), "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Else
                Try
                    newImage = loadUnlockedImage(filePath)
                Catch
                End Try
                If newImage IsNot Nothing Then
                    outerWallPaperPath = filePath
                    cForm5.pnlOuterWallPaperPicture.Visible = True
                    setPanelImage(cForm5.pnlOuterWallPaperPicture, newImage)
                    wWritePage(startLine)
                End If

            End If

            ' Re-syncs the label and panel to outerWallPaperPath. A failed new file falls back to
            ' reloading the old path, and a failing reload hides the panel.
            If outerWallPaperPath <> "" Then
                lblOuterWallPaper.Text = "[" + Path.GetFileName(outerWallPaperPath) + "]"
                Try
                    cForm5.pnlOuterWallPaperPicture.Visible = True
                    If newImage Is Nothing Then setPanelImage(cForm5.pnlOuterWallPaperPicture, loadUnlockedImage(outerWallPaperPath))
                Catch
                    cForm5.pnlOuterWallPaperPicture.Visible = False
                End Try
            Else
                cForm5.pnlOuterWallPaperPicture.Visible = False
                lblOuterWallPaper.Text = "                   (未設定)"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Image.FromFile keeps the file locked until the image is disposed. Copying into a new Bitmap
    ''' and disposing the original in Using releases the file while the copy stays usable. Load
    ''' errors propagate to the caller, so the callers wrap this in Try.
    ''' </summary>
    Friend Shared Function loadUnlockedImage(ByVal imagePath As String) As System.Drawing.Image
        Using img As System.Drawing.Image = System.Drawing.Image.FromFile(imagePath)
            Return New System.Drawing.Bitmap(img)
        End Using
    End Function

    ''' <summary>
    ''' The panel takes ownership of img: the old background is disposed only after being replaced
    ''' and only if it is a different object. Callers must not dispose an image they pass in.
    ''' </summary>
    Friend Shared Sub setPanelImage(ByVal pnl As System.Windows.Forms.Control, ByVal img As System.Drawing.Image)
        Dim oldImage As System.Drawing.Image = pnl.BackgroundImage
        pnl.BackgroundImage = img
        If oldImage IsNot Nothing AndAlso oldImage IsNot img Then oldImage.Dispose()
    End Sub

End Class
