' Draws one or two text pages into Form1's picture boxes and lays out everything around them.
' wWritePage is the entry point. It resets background colours and wallpapers, and positions
' PictureBox1 (plus PictureBox7 for a second page) either at the origin or centred on the screen.
' It then calls WritePage and writePage2 for the page bodies, and finally places the side panels,
' drag box, Form29, size labels and bookmark glyphs. writePage2 draws the page after PictureBox1's
' page into PictureBox7 through the shared Graphics g and copies those lines into Form4's text
' box. Both routines depend on module-wide state such as lineSize, leftMargin, lastLine, the
' search fields and thisLine.
Option Explicit On
Imports System.IO

Module Module17

    Public lastOrgLineNum As Integer

    ''' <summary>
    ''' Redraws the visible page or pages starting at startLine, then refreshes every piece of
    ''' layout and button state that depends on that position.
    ''' </summary>
    Public Sub wWritePage(ByVal startLine As Integer)
        If startingFlag = True Then
            WritePage(startLine)
        End If
        frameX = SystemInformation.FrameBorderSize.width
        Form1.PictureBox1.BackColor = Color.FromArgb(255, backColor_R, backColor_G, backColor_B)
        Form1.PictureBox7.BackColor = Color.FromArgb(255, backColor_R, backColor_G, backColor_B)
        ' Old images are taken out of the boxes before disposal so no box keeps a disposed image.
        ' Both boxes can share one Image instance (see the wallpaper load below), so the second
        ' dispose is skipped when they are the same object.
        Dim oldWallImage1 As Image = Form1.PictureBox1.BackgroundImage
        Dim oldWallImage7 As Image = Form1.PictureBox7.BackgroundImage
        Form1.PictureBox1.BackgroundImage = Nothing
        Form1.PictureBox7.BackgroundImage = Nothing
        If oldWallImage1 IsNot Nothing Then oldWallImage1.Dispose()
        If oldWallImage7 IsNot Nothing AndAlso oldWallImage7 IsNot oldWallImage1 Then oldWallImage7.Dispose()
        Dim wallPaperNotice As Boolean = False
        If showWallPaper = True Then
            ' Only a result of 1 from Exists loads the wallpaper, and that one Image is assigned
            ' to both boxes. Otherwise the boxes stay without wallpaper and a notice is prepared:
            ' one text for an empty path, another naming the missing file.
            If Exists(wallPaperPath) = 1 Then
                Dim wallImage As Image = Image.FromFile(wallPaperPath)
                Form1.PictureBox1.BackgroundImage = wallImage
                Form1.PictureBox7.BackgroundImage = wallImage
            Else
                If wallPaperPath = "" Then
                    Form17.Label1.Text = "背景壁紙ファイルが未設定です" & "　"
                    previousErrorMessage = Form17.Label1.Text
                Else
                    Form17.Label1.Text = "背景壁紙ファイル (" & Path.GetFileName(wallPaperPath) & ") が見つかりません" & "　"
                    previousErrorMessage = Form17.Label1.Text
                End If
                wallPaperNotice = True
            End If
        End If

        ' Windowed mode collapses both side panels to zero width. In two-page mode (wPageMode -1)
        ' the second page begins lineSize lines later: startLine 100 with lineSize 20 draws it
        ' from 120.
        If Not _bScreenMode Then
            Form1.PictureBox8.Top = 0
            Form1.PictureBox8.Left = 0
            Form1.PictureBox8.Width = 0
            Form1.PictureBox9.Top = 0
            Form1.PictureBox9.Left = screenSizeY
            Form1.PictureBox9.Width = 0
            WritePage(startLine)
            If wPageMode = -1 Then
                startLine = startLine + lineSize
                writePage2(startLine)
            End If
        Else
            Form1.PictureBox8.BackColor = Color.FromArgb(255, outerColor_R, outerColor_G, outerColor_B)
            Form1.PictureBox9.BackColor = Color.FromArgb(255, outerColor_R, outerColor_G, outerColor_B)
            Dim oldOuterImage8 As Image = Form1.PictureBox8.BackgroundImage
            Dim oldOuterImage9 As Image = Form1.PictureBox9.BackgroundImage
            Form1.PictureBox8.BackgroundImage = Nothing
            Form1.PictureBox9.BackgroundImage = Nothing
            If oldOuterImage8 IsNot Nothing Then oldOuterImage8.Dispose()
            If oldOuterImage9 IsNot Nothing AndAlso oldOuterImage9 IsNot oldOuterImage8 Then oldOuterImage9.Dispose()
            If showOuterWallPaper = True Then
                If Exists(outerWallPaperPath) = 1 Then
                    Dim outerImage As Image = Image.FromFile(outerWallPaperPath)
                    Form1.PictureBox8.BackgroundImage = outerImage
                    Form1.PictureBox9.BackgroundImage = outerImage
                Else
                    If outerWallPaperPath = "" Then
                        Form17.Label1.Text = "域外壁紙ファイルが未設定です" & "　"
                        previousErrorMessage = Form17.Label1.Text
                    Else
                        Form17.Label1.Text = "域外壁紙ファイル (" & Path.GetFileName(outerWallPaperPath) & ") が見つかりません" & "　"
                        previousErrorMessage = Form17.Label1.Text
                    End If
                    wallPaperNotice = True
                End If
            End If

            ' Width, lineSize and leftMargin are saved because the page drawers may change them.
            ' They are restored after each page call so that the second page and the panel layout
            ' use the original values.
            Dim pbxWidth As Integer = Form1.PictureBox1.Width
            Dim layoutSize As Integer = lineSize
            Dim lloc As Integer = leftMargin
            If wPageMode = 0 Then
                Form1.PictureBox7.Width = 0
                ' A single page is centred. With screenSizeX 1920 and a box width of 800, Left is
                ' 560, so panel 8 spans 0 to 560 and panel 9 spans 1360 to 1920.
                Form1.PictureBox1.Left = CInt((screenSizeX - pbxWidth) / 2)
                WritePage(startLine)
                Form1.PictureBox1.Width = pbxWidth
                lineSize = layoutSize
                leftMargin = lloc
                Form1.PictureBox8.Top = 0
                Form1.PictureBox8.Left = 0
                Form1.PictureBox8.Width = Form1.PictureBox1.Left
                Form1.PictureBox9.Top = 0
                Form1.PictureBox9.Left = Form1.PictureBox1.Right
                Form1.PictureBox9.Width = screenSizeX - Form1.PictureBox1.Right
            Else
                ' For two pages, PictureBox1 starts at the screen midpoint and PictureBox7 sits
                ' directly to its left. With 1920 and 800, PictureBox1 is at 960 and PictureBox7
                ' at 160; panel 8 covers 0 to 160 and panel 9 covers 1760 to 1920.
                Form1.PictureBox1.Left = CInt(screenSizeX / 2)
                WritePage(startLine)
                Form1.PictureBox1.Width = pbxWidth
                lineSize = layoutSize
                leftMargin = lloc
                Form1.PictureBox7.Width = pbxWidth
                Form1.PictureBox7.Left = CInt(screenSizeX / 2 - pbxWidth)
                ' The second page starts lineSize lines after the first, using the just-restored
                ' lineSize.
                writePage2(startLine + lineSize)
                Form1.PictureBox1.Width = pbxWidth
                lineSize = layoutSize
                leftMargin = lloc
                Form1.PictureBox8.Top = 0
                Form1.PictureBox8.Left = 0
                Form1.PictureBox8.Width = Form1.PictureBox7.Left
                Form1.PictureBox9.Top = 0
                Form1.PictureBox9.Left = Form1.PictureBox1.Right
                Form1.PictureBox9.Width = screenSizeX - Form1.PictureBox1.Right
            End If
        End If
        ' WritePage closes Form17, so a wallpaper notice is shown once the pages are drawn. It is
        ' centred over Form1: with Left 100, Width 800 and notice width 300, its left edge is 350.
        If wallPaperNotice Then
            Form17.Label1.Text = previousErrorMessage
            Form17.DesktopLocation = New Point(CInt(Form1.Left + Form1.Width / 2 - Form17.Width / 2), CInt(Form1.Top + Form1.Height / 2 - Form17.Height / 2))
            Form17.Show()
        End If

        If _bScreenMode Then
            ' In screen mode the drag box sits just above the bottom strip of buttonSize plus 4
            ' pixels, right-aligned with PictureBox1. Form29 is placed at the screen's left edge
            ' at the matching height, converted to screen coordinates.
            Form1.pbxDrug.Top = screenSizeY - 4 - buttonSize - Form1.pbxDrug.Height
            Form1.pbxDrug.Left = Form1.PictureBox1.Right - Form1.pbxDrug.Width
            Dim formLocation As Point = Form1.PointToScreen(New Point(Form1.PictureBox1.Left, screenSizeY - 4 - buttonSize - Form29.Height))
            Form29.Left = 0
            Form29.Top = formLocation.Y
            Form1.hideMenuBar()
        Else
            ' In windowed mode Form29 is pinned to the bottom-left of PictureBox1 in screen
            ' coordinates, unless mouseOnFlag is set.
            If Not mouseOnFlag Then

                Dim formLocation As Point = Form1.PointToScreen(New Point(0, Form1.PictureBox1.Height - Form29.Height))
                Form29.Left = formLocation.X
                Form29.Top = formLocation.Y
            End If
        End If

        pictureBoxSizeX = Form1.PictureBox1.Width
        pictureBoxSizeY = Form1.PictureBox1.Height

        cForm5.lblPicBoxSize.Text = "表示領域 (1ページ)  " & pictureBoxSizeX.ToString & " x " & pictureBoxSizeY.ToString & " pixels"
        cForm20.lblPicBoxSize.Text = "画像サイズ　" & pictureBoxSizeX.ToString & " x " & pictureBoxSizeY.ToString & " pixels"

        ' Bookmark glyphs: with no bookmark clicked, the buttons revert to their cMark texts only
        ' when the page has moved away from thisLine.
        If lastClickedShioriNumber = 0 Then
            If startLine <> thisLine Then
                Form1.btnMark1.Text = cMark1
                Form1.btnMark2.Text = cMark2
                Form1.btnMark3.Text = cMark3
                Form1.btnMark4.Text = cMark4
            End If
        End If

        ' For clicked bookmark n (1 to 4), shiori(n-1) is compared with the page start. Button n
        ' shows the ChrW(&HE10E) glyph only when the page starts exactly there and startLine
        ' differs from currentLine; otherwise all four buttons revert.
        If lastClickedShioriNumber = 1 Then
            If startLine <> shiori(0) Or startLine = currentLine Then
                Form1.btnMark1.Text = cMark1
                Form1.btnMark2.Text = cMark2
                Form1.btnMark3.Text = cMark3
                Form1.btnMark4.Text = cMark4
            Else
                Form1.btnMark1.Text = ChrW(&HE10E)
                Form1.btnMark2.Text = cMark2
                Form1.btnMark3.Text = cMark3
                Form1.btnMark4.Text = cMark4
            End If
        End If

        If lastClickedShioriNumber = 2 Then
            If startLine <> shiori(1) Or startLine = currentLine Then
                Form1.btnMark1.Text = cMark1
                Form1.btnMark2.Text = cMark2
                Form1.btnMark3.Text = cMark3
                Form1.btnMark4.Text = cMark4
            Else
                Form1.btnMark2.Text = ChrW(&HE10E)
                Form1.btnMark1.Text = cMark1
                Form1.btnMark3.Text = cMark3
                Form1.btnMark4.Text = cMark4
            End If
        End If

        If lastClickedShioriNumber = 3 Then
            If startLine <> shiori(2) Or startLine = currentLine Then
                Form1.btnMark1.Text = cMark1
                Form1.btnMark2.Text = cMark2
                Form1.btnMark3.Text = cMark3
                Form1.btnMark4.Text = cMark4
            Else
                Form1.btnMark3.Text = ChrW(&HE10E)
                Form1.btnMark1.Text = cMark1
                Form1.btnMark2.Text = cMark2
                Form1.btnMark4.Text = cMark4
            End If
        End If

        If lastClickedShioriNumber = 4 Then
            If startLine <> shiori(3) Or startLine = currentLine Then
                Form1.btnMark1.Text = cMark1
                Form1.btnMark2.Text = cMark2
                Form1.btnMark3.Text = cMark3
                Form1.btnMark4.Text = cMark4
            Else
                Form1.btnMark4.Text = ChrW(&HE10E)
                Form1.btnMark1.Text = cMark1
                Form1.btnMark2.Text = cMark2
                Form1.btnMark3.Text = cMark3
            End If
        End If

        ' Moving to a new start line forgets the clicked bookmark, so its glyph is dropped on the
        ' next redraw. thisLine stores this start for that comparison.
        If thisLine <> startLine Then lastClickedShioriNumber = 0
        thisLine = startLine
    End Sub

    ''' <summary>
    ''' Draws the page beginning at startLine into PictureBox7 and records search, window and slider
    ''' state for later calls.
    ''' </summary>
    Public Sub writePage2(ByVal startLine As Integer)
        '頁2描出

        If searchTextButtonClick = True And autoCloseText = True Then
            Form4.Close()
        End If

        searchTextButtonClick = False
        ' Snapshot of the search settings as they stand before this draw changes
        ' searchSetPosition, searchSetShift or the counter.
        lastSearchSetPositionMode = searchSetPositionMode
        lastSearchSetPosition = searchSetPosition
        lastSearchSetShift = searchSetShift
        lastSearchTimeCounter = searchTimeCounter
        lastSearchMode = searchMode

        ' Negative start lines are clamped to 0.
        If startLine < 0 Then
            startLine = 0
        End If

        ' searchTimeCounter counts consecutive draws made in search mode and restarts at 0 as soon
        ' as search mode is off.
        If searchMode = False Then
            searchTimeCounter = 0
        Else
            searchTimeCounter += 1
        End If

        Form1.ToolTip1.SetToolTip(Form1.PictureBox7, "")

        loadFileCounter = 0
        lastXPos = Form1.Left
        lastYPos = Form1.Top

        setButtons()

        If startLineLupe <> startLine Then resetMouseCursor()

        magnifyFlag = False
        ' With no file loaded the routine stops here, after the buttons and cursor have been
        ' reset, and draws nothing.
        If currentFilePath = "" Then
            Exit Sub
        End If

        menuOK = 0

        Form1.BackColor = Color.FromArgb(255, Color.White)
        Form1.TrackBar1.BackColor = Color.FromArgb(255, Color.White)

        Form1.PictureBox7.BackColor = Color.FromArgb(255, backColor_R, backColor_G, backColor_B)

        If _bScreenMode = False Then
            Form1.PictureBox7.Width = Form1.PictureBox1.Width
            Form1.PictureBox7.Height = Form1.PictureBox1.Height
            Form1.PictureBox7.Left = 0
            Form1.PictureBox7.Top = 0
        Else

        End If

        With Form1.PictureBox7
            Dim oldPageImage As Image = .Image
            ' A fresh bitmap sized to the box replaces the old one before the old one is disposed.
            ' g draws into it until it is disposed further down.
            .Image = New Bitmap(.Width, .Height)
            If oldPageImage IsNot Nothing Then oldPageImage.Dispose()
            g = Graphics.FromImage(.Image)
        End With

        chuukiMax2 = 0
        chuukiCounter2 = 0
        ddMinimum = 1000
        tipMode = 0
        ' Pixel sizes are converted to points at 96 dpi: a 24-pixel font becomes 18 points.
        mainFontPoint = mainFontSize * 72 / 96
        rubyFontPoint = rubyFontSize * 72 / 96
        ' The slider counts the lines remaining after the start. With lastLine 500 and startLine
        ' 120 it is set to 380; a start beyond the end gives 0.
        If startLine > lastLine Then
            Form1.TrackBar1.Value = 0
        Else
            Form1.TrackBar1.Value = lastLine - startLine
        End If

        Form17.Close()
        Form37.Close()

        If showFileName = True Then
            titleNameString = fileNameString
        Else
            If fileNameString = "<clipboard text>" Then
                titleNameString = "<clipboard text>"
            Else
                titleNameString = bookNameString
            End If
        End If

        If xchkshowTitle = True Then
            Form1.Text = "DraroDor" & "  " & titleNameString
        Else
            Form1.Text = "DraroDor " & "ver" & draroDorVersion
        End If

        If xchkshowTitle = True And _bScreenMode = True Then
            writeTitleName(" " & titleNameString)
        End If

        If xchkShowRuledLine = True Then
            ruledLine()
        End If

        If startLine = 0 Then
            lastOrgLineNum = -1
        Else
            lastOrgLineNum = line(startLine - 1).orgLineNum
        End If

        ' writeLine may switch mainFontName while drawing, so it is restored once the page is
        ' done.
        normalMainFontName = mainFontName

        Dim nL As Integer
        If startLine <= lastLine Then
            ' Each of the lineSize slots is drawn by writeLine with its 1-based slot number and
            ' target 2. prevCh is cleared first so nothing carries over from the previous line.
            For nL = 0 To lineSize - 1
                If nL <= lastLine Then
                    prevCh = ""
                    writeLine(startLine + nL, nL + 1, startLine, 2)
                    ' Outside search mode with searchType 1, hits on searchStartLine are marked
                    ' with searchSetPosition temporarily set to the slot and the shift set to 0.
                    ' Offsets are scaled by fontMagni and rounded: an offset of 3 with fontMagni 2
                    ' gives Int(2.0) = 2.
                    If searchMode = False And searchType = 1 Then
                        If startLine + nL = searchStartLine Then
                            Dim sP As Integer
                            Dim sP2 As Integer
                            Dim k As Integer
                            If searchNum <> 0 Then
                                sP = searchSetShift
                                sP2 = searchSetPosition
                                searchSetPosition = nL
                                searchSetShift = 0
                                For k = 0 To searchNum - 1
                                    markSearchCharacter(searchPosition(k) + Int(searchOffset(k) / fontMagni + 0.5), k)
                                Next
                                searchSetShift = sP
                                searchSetPosition = sP2
                            End If
                        End If
                    End If
                End If
            Next
            ' The same lines are appended to Form4's RichTextBox1, one per text line.
            For nL = 0 To lineSize - 1
                Form4.RichTextBox1.Text += selectVeiwerLineString(startLine + nL) & vbNewLine
            Next
        End If

        mainFontName = normalMainFontName

        g.Dispose()


        ' The form size after drawing is recorded in widthOld and heightOld.
        widthOld = Form1.Width
        heightOld = Form1.Height

        If openPageDesign = True Then
            pageDesign()
            cForm5.TabControl1.SelectedTab = cForm5.TabPage3
        End If

        If alreadyShowed = False Then
        End If
        setButtons()
        ' Once startingFlag is cleared, wWritePage's leading WritePage call is skipped on later
        ' redraws.
        startingFlag = False


        ' With an always-visible slider, the page box is shortened to leave a strip of buttonSize
        ' plus 4 pixels at the bottom.
        If trackBaralwaysVisible Then
            Form1.PictureBox7.Height = Form1.ClientSize.Height - 4 - buttonSize
        End If
    End Sub

End Module
