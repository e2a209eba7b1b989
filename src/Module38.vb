' Draws one page of vertical text into a fresh bitmap on Form1.PictureBox1. WritePage prepares the
' form, the bitmap and the module-wide Graphics g, then calls writeLine once per display column,
' with column 1 on the right. writeLine builds a per-character bold/italic table from ruby
' entries, draws the base characters and then the ruby, side lines, annotations, boxes and page
' number. Ruby placement goes through writeRubyString, which keeps lastRubyPos and lastRubyPosLeft
' so that colliding ruby on neighbouring columns can shift sideways. The globals fontMagni,
' jisageOffset, mainFontName, isBold and isItalic are rewritten per line and per character, so a
' drawing helper sees whatever the most recent step set.
Option Strict Off
Option Explicit On

Imports System.IO

Module Module38
    ''' <summary>
    ''' Original source-line index of the last logical line number printed. WritePage seeds it, and
    ''' writeLine prints a number only when a line's orgLineNum is greater than it. Display lines
    ''' wrapped from the same source line therefore get a single number, on the first column where
    ''' that source line appears.
    ''' </summary>
    Public lastOrgLineNum As Integer

    'ページの１行i文字ずつを調べその属性に応じてwriteMainCharacterに文字等、情報を送るルーチン
    'ルビ、傍線、注記の書き込みに使用するboolean型Table_***(f)はモードに応じて文字を出力する時点でTrueになる
    'キーワードを含む行の背景色を変えるSearchWordsのモード０で使う
    Public Sub WritePage(ByVal startLine As Integer)

        ' WritePage redraws the whole page starting at logical line startLine. The search form
        ' closes only when a search-button click caused this redraw and auto-close is on. The
        ' click flag is then cleared so that later redraws, such as page turns, leave the form
        ' open.
        If searchTextButtonClick And autoCloseText Then Form4.Close()
        searchTextButtonClick = False

        ' Copies the search settings as they stand before this page is drawn into the last*
        ' globals, so they survive changes made during or after drawing.
        lastSearchSetPositionMode = searchSetPositionMode
        lastSearchSetPosition = searchSetPosition
        lastSearchSetShift = searchSetShift
        lastSearchTimeCounter = searchTimeCounter
        lastSearchMode = searchMode

        ' A negative start is clamped to 0 here, and a start past the end is clamped to lastLine
        ' further down, before the TrackBar is set.
        If startLine < 0 Then startLine = 0
        ' searchTimeCounter counts consecutive redraws made while searchMode is on. Any redraw
        ' outside search mode resets it to 0.
        If searchMode = False Then
            searchTimeCounter = 0
        Else
            searchTimeCounter += 1
        End If
        ' Clears the tooltip left over from the previous page before anything new is drawn.
        Form1.ToolTip1.SetToolTip(Form1.PictureBox1, "")

        loadFileCounter = 0
        lastXPos = Form1.Left
        lastYPos = Form1.Top

        SetButtons() 'ページ送りボタンのオン／オフを設定

        ' The cursor is reset only when the page start differs from startLineLupe. magnifyFlag is
        ' cleared on every redraw regardless.
        If startLineLupe <> startLine Then resetMouseCursor()
        magnifyFlag = False

        ' With no file open, nothing is drawn. The search snapshot, counters and button states
        ' above have already been updated by this point.
        If currentFilePath = "" Then Exit Sub
        'ページを描く準備をする

        menuOK = 0 'メニューやスクロールバーの不用意な操作を認めない

        ' The form and TrackBar stay white, and only the drawing surface takes the user background
        ' colour.
        Form1.BackColor = Color.FromArgb(255, Color.White)
        Form1.TrackBar1.BackColor = Color.FromArgb(255, Color.White)
        Form1.PictureBox1.BackColor = Color.FromArgb(255, backColor_R, backColor_G, backColor_B)

        Dim ii As Integer
        ' In non-screen mode the picture box is sized from the layout metrics. For example,
        ' leftMargin 20, lineSize 10, mainFontSize 16 and lineSpace 8 give a width of 40+160+72+5
        ' = 277. The height adds topMargin, lineLength cells, the gaps between cells, endMargin
        ' and 8.
        If _bScreenMode = False Then
            Form1.PictureBox1.Width = Convert.ToInt32(leftMargin * 2 + lineSize * mainFontSize + (lineSize - 1) * lineSpace + 5)
            Form1.PictureBox1.Height = Convert.ToInt32(topMargin + lineLength * mainFontSize + (lineLength - 1) * characterSpace + endMargin + 8)
            ' Two-page mode doubles the client width and moves the picture box to the right half
            ' by setting Left to its own width, which leaves the left half free.
            If wPageMode = True Then
                Form1.ClientSize = New System.Drawing.Size(Form1.PictureBox1.Width * 2, Form1.PictureBox1.Height)
                Form1.PictureBox1.Left = Form1.PictureBox1.Width
            Else
                Form1.ClientSize = New System.Drawing.Size(Form1.PictureBox1.Width, Form1.PictureBox1.Height)
                Form1.PictureBox1.Left = 0
            End If
        End If

        ' The new bitmap is assigned before the old one is disposed, so the picture box never
        ' points at a disposed image. g is the Graphics that every draw helper in writeLine uses
        ' until it is disposed after the loop.
        With Form1.PictureBox1
            Dim oldPageImage As Image = .Image
            .Image = New System.Drawing.Bitmap(.Width, .Height)
            If oldPageImage IsNot Nothing Then oldPageImage.Dispose()
            g = Graphics.FromImage(.Image)
        End With

        ' Only the side-1 annotation position list is restarted here. chuukiCounter2 for side 2 is
        ' not reset in this method.
        chuukiMax1 = 0
        chuukiCounter1 = 0
        ' writeLine's picture case draws only when the picture's topPos is below ddMinimum or is
        ' 0, and then lowers ddMinimum. With pictures at positions 5, 7 and 3, the one at 5 draws
        ' (ddMinimum becomes 5), 7 is skipped and 3 draws.
        ddMinimum = 1000 '画像の描画をファイルが見つからない場合を除き１ページ一度に制限する
        tipMode = 0

        ' Converts pixel sizes to points at 96 per inch. For example, a main font of 16 pixels
        ' becomes 12 points.
        mainFontPoint = mainFontSize * 72 / 96 'ポイント数
        rubyFontPoint = rubyFontSize * 72 / 96 'ポイント数

        If startLine > lastLine Then startLine = lastLine

        Try
            ' The TrackBar runs inverted relative to the page position. With lastLine 500 and
            ' startLine 100, its value is 400.
            Form1.TrackBar1.Value = lastLine - startLine 'トラックバーの値を更新
        Catch ex As Exception 'ダミー線が入ると範囲を超える値が入るときがある
            Form1.TrackBar1.Value = 0
        End Try
        ' Both auxiliary forms are closed on every redraw, so anything they show is not left
        ' describing the previous page.
        Form17.Close()
        Form37.Close()

        'タイトルを書き込む
        If showFileName Then
            titleNameString = fileNameString
        Else
            If fileNameString = "<clipboard text>" Then
                titleNameString = "<clipboard text>"
            Else
                titleNameString = bookNameString
            End If
        End If

        If xchkshowTitle = True Then
            Form1.Text = "DraroDor  " + titleNameString
        Else
            Form1.Text = "DraroDor ver" + draroDorVersion
        End If

        ' The title is written onto the page only in single-page screen mode.
        If wPageMode = False Then
            If xchkshowTitle = True And _bScreenMode = True Then writeTitleName(" " + titleNameString)
        End If

        '罫線を描く
        If xchkShowRuledLine = True Then ruledLine()

        Dim jj As Integer

        'サーチ時にトラックバー移動の際にページに追加される行番号を初期化：一行目の論理行のない時はー１がはいる
        If startLine = 0 Then
            lastOrgLineNum = -1
        Else
            lastOrgLineNum = line(startLine - 1).orgLineNum
        End If

        ' mainFontName is swapped per character inside writeLine for bold text and fallback fonts.
        ' The configured name is saved here and restored after the loop.
        normalMainFontName = mainFontName

        'ページの各行を描く
        For ii = 0 To lineSize - 1
            If ii > lastLine Then Continue For
            prevCh = ""
            writeLine(startLine + ii, ii + 1, startLine, 1)
            'キーワードを含む行に色付きの四角で飾る
            If searchMode = True Then
                If searchSetPositionMode = 0 Then 'serchWordsのモード０
                    If ii = 0 Then
                        ' With searchType 1, every one of the searchNum hits is marked with its
                        ' own index. Otherwise only entry 1 is marked, passed as index 0.
                        If searchType = 1 Then
                            For jj = 0 To searchNum - 1
                                markSearchCharacter(searchPosition(jj) + Int(searchOffset(jj) / fontMagni + 0.5), jj)
                            Next jj
                        Else
                            markSearchCharacter(searchPosition(1) + Int(searchOffset(1) / fontMagni + 0.5), 0)
                        End If
                    End If
                Else 'モード１
                    If ii = searchSetPosition + searchSetShift Then
                        If searchType = 1 Then
                            For jj = 0 To searchNum - 1
                                markSearchCharacter(searchPosition(jj) + Int(searchOffset(jj) / fontMagni + 0.5), jj)
                            Next jj
                        Else
                            markSearchCharacter(searchPosition(1) + Int(searchOffset(1) / fontMagni + 0.5), 0)
                        End If
                    End If
                End If
            Else
                'ペインタブからサーチジャンプした時その文字をマークする
                If searchType = 1 Then
                    If startLine + ii = searchStartLine Then
                        If searchNum <> 0 Then
                            Dim saveSetSheift, saveSetPosition As Object
                            saveSetSheift = searchSetShift
                            saveSetPosition = searchSetPosition
                            searchSetPosition = ii
                            searchSetShift = 0
                            For jj = 0 To searchNum - 1
                                markSearchCharacter(searchPosition(jj) + Int(searchOffset(jj) / fontMagni + 0.5), jj)
                            Next jj
                            searchSetShift = saveSetSheift
                            searchSetPosition = saveSetPosition
                        End If

                    End If
                End If

            End If

        Next ii
        ' Rebuilds Form4's text with lineSize lines starting at startLine. The text is replaced,
        ' not appended, so it always holds just this page.
        Form4.RichTextBox1.Text = ""
        For ii = 0 To lineSize - 1
            Form4.RichTextBox1.Text += selectVeiwerLineString(startLine + ii) + vbCrLf
        Next ii

        ' Restores the configured font name, which the per-character font switching in writeLine
        ' may have left changed.
        mainFontName = normalMainFontName

        ' g is released here. Any drawing after this point needs a new Graphics from the picture
        ' box image.
        g.Dispose()

        'フォームのサイズを記録
        widthOld = Form1.Width
        heightOld = Form1.Height
        ' When the page-design panel is open, it is refreshed and its third tab is selected.
        If openPageDesign = True Then
            pageDesign()
            cForm5.TabControl1.SelectedTab = cForm5.TabPage3
        End If

        If alreadyShowed = False Then
        End If

        ' SetButtons runs again after drawing, because the page state it depends on has now been
        ' updated by this redraw.
        SetButtons() 'ページめくりボタンの表示を再設定
        startingFlag = False
        If trackBaralwaysVisible = True Then Form1.showTrackBar()
    End Sub


    'pp論理行目(原文行目)の情報をmm(表示行目)に追加情報にしたがって書く
    'mm：１ページに書く行数に応じて変わる１が一番右
    Public Sub writeLine(ByVal pp As Integer, ByVal mm As Integer, ByVal topLineNumber As Integer, ByVal side As Integer)
        ' writeLine draws logical line pp as display column mm. topLineNumber is the page's first
        ' logical line and is used for box rows and page numbers. side 1 or 2 selects which
        ' annotation list and page-number rule apply. Ruby and emphasis that begin on pp but are
        ' stored on one of the next four lines are reconstructed from those lines' records, so
        ' line(pp+1) to line(pp+4) must be readable.
        Dim nt As Integer
        ' Per-character style table indexed by 1-based position in the line. A tens digit of 1
        ' (value 10) means italic, from mode-13 entries. A units digit of 1 means bold, from
        ' mode-5 entries. 11 means both.
        Dim a(200) As Integer
        Dim te, tt, ts, tb, te1, tt1 As Integer
        Dim jj As Integer
        Dim xpos As Decimal
        Dim xpos1 As Decimal
        Dim chuukiXpos As Decimal
        Dim xpos2 As Decimal
        Dim oL As String
        Dim yL As String
        Dim lineLen As Integer
        Dim zz As String
        Dim str1 As String
        Dim i1, i2, i3, i4 As Integer
        Dim e1, e3 As Integer
        Dim ch2 As String
        Dim dd As Integer

        For tb = 0 To 199 'aの初期化
            a(tb) = 0
        Next tb
        'ルビ、傍線　注記がルビ、傍線、注記のモードを検索してないフラグを立てる
        te = line(pp).rubyNum
        tt = line(pp).rubyTopIndex
        fontMagni = 1
        '表示倍率(標準フォントサイズは5.6ポイント)=1)
        If te >= 1 Then
            For nt = 1 To te
                If ruby(tt).mode >= 20 Then
                    Select Case ruby(tt).mode
                        Case 20 'ミニミニサイズ
                            fontMagni = 1.1
                        Case 21 '極極ミニサイズ
                            fontMagni = 1.25
                        Case 22 '極ミニサイズ
                            fontMagni = 1.4
                        Case 23 '極細サイズ
                            fontMagni = 1.6
                        Case 24 'ミニサイズ
                            fontMagni = 1.8
                        Case 25 '極太サイズ
                            fontMagni = 2
                    End Select
                    Exit For
                End If
                tt += 1
            Next nt
        End If
        te = line(pp).rubyNum
        tt = line(pp).rubyTopIndex

        ' Each mode-13 entry of this line sets positions topPos to endPos to 10, which makes them
        ' italic later. A range starting at 0 or below, because it began on an earlier line, is
        ' clamped to start at 1.
        For ts = tt To tt + te - 1
            If ruby(ts).mode = 13 Then
                zz = ruby(ts).dataStr
                i1 = ruby(ts).topPos
                i2 = ruby(ts).endPos
                i3 = ruby(ts).mode
                jisageOffset = line(pp).jisageNum / 2
                If line(pp).jiageOnce > 0 Then
                    If i1 >= line(pp).jiageOncePos Then jisageOffset = line(pp).jiageOnce / 2
                End If
                If fontMagni > 1 Then
                    If jisageOffset > 0 Then jisageOffset = Int(jisageOffset / fontMagni + 0.5)
                End If

                If ts = tt Then
                    If i3 <= 2 And i1 <= 0 Then
                        zz = Left(zz, Len(zz) - Int((Len(zz) * i2) / (i2 - i1 + 1)))
                        i1 = 1
                    End If
                End If

                If i1 <= 0 Then i1 = 1
                For tb = i1 To i2
                    If tb >= 1 Then a(tb) = 10
                Next tb


            End If
        Next ts
        'pp+1行目の傍点の注記
        If line(pp + 1).rubyNum >= 1 Then
            For ts = 0 To line(pp + 1).rubyNum - 1
                If ruby(line(pp + 1).rubyTopIndex + ts).mode = 13 Then
                    zz = ruby(line(pp + 1).rubyTopIndex + ts).dataStr
                    i1 = ruby(line(pp + 1).rubyTopIndex + ts).topPos
                    i2 = ruby(line(pp + 1).rubyTopIndex + ts).endPos
                    i3 = ruby(line(pp + 1).rubyTopIndex + ts).mode
                    If i1 <= 0 And i3 = 13 Then
                        zz = Left(zz, Len(zz) - Int((Len(zz) * i2) / (i2 - i1 + 1)))
                        i1 = Len(line(pp).dataStr) + i1
                        i2 = Len(line(pp).dataStr)

                        If i1 <= 0 Then
                            i1 = 1
                            zz = Left(zz, Len(line(pp).dataStr))
                        End If
                        For tb = i1 To i2
                            If tb >= 1 Then a(tb) = 10
                        Next tb
                    End If
                End If
            Next ts
        End If
        'pp+2行目の傍点の注記
        If line(pp + 2).rubyNum >= 1 Then
            For ts = 0 To line(pp + 2).rubyNum - 1
                If ruby(line(pp + 2).rubyTopIndex + ts).mode = 13 Then
                    zz = ruby(line(pp + 2).rubyTopIndex + ts).dataStr
                    i1 = ruby(line(pp + 2).rubyTopIndex + ts).topPos
                    i2 = ruby(line(pp + 2).rubyTopIndex + ts).endPos
                    i3 = ruby(line(pp + 2).rubyTopIndex + ts).mode
                    i4 = Len(zz) - i2 - Len(line(pp + 1).dataStr)

                    If i1 <= 0 And i4 >= 1 Then
                        zz = Left(zz, i4)
                        i1 = Len(line(pp).dataStr) - i4 + 1
                        i2 = Len(line(pp).dataStr)
                        If i1 <= 0 Then
                            i1 = 1
                            zz = Left(zz, Len(line(pp).dataStr))
                        End If
                        For tb = i1 To i2
                            If tb >= 1 Then a(tb) = 10
                        Next tb
                    End If
                End If
            Next ts
        End If

        'pp+3行目の傍点の注記
        If line(pp + 3).rubyNum >= 1 Then
            For ts = 0 To line(pp + 3).rubyNum - 1
                If ruby(line(pp + 3).rubyTopIndex + ts).mode = 13 Then
                    zz = ruby(line(pp + 3).rubyTopIndex + ts).dataStr
                    i1 = ruby(line(pp + 3).rubyTopIndex + ts).topPos
                    i2 = ruby(line(pp + 3).rubyTopIndex + ts).endPos
                    i3 = ruby(line(pp + 3).rubyTopIndex + ts).mode
                    i4 = Len(zz) - i2 - Len(line(pp + 1).dataStr) - Len(line(pp + 2).dataStr)
                    If i1 <= 0 And i4 >= 1 Then
                        zz = Left(zz, i4)
                        i1 = Len(line(pp).dataStr) - i4 + 1
                        i2 = Len(line(pp).dataStr)
                        If i1 <= 0 Then
                            i1 = 1
                            zz = Left(zz, Len(line(pp).dataStr))
                        End If
                        For tb = i1 To i2
                            If tb >= 1 Then a(tb) = 10
                        Next tb
                    End If
                End If
            Next ts
        End If
        'pp+4行目の傍点の注記
        If line(pp + 4).rubyNum >= 1 Then
            For ts = 0 To line(pp + 4).rubyNum - 1
                If ruby(line(pp + 4).rubyTopIndex + ts).mode = 13 Then
                    zz = ruby(line(pp + 4).rubyTopIndex + ts).dataStr
                    i1 = ruby(line(pp + 4).rubyTopIndex + ts).topPos
                    i2 = ruby(line(pp + 4).rubyTopIndex + ts).endPos
                    i3 = ruby(line(pp + 4).rubyTopIndex + ts).mode
                    i4 = Len(zz) - i2 - Len(line(pp + 1).dataStr) - Len(line(pp + 2).dataStr) - Len(line(pp + 3).dataStr)
                    If i1 <= 0 And i4 >= 1 Then
                        zz = Left(zz, i4)
                        i1 = Len(line(pp).dataStr) - i4 + 1
                        i2 = Len(line(pp).dataStr)
                        If i1 <= 0 Then
                            i1 = 1
                            zz = Left(zz, Len(line(pp).dataStr))
                        End If
                        For tb = i1 To i2
                            If tb >= 1 Then a(tb) = 10
                        Next tb
                    End If
                End If
            Next ts
        End If

        te = line(pp).rubyNum
        tt = line(pp).rubyTopIndex

        '下ルビの範囲の１の位に１を加える
        For ts = tt To tt + te - 1
            If ruby(ts).mode = 5 Then
                zz = ruby(ts).dataStr
                i1 = ruby(ts).topPos
                i2 = ruby(ts).endPos
                i3 = ruby(ts).mode
                jisageOffset = line(pp).jisageNum / 2
                If line(pp).jiageOnce > 0 Then
                    If i1 >= line(pp).jiageOncePos Then jisageOffset = line(pp).jiageOnce / 2
                End If
                If fontMagni > 1 Then
                    If jisageOffset > 0 Then jisageOffset = Int(jisageOffset / fontMagni + 0.5)
                End If

                If ts = tt Then
                    If i3 <= 2 And i1 <= 0 Then
                        zz = Left(zz, Len(zz) - Int((Len(zz) * i2) / (i2 - i1 + 1)))
                        i1 = 1
                    End If
                End If

                If i1 <= 0 Then i1 = 1
                For tb = i1 To i2
                    If tb >= 1 Then a(tb) = Int(a(tb) / 10) * 10 + 1
                Next tb
            End If
        Next ts
        'pp+1行目
        If line(pp + 1).rubyNum >= 1 Then
            For ts = 0 To line(pp + 1).rubyNum - 1
                If ruby(line(pp + 1).rubyTopIndex + ts).mode = 5 Then
                    zz = ruby(line(pp + 1).rubyTopIndex + ts).dataStr
                    i1 = ruby(line(pp + 1).rubyTopIndex + ts).topPos
                    i2 = ruby(line(pp + 1).rubyTopIndex + ts).endPos
                    i3 = ruby(line(pp + 1).rubyTopIndex + ts).mode
                    If i1 <= 0 And i3 = 5 Then
                        zz = Left(zz, Len(zz) - Int((Len(zz) * i2) / (i2 - i1 + 1)))
                        i1 = Len(line(pp).dataStr) + i1
                        i2 = Len(line(pp).dataStr)
                        If i1 <= 0 Then
                            i1 = 1
                            zz = Left(zz, Len(line(pp).dataStr))
                        End If
                        For tb = i1 To i2
                            If tb >= 1 Then a(tb) = Int(a(tb) / 10) * 10 + 1
                        Next tb
                    End If
                End If
            Next ts
        End If
        'pp+2行目
        If line(pp + 2).rubyNum >= 1 Then
            For ts = 0 To line(pp + 2).rubyNum - 1
                If ruby(line(pp + 2).rubyTopIndex + ts).mode = 5 Then
                    zz = ruby(line(pp + 2).rubyTopIndex + ts).dataStr
                    i1 = ruby(line(pp + 2).rubyTopIndex + ts).topPos
                    i2 = ruby(line(pp + 2).rubyTopIndex + ts).endPos
                    i3 = ruby(line(pp + 2).rubyTopIndex + ts).mode
                    i4 = Len(zz) - i2 - Len(line(pp + 1).dataStr)
                    If i1 <= 0 And i4 >= 1 Then
                        zz = Left(zz, i4)
                        i1 = Len(line(pp).dataStr) - i4 + 1
                        i2 = Len(line(pp).dataStr)
                        If i1 <= 0 Then
                            i1 = 1

                            zz = Left(zz, Len(line(pp).dataStr))
                        End If
                        For tb = i1 To i2
                            If tb >= 1 Then a(tb) = Int(a(tb) / 10) * 10 + 1
                        Next tb
                    End If
                End If
            Next ts
        End If
        'pp+3行目
        If line(pp + 3).rubyNum >= 1 Then
            For ts = 0 To line(pp + 3).rubyNum - 1
                If ruby(line(pp + 3).rubyTopIndex + ts).mode = 5 Then
                    zz = ruby(line(pp + 3).rubyTopIndex + ts).dataStr
                    i1 = ruby(line(pp + 3).rubyTopIndex + ts).topPos
                    i2 = ruby(line(pp + 3).rubyTopIndex + ts).endPos
                    i3 = ruby(line(pp + 3).rubyTopIndex + ts).mode
                    i4 = Len(zz) - i2 - Len(line(pp + 1).dataStr) - Len(line(pp + 2).dataStr)
                    If i1 <= 0 And i4 >= 1 Then
                        zz = Left(zz, i4)
                        i1 = Len(line(pp).dataStr) - i4 + 1
                        i2 = Len(line(pp).dataStr)
                        If i1 <= 0 Then
                            i1 = 1
                            zz = Left(zz, Len(line(pp).dataStr))
                        End If
                        For tb = i1 To i2
                            If tb >= 1 Then a(tb) = Int(a(tb) / 10) * 10 + 1
                        Next tb
                    End If
                End If
            Next ts
        End If
        'pp+4行目
        If line(pp + 4).rubyNum >= 1 Then
            For ts = 0 To line(pp + 4).rubyNum - 1
                If ruby(line(pp + 4).rubyTopIndex + ts).mode = 5 Then
                    zz = ruby(line(pp + 4).rubyTopIndex + ts).dataStr
                    i1 = ruby(line(pp + 4).rubyTopIndex + ts).topPos
                    i2 = ruby(line(pp + 4).rubyTopIndex + ts).endPos
                    i3 = ruby(line(pp + 4).rubyTopIndex + ts).mode
                    i4 = Len(zz) - i2 - Len(line(pp + 1).dataStr) - Len(line(pp + 2).dataStr) - Len(line(pp + 3).dataStr)
                    If i1 <= 0 And i4 >= 1 Then
                        zz = Left(zz, i4)
                        i1 = Len(line(pp).dataStr) - i4 + 1
                        i2 = Len(line(pp).dataStr)
                        If i1 <= 0 Then
                            i1 = 1
                            zz = Left(zz, Len(line(pp).dataStr))
                        End If
                        For tb = i1 To i2
                            If tb >= 1 Then a(tb) = 1
                        Next tb
                    End If
                End If
            Next ts
        End If

        ' Characters, ruby, annotations and boxes are drawn only for real lines. The page-number
        ' block after this If still runs for columns past lastLine.
        If pp <= lastLine Then
            ' The base offsets scale with font size, and the table below nudges them per size. For
            ' example, size 20 gives xxOffset -2.3+1 = -1.3 and yyOffset -3, then the case for 20
            ' subtracts 1 to give -4.
            xpos = (-mainFontSize * 0.115) + 1
            xpos2 = -mainFontSize * 0.15
            xxOffset = xpos
            yyOffset = xpos2

            'yyOffset位置調整を確定するルーチン
            Select Case mainFontSize
                Case Is <= 15
                    yyOffset -= 1
                Case 16
                    yyOffset -= 1
                Case 17
                    yyOffset -= 1
                Case 18
                Case 19
                    yyOffset -= 1
                Case 20
                    yyOffset -= 1
                Case 21
                    xxOffset += 1
                    yyOffset -= 1
                Case 22
                    xxOffset += 1
                    yyOffset += 1
                Case 23
                    yyOffset += 1
                Case 24
                    yyOffset += 1
                Case 25
                Case 26
                    yyOffset += 1
                Case 27
                    yyOffset += 2
                Case 28 To 29
                    xxOffset += 1
                    yyOffset += 2
                Case 30 To 34
                    yyOffset += 2
                Case 35 To 38
                    xxOffset -= 1
                    yyOffset += 3
                Case 39 To 44
                    yyOffset += 4
                Case Is >= 45
                    yyOffset += 5
            End Select

            ' oL is a drawing copy of the line. Each replacement swaps one character for one
            ' character, so positions in oL stay aligned with line(pp).dataStr, which the ruby and
            ' annotation code indexes.
            oL = line(pp).dataStr
            If xchkReplace4 = True Then
                oL = Replace(oL, Chr(&H8167), "〝", 1, -1, CompareMethod.Binary)
                oL = Replace(oL, Chr(&H8168), "〟", 1, -1, CompareMethod.Binary)
            End If
            'ユーザー設定の代替が違う場合の処置をする
            If xchkReplace1 = True Then '制御文字代替Shift+JIS
                oL = Replace(oL, "≪", "《", 1, -1, CompareMethod.Binary)
                oL = Replace(oL, "≫", "》", 1, -1, CompareMethod.Binary)
            End If
            If xchkReplace2 = True Then '制御文字代替全角
                oL = Replace(oL, "〈", "《", 1, -1, CompareMethod.Binary)
                oL = Replace(oL, "〉", "》", 1, -1, CompareMethod.Binary)
            End If
            If xchkReplace3 = True Then
                oL = Replace(oL, "⋘", "《", 1, -1, CompareMethod.Binary)
                oL = Replace(oL, "⋙", "》", 1, -1, CompareMethod.Binary)
            End If
            If replaceKE = True Then 'ＫＥ変換
                oL = Replace(oL, "ヶ", "ケ", 1, -1, CompareMethod.Binary)
            End If
            ' jisageNum is halved into character cells. Under magnification the offset is divided
            ' by fontMagni and rounded half up. For example, 4 gives 2, and at fontMagni 1.4 that
            ' becomes Int(1.43+0.5) = 1.
            jisageOffset = line(pp).jisageNum / 2
            If fontMagni > 1 Then
                If jisageOffset > 0 Then jisageOffset = Int(jisageOffset / fontMagni + 0.5)
            End If

            ' lineLen is taken before the three padding characters are appended. The loop stops at
            ' lineLen, so the padding is never drawn, but the two-character lookahead at the last
            ' real character reads padding instead of running past the end.
            lineLen = Len(oL)
            oL = oL & "＄＄＄" '文字枠を追加
            ' xpos1 is the vertical position in cells, starting at 1. It advances by 1 for
            ' full-width characters, by 2 for the long kunoji glyphs, and by 0.5 for half-width
            ' characters.
            xpos1 = 1
            i1 = 1
            'しおりを書く
            If shiori(0) = pp Then
                writeShiori("１", leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) - mainFontSize / 7, 2)
            End If
            If shiori(1) = pp Then
                writeShiori("２", leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) - mainFontSize / 7, 2)
            End If
            If shiori(2) = pp Then
                writeShiori("３", leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) - mainFontSize / 7, 2)
            End If
            If shiori(3) = pp Then
                writeShiori("４", leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) - mainFontSize / 7, 2)
            End If
            '論理行番号を書く

            If xchkShowLogicalLineNumber = True Then
                If line(pp).orgLineNum > lastOrgLineNum Then
                    nt = 0
                    If midashiChuukiPtr > 0 Then
                        For jj = 0 To midashiChuukiPtr - 1
                            If midashiChuukiLine(jj) = pp Then nt = 3
                        Next jj
                    End If
                    If kaiPagePtr > 0 Then
                        For jj = 0 To kaiPagePtr - 1
                            If Math.Abs(kaiPageLine(jj)) = pp Then
                                If kaiPageLine(jj) > 0 Then
                                    nt = 1
                                Else
                                    nt = 1
                                End If
                                Exit For
                            End If
                        Next jj
                    End If

                    writePageNumbers((1 + line(pp).orgLineNum).ToString.PadLeft(4, "0"c), leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) - (mainFontSize * 2) / 5, topMargin - (mainFontSize * 3) / 5 - 4, nt)
                    lastOrgLineNum = line(pp).orgLineNum
                End If


            End If

            ' These trackers hold the vertical position where the previous ruby on each side
            ' ended. -100 lies far above any real position, so the first ruby on a line is never
            ' shifted sideways.
            lastRubyPos = -100
            lastRubyPosLeft = -100
            lastChuukiPos = -100

            Do While i1 <= lineLen
                ' Whole-line attributes 10 and 11 force italic, and 1 and 11 force bold. Otherwise
                ' the per-character table decides, so a value of 11 in it gives both.
                If line(pp).attribute = 10 Or line(pp).attribute = 11 Then
                    isItalic = True
                Else
                    If a(i1) = 10 Or a(i1) = 11 Then
                        isItalic = True
                    Else
                        isItalic = False
                    End If
                End If
                If line(pp).attribute = 1 Or line(pp).attribute = 11 Then
                    mainFontName = boldFontName
                    isBold = True
                Else
                    If a(i1) = 1 Or a(i1) = 11 Then
                        mainFontName = boldFontName
                        isBold = True
                    Else
                        mainFontName = normalMainFontName
                        isBold = False
                    End If
                End If

                ' From jiageOncePos onward the indent switches to half of jiageOnce. Unlike the
                ' line-wide indent above, this value is not divided by fontMagni.
                If line(pp).jiageOnce > 0 Then
                    If i1 >= line(pp).jiageOncePos Then jisageOffset = line(pp).jiageOnce / 2
                End If
                ' Rendering hints are set per character because the ruby and annotation passes
                ' below change them on the same g.
                If xchkMainAntialias = True Then
                    g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                    g.PixelOffsetMode = Drawing.Drawing2D.PixelOffsetMode.HighQuality
                Else
                    g.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault
                End If

                zz = Mid(oL, i1, 1) 'zzは現在の１文字
                '縦中横の位置なら注記を全角スペースにする
                If getTatechuuyokoPtr(pp, i1) >= 0 Then
                    If zz <> " " And zz <> "　" And zz <> "◯" And zz <> "☐" Then chuuki(getTatechuuyokoPtr(pp, i1)).dataStr = "　"
                End If
                '特殊置換文字ならフォントをMS明朝またはMSゴシックに変える
                If mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック" Then
                    If isBold <> True Then
                        Select Case replaceFontNormal
                            Case 0
                            Case 1
                                If InStr(specialReplaceCharacters, zz) <> 0 Then
                                    mainFontName = "ＭＳ 明朝"
                                End If
                            Case 2
                                If InStr(specialReplaceCharacters, zz) <> 0 Then
                                    mainFontName = "ＭＳ ゴシック"
                                End If
                        End Select
                    Else
                        Select Case replaceFontBold
                            Case 0
                            Case 1
                                If InStr(specialReplaceCharacters, zz) <> 0 Then
                                    mainFontName = "ＭＳ 明朝"
                                End If
                            Case 2
                                If InStr(specialReplaceCharacters, zz) <> 0 Then
                                    mainFontName = "ＭＳ ゴシック"
                                End If
                        End Select
                    End If
                End If

                '外字ならフォントをMS明朝またはMSゴシックに変える
                If mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック" Then
                    If ReplaceGaijiFontNormal <> 0 Or ReplaceGaijiFontBold <> 0 Then
                        If InStr(JISchr, zz) = 0 Then 'JIS漢字以外の時このルーチンに入る
                            Dim code As Integer
                            Dim ss As String
                            Dim kk As Integer
                            code = 0
                            ss = "/" & Right("000" & Hex(AscW(zz)), 4) & "/"
                            kk = InStr(kutenUnicodeTable, ss.ToLower)
                            If kk > 0 Then
                                kk = InStrRev(kutenUnicodeTable, "-", kk - 1)
                                code = Val(Mid(kutenUnicodeTable, kk + 1, 2))
                                kk = InStrRev(kutenUnicodeTable, "-", kk - 1)
                                code = code + 100 * Val(Mid(kutenUnicodeTable, kk + 1, 2))
                                kk = InStrRev(kutenUnicodeTable, "/", kk - 1)
                                code = code + 10000 * Val(Mid(kutenUnicodeTable, kk + 1, 2))
                                ' Codes inside the two ranges keep the current font. Any other
                                ' code found in the table switches to the fallback chosen by the
                                ' gaiji setting for normal or bold text.
                                If (code >= 11601 And code <= 14751) Or (code >= 14801 And code <= 18406) Then
                                    '第二水準漢字などはリストからはずす
                                Else
                                    If isBold <> True Then
                                        Select Case ReplaceGaijiFontNormal
                                            Case 0
                                            Case 1
                                                mainFontName = "ＭＳ 明朝"
                                            Case 2
                                                mainFontName = "ＭＳ ゴシック"
                                        End Select
                                    Else
                                        Select Case ReplaceGaijiFontBold
                                            Case 0
                                            Case 1
                                                mainFontName = "ＭＳ 明朝"
                                            Case 2
                                                mainFontName = "ＭＳ ゴシック"
                                        End Select
                                    End If
                                End If
                            Else
                                ' A character missing from the table switches font only if it
                                ' sorts outside the range from the full-width exclamation mark to
                                ' the full-width yen sign, by string comparison.
                                If zz < "！" Or zz > "￥" Then
                                    If isBold <> True Then
                                        Select Case ReplaceGaijiFontNormal
                                            Case 0
                                            Case 1
                                                mainFontName = "ＭＳ 明朝"
                                            Case 2
                                                mainFontName = "ＭＳ ゴシック"
                                        End Select
                                    Else
                                        Select Case ReplaceGaijiFontBold
                                            Case 0
                                            Case 1
                                                mainFontName = "ＭＳ 明朝"
                                            Case 2
                                                mainFontName = "ＭＳ ゴシック"
                                        End Select
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If


                ' Full-width characters take one whole cell each. Quote marks, the two-character
                ' kunoji sequences and the characters in the rotate lists each get their own draw
                ' routine, and everything else is drawn upright.
                If fHanOrZen(zz) = 2 Then '全角文字のとき

                    Select Case zz
                        ' The four quote characters use half-cell rotated draws so that they sit
                        ' correctly in a vertical column. Each still advances one cell.
                        Case "‘"
                            writeMainCharacterRotateRightHalfRight("‘", mm, xpos1 + jisageOffset)
                            xpos1 += 1 '１文字
                            i1 += 1
                        Case "’"
                            writeMainCharacterRotateRightHalfLeftUp("’", mm, xpos1 + jisageOffset)
                            xpos1 += 1 '１文字
                            i1 += 1
                        Case Chr(&H8167)
                            writeMainCharacterRotateRightHalfRight(Chr(&H8167), mm, xpos1 + jisageOffset)
                            xpos1 += 1 '１文字
                            i1 += 1
                        Case Chr(&H8168)
                            writeMainCharacterRotateRightHalfLeftUp(Chr(&H8168), mm, xpos1 + jisageOffset)
                            xpos1 += 1 '１文字
                            i1 += 1
                        Case Else
                            ' When nonAozora is off and the xchkAozora option is on, a slash
                            ' followed by a backslash, or by either voicing mark, is drawn as a
                            ' single long kunoji glyph spanning two cells. Both xpos1 and i1
                            ' advance by 2, so the second character is not drawn again.
                            If nonAozora = False Then
                                If xchkAozora = True Then '青空文庫のくの字点
                                    If Mid(oL, i1, 2) = "／＼" Then
                                        writeMainCharacterLong("く", mm, xpos1 + jisageOffset)
                                        xpos1 += 2
                                        i1 += 2
                                        Exit Select
                                    End If
                                    If Mid(oL, i1, 2) = "／″" Or Mid(oL, i1, 2) = "／゛" Then
                                        writeMainCharacterLong("ぐ", mm, xpos1 + jisageOffset)
                                        xpos1 += 2
                                        i1 += 2
                                        Exit Select
                                    End If

                                End If
                            End If

                            ' Characters in the right-rotate list, a separate list for bold, are
                            ' drawn turned right. Exit Select skips the left-rotate and upright
                            ' cases.
                            If isBold <> True Then
                                If InStr(rightRotateCharacters, zz) > 0 Then
                                    writeMainCharacterRotateRight(zz, mm, xpos1 + jisageOffset)
                                    xpos1 += 1 '１文字
                                    i1 += 1
                                    Exit Select
                                End If
                            Else
                                If InStr(rightRotateCharactersBold, zz) > 0 Then
                                    writeMainCharacterRotateRight(zz, mm, xpos1 + jisageOffset)
                                    xpos1 += 1 '１文字
                                    i1 += 1
                                    Exit Select
                                End If
                            End If
                            ' Characters in the left-rotate list are drawn turned left. The
                            ' full-width colon is the exception: it is drawn upright when the
                            ' current font is one of the fixed fallbacks and either that font's 04
                            ' variant exists or isVista() returns True.
                            If isBold <> True Then
                                If InStr(leftRotateCharacters, zz) > 0 Then
                                    If zz = "：" Then
                                        If (mainFontName = "ＭＳ 明朝" And msMin04Exist) Or (mainFontName = "ＭＳ ゴシック" And msGoth04Exist) Or (mainFontName = "ＭＳ 明朝" And isVista()) Or (mainFontName = "ＭＳ ゴシック" And isVista()) Then
                                            writeMainCharacter(zz, mm, xpos1 + jisageOffset, 2)
                                            xpos1 += 1 '１文字
                                            i1 += 1
                                        Else
                                            writeMainCharacterRotateLeft(zz, mm, xpos1 + jisageOffset)
                                            xpos1 += 1 '１文字
                                            i1 += 1
                                        End If
                                    Else
                                        writeMainCharacterRotateLeft(zz, mm, xpos1 + jisageOffset)
                                        xpos1 += 1 '１文字
                                        i1 += 1
                                    End If
                                    Exit Select
                                End If
                            Else
                                If InStr(leftRotateCharactersBold, zz) > 0 Then
                                    If zz = "：" Then
                                        If (mainFontName = "ＭＳ 明朝" And msMin04Exist) Or (mainFontName = "ＭＳ ゴシック" And msGoth04Exist) Or (mainFontName = "ＭＳ 明朝" And isVista()) Or (mainFontName = "ＭＳ ゴシック" And isVista()) Then
                                            writeMainCharacter(zz, mm, xpos1 + jisageOffset, 2)
                                            xpos1 += 1 '１文字
                                            i1 += 1
                                        Else
                                            writeMainCharacterRotateLeft(zz, mm, xpos1 + jisageOffset)
                                            xpos1 += 1 '１文字
                                            i1 += 1
                                        End If
                                    Else
                                        writeMainCharacterRotateLeft(zz, mm, xpos1 + jisageOffset)
                                        xpos1 += 1 '１文字
                                        i1 += 1
                                    End If
                                    Exit Select
                                End If
                            End If
                            ' Any full-width character not caught above is drawn upright with
                            ' width code 2.
                            writeMainCharacter(zz, mm, xpos1 + jisageOffset, 2)
                            xpos1 += 1 '１文字
                            i1 += 1
                    End Select

                Else '半角文字の時
                    ' Half-width characters use width code 1 and advance half a cell, so two of
                    ' them fill one full-width cell.
                    writeMainCharacter(zz, mm, xpos1 + jisageOffset, 1)
                    xpos1 += 0.5
                    i1 += 1
                End If

            Loop
            'ルビを描く

            If xchkRubyAntialias = True Then
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                g.PixelOffsetMode = Drawing.Drawing2D.PixelOffsetMode.HighQuality
            Else
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault
            End If
            te = line(pp).rubyNum
            tt = line(pp).rubyTopIndex
            ' Ruby entries belonging to this line are drawn from the modified copies of topPos,
            ' endPos and text computed below. The ruby array itself is not changed.
            For ts = tt To tt + te - 1
                zz = ruby(ts).dataStr
                i1 = ruby(ts).topPos
                i2 = ruby(ts).endPos
                i3 = ruby(ts).mode
                jisageOffset = line(pp).jisageNum / 2
                If line(pp).jiageOnce > 0 Then
                    If i1 >= line(pp).jiageOncePos Then jisageOffset = line(pp).jiageOnce / 2
                End If
                If fontMagni > 1 Then
                    If jisageOffset > 0 Then jisageOffset = Int(jisageOffset / fontMagni + 0.5)
                End If
                '前の行から続くルビの時、この行の分を切り離す
                If ts = tt Or ts = tt + 1 Then
                    If (i3 <= 2 Or i3 >= 5) And i1 <= 0 Then
                        yL = Left(zz, Len(zz) - Int((Len(zz) * i2) / (i2 - i1 + 1)))
                        oL = Right(zz, Int((Len(zz) * i2) / (i2 - i1 + 1)))
                        ' For all-half-width ruby, the split moves to the last hyphen or space in
                        ' yL or the first in oL. If e1 < e3, the tail of yL after e1 moves into
                        ' oL. Otherwise the head of oL up to e3 moves into yL. For example, yL
                        ' "abc-de" and oL "fg" give e1 4 and e3 2, so the whole word goes to the
                        ' previous line.
                        If Len(zz) = fCountStringBytes(zz) Then
                            '半角のルビはハイフンまたは空白の位置で切り離す
                            e1 = InStrRev(yL, "-")
                            If e1 < InStrRev(yL, " ") Then
                                e1 = InStrRev(yL, " ")
                            End If
                            e3 = InStr(oL, "-")
                            If e3 = 0 Then e3 = Len(oL)
                            If e3 > InStr(oL, " ") And InStr(oL, " ") <> 0 Then
                                e3 = InStr(oL, " ")
                            End If

                            ' When neither part contains a break character, the whole ruby goes to
                            ' whichever part was longer. This line then draws either all of it or
                            ' none of it.
                            If e1 = 0 And e3 = Len(oL) Then
                                If Len(yL) >= Len(oL) Then
                                    yL = zz
                                    oL = ""
                                Else
                                    yL = ""
                                    oL = zz
                                End If
                            Else
                                If e1 < e3 Then
                                    oL = Mid(yL, e1 + 1) + oL
                                    yL = Left(yL, e1)
                                Else
                                    yL = yL + Left(oL, e3)
                                    oL = Mid(oL, e3 + 1)

                                End If
                            End If
                        Else
                            '拗音、撥音で切り離さない
                            If Len(yL) >= 2 Then
                                ch2 = Left(oL, 1)
                                If ch2 = "ん" Or ch2 = "ゃ" Or ch2 = "ゅ" Or ch2 = "ょ" Or ch2 = "っ" Or ch2 = "ン" Or ch2 = "ャ" Or ch2 = "ュ" Or ch2 = "ョ" Or ch2 = "ッ" Then
                                    yL = Left(zz, Len(zz) - Int((Len(zz) * i2) / (i2 - i1 + 1)) - 1)
                                    oL = Right(zz, Int((Len(zz) * i2) / (i2 - i1 + 1)) + 1)

                                End If
                            End If
                            If Len(oL) >= 3 Then
                                ch2 = Left(oL, 1)
                                If ch2 = "ん" Or ch2 = "ゃ" Or ch2 = "ゅ" Or ch2 = "ょ" Or ch2 = "っ" Or ch2 = "ン" Or ch2 = "ャ" Or ch2 = "ュ" Or ch2 = "ョ" Or ch2 = "ッ" Then
                                    yL = Left(zz, Len(zz) - Int((Len(zz) * i2) / (i2 - i1 + 1)) + 1)
                                    oL = Right(zz, Int((Len(zz) * i2) / (i2 - i1 + 1)) - 1)

                                End If
                            End If
                        End If
                        ' From here on zz is only this line's share, and it starts at the line's
                        ' first character.
                        zz = oL
                        i1 = 1
                    End If
                End If
                ' Any remaining start at 0 or below is clamped to position 1 for ruby, line and
                ' bracket modes.
                If (i3 <= 2 Or i3 >= 5) And i1 <= 0 Then i1 = 1
                ' Modes 5 and 13 were already applied through the style table, so they draw
                ' nothing here, and nor do 103 to 105 or 113. Modes 14 and 114 draw even when ruby
                ' display is off. Modes 1 and 101 are cut to the base line's length. Modes 3 and 4
                ' depend on the kaeriten switch instead of the ruby switch.
                Select Case i3
                    Case 5 '下ルビ
                    Case 13 '傍点の注記
                    Case 103
                    Case 104
                    Case 105
                    Case 113
                    Case 0, 14, 100, 114 '上ルビ
                        If xchkShowRuby = True Or i3 = 14 Or i3 = 114 Then writeRubyString(zz, line(pp).dataStr, mm, i1, i2, jisageOffset, i3)

                    Case 1, 101 '上ルビの注記
                        If xchkShowRuby = True Then
                            zz = Left(zz, Len(line(pp).dataStr))
                            writeRubyString(zz, line(pp).dataStr, mm, i1, i2, jisageOffset, i3)
                        End If

                    Case 2, 102, 6, 7, 106, 107, 10, 110, 12, 112 '傍線

                        If xchkShowRuby = True Then writeBousen(line(pp).dataStr, mm, i1, i2, jisageOffset, i3)
                    Case 3 '返り点
                        If xchkShowKaeriten = True Then writeKaeritenCharacter(zz, line(pp).dataStr, mm, i1, jisageOffset)
                    Case 4 '訓点
                        If xchkShowKaeriten = True Then writeKuntenCharacter(zz, line(pp).dataStr, mm, i1, jisageOffset)
                    Case 8, 108
                        If xchkShowRuby = True Then writeNamisen(line(pp).dataStr, mm, i1, i2, jisageOffset, i3)
                    Case 9, 109
                        If xchkShowRuby = True Then writeNamisen(line(pp).dataStr, mm, i1, i2, jisageOffset, i3)
                    Case 11, 111
                        If xchkShowRuby = True Then writeNamisen(line(pp).dataStr, mm, i1, i2, jisageOffset, i3)
                End Select
            Next ts

            ' te and tt are set here, but the loop below reads line(pp+1) directly.
            te = line(pp + 1).rubyNum
            tt = line(pp + 1).rubyTopIndex
            '次の行から前にはみ出したルビを描く
            If line(pp + 1).rubyNum >= 1 Then
                For ts = 0 To line(pp + 1).rubyNum - 1
                    zz = ruby(line(pp + 1).rubyTopIndex + ts).dataStr
                    i1 = ruby(line(pp + 1).rubyTopIndex + ts).topPos
                    i2 = ruby(line(pp + 1).rubyTopIndex + ts).endPos
                    i3 = ruby(line(pp + 1).rubyTopIndex + ts).mode
                    If (i3 <= 2 Or i3 >= 5) And i1 <= 0 Then
                        yL = Left(zz, Len(zz) - Int((Len(zz) * i2) / (i2 - i1 + 1)))
                        oL = Right(zz, Int((Len(zz) * i2) / (i2 - i1 + 1)))
                        If Len(zz) = fCountStringBytes(zz) Then
                            e1 = InStrRev(yL, "-")
                            If e1 < InStrRev(yL, " ") Then
                                e1 = InStrRev(yL, " ")
                            End If
                            e3 = InStr(oL, "-")
                            If e3 = 0 Then e3 = Len(oL)
                            If e3 > InStr(oL, " ") And InStr(oL, " ") <> 0 Then
                                e3 = InStr(oL, " ")
                            End If

                            If e1 = 0 And e3 = Len(oL) Then
                                If Len(yL) >= Len(oL) Then
                                    yL = zz
                                    oL = ""
                                Else
                                    yL = ""
                                    oL = zz
                                End If
                            Else
                                If e1 < e3 Then
                                    oL = Mid(yL, e1 + 1) + oL
                                    yL = Left(yL, e1)
                                Else
                                    yL = yL + Left(oL, e3)
                                    oL = Mid(oL, e3 + 1)

                                End If
                            End If
                        Else
                            If i3 = 0 Or i3 = 100 Then
                                If Len(yL) >= 2 Then
                                    ch2 = Left(oL, 1)
                                    If ch2 = "ん" Or ch2 = "ゃ" Or ch2 = "ゅ" Or ch2 = "ょ" Or ch2 = "っ" Or ch2 = "ン" Or ch2 = "ャ" Or ch2 = "ュ" Or ch2 = "ョ" Or ch2 = "ッ" Then
                                        yL = Left(zz, Len(zz) - Int((Len(zz) * i2) / (i2 - i1 + 1)) - 1)
                                        oL = Right(zz, Int((Len(zz) * i2) / (i2 - i1 + 1)) + 1)

                                    End If
                                End If
                                If Len(oL) >= 3 Then
                                    ch2 = Left(oL, 1)
                                    If ch2 = "ん" Or ch2 = "ゃ" Or ch2 = "ゅ" Or ch2 = "ょ" Or ch2 = "っ" Or ch2 = "ン" Or ch2 = "ャ" Or ch2 = "ュ" Or ch2 = "ョ" Or ch2 = "ッ" Then
                                        yL = Left(zz, Len(zz) - Int((Len(zz) * i2) / (i2 - i1 + 1)) + 1)
                                        oL = Right(zz, Int((Len(zz) * i2) / (i2 - i1 + 1)) - 1)

                                    End If
                                End If
                            End If
                        End If
                        zz = yL
                        i1 = Len(line(pp).dataStr) + i1
                        i2 = Len(line(pp).dataStr)
                        ' When the ruby also reaches back before this line, the start is clamped
                        ' to 1. For modes 14 and 114 the text is then cut to its last
                        ' (lineLength-dd)*2 characters, where dd is jisageNumberOnce when it is
                        ' not negative and jisageNumber otherwise. For example, lineLength 40 and
                        ' dd 4 keep 72 characters.
                        If i1 <= 0 Then
                            i1 = 1

                            '本文の行と一致しないルビは削除する
                            If i3 = 14 Or i3 = 114 Then
                                If jisageNumberOnce >= 0 Then
                                    dd = jisageNumberOnce
                                Else
                                    dd = jisageNumber
                                End If
                                If Len(zz) > (lineLength - dd) * 2 Then
                                    zz = Right(zz, (lineLength - dd) * 2)
                                End If
                            End If
                        End If
                        ' This dispatch matches the one for the line's own entries, except that
                        ' kaeriten and kunten entries from the next line draw nothing here.
                        Select Case i3
                            Case 5 '下ルビ
                            Case 13 '傍点の注記
                            Case 103
                            Case 104
                            Case 105
                            Case 113
                            Case 0, 14, 100, 114 '上ルビ
                                If xchkShowRuby = True Or i3 = 14 Or i3 = 114 Then writeRubyString(zz, line(pp).dataStr, mm, i1, i2, jisageOffset, i3)

                            Case 1, 101 '上ルビの注記
                                If xchkShowRuby = True Then
                                    zz = Left(zz, Len(line(pp).dataStr))
                                    writeRubyString(zz, line(pp).dataStr, mm, i1, i2, jisageOffset, i3)
                                End If

                            Case 2, 102, 6, 7, 106, 107, 10, 110, 12, 112 '傍線

                                If xchkShowRuby = True Then writeBousen(line(pp).dataStr, mm, i1, i2, jisageOffset, i3)
                            Case 3 '返り点
                            Case 4 '訓点
                            Case 8, 108
                                If xchkShowRuby = True Then writeNamisen(line(pp).dataStr, mm, i1, i2, jisageOffset, i3)
                            Case 9, 109
                                If xchkShowRuby = True Then writeNamisen(line(pp).dataStr, mm, i1, i2, jisageOffset, i3)
                            Case 11, 111
                                If xchkShowRuby = True Then writeNamisen(line(pp).dataStr, mm, i1, i2, jisageOffset, i3)
                        End Select
                    End If

                Next ts
            End If
            ' Entries two lines ahead are handled only for modes 1, 2 and 5 upward, and only when
            ' at least one character falls on this line (i4 ≥ 1). Mode 0 ruby is therefore never
            ' carried back two lines, while 14 and 114 are.
            If line(pp + 2).rubyNum >= 1 Then
                For ts = 0 To line(pp + 2).rubyNum - 1
                    zz = ruby(line(pp + 2).rubyTopIndex + ts).dataStr
                    i1 = ruby(line(pp + 2).rubyTopIndex + ts).topPos
                    i2 = ruby(line(pp + 2).rubyTopIndex + ts).endPos
                    i3 = ruby(line(pp + 2).rubyTopIndex + ts).mode
                    i4 = Len(zz) - i2 - Len(line(pp + 1).dataStr)
                    If (i3 = 1 Or i3 = 2 Or i3 >= 5) And i1 <= 0 And i4 >= 1 Then
                        zz = Left(zz, i4)
                        i1 = Len(line(pp).dataStr) - i4 + 1
                        i2 = Len(line(pp).dataStr)
                        If i1 <= 0 Then
                            i1 = 1

                        End If
                        ' Case 14 and 114 come first, so those forms can be drawn from two lines
                        ' ahead. The line-based modes use the same share computed above.
                        Select Case i3
                            Case 14, 114 '上ルビ
                                If xchkShowRuby = True Or i3 = 14 Or i3 = 114 Then writeRubyString(zz, line(pp).dataStr, mm, i1, i2, jisageOffset, i3)

                            Case 1 '上ルビの注記
                                If xchkShowRuby = True Then
                                    zz = Left(zz, Len(line(pp).dataStr))
                                    writeRubyString(zz, line(pp).dataStr, mm, i1, i2, jisageOffset, i3)
                                End If


                            Case 2, 6, 7, 10, 12, 102, 106, 107, 110, 112 '傍線
                                If xchkShowRuby = True Then writeBousen(line(pp).dataStr, mm, i1, i2, jisageOffset, i3)
                            Case 8, 9, 11, 108, 109, 111
                                If xchkShowRuby = True Then writeNamisen(line(pp).dataStr, mm, i1, i2, jisageOffset, i3)
                            Case 3 '返り点
                            Case 4 '訓点
                            Case 5 '下ルビ
                        End Select
                    End If
                Next ts
            End If
            ' Three lines ahead, the text share is computed as before, but modes 14 and 114 have
            ' no case, so those forms are not drawn from this far.
            If line(pp + 3).rubyNum >= 1 Then
                For ts = 0 To line(pp + 3).rubyNum - 1
                    zz = ruby(line(pp + 3).rubyTopIndex + ts).dataStr
                    i1 = ruby(line(pp + 3).rubyTopIndex + ts).topPos
                    i2 = ruby(line(pp + 3).rubyTopIndex + ts).endPos
                    i3 = ruby(line(pp + 3).rubyTopIndex + ts).mode
                    i4 = Len(zz) - i2 - Len(line(pp + 1).dataStr) - Len(line(pp + 2).dataStr)
                    If (i3 = 1 Or i3 = 2 Or i3 >= 5) And i1 <= 0 And i4 >= 1 Then
                        zz = Left(zz, i4)
                        i1 = Len(line(pp).dataStr) - i4 + 1
                        i2 = Len(line(pp).dataStr)
                        If i1 <= 0 Then
                            i1 = 1
                        End If
                        Select Case i3
                            Case 1 '上ルビの注記
                                If xchkShowRuby = True Then
                                    zz = Left(zz, Len(line(pp).dataStr))
                                    writeRubyString(zz, line(pp).dataStr, mm, i1, i2, jisageOffset, i3)
                                End If


                            Case 2, 6, 7, 10, 12, 102, 106, 107, 110, 112 '傍線
                                If xchkShowRuby = True Then writeBousen(line(pp).dataStr, mm, i1, i2, jisageOffset, i3)
                            Case 8, 9, 11, 108, 109, 111
                                If xchkShowRuby = True Then writeNamisen(line(pp).dataStr, mm, i1, i2, jisageOffset, i3)
                            Case 3 '返り点
                            Case 4 '訓点
                            Case 5 '下ルビ
                            Case 103, 104, 105
                        End Select
                    End If
                Next ts
            End If
            ' Four lines ahead is the last look-ahead. Any entry spanning more lines contributes
            ' nothing to this column.
            If line(pp + 4).rubyNum >= 1 Then
                For ts = 0 To line(pp + 4).rubyNum - 1
                    zz = ruby(line(pp + 4).rubyTopIndex + ts).dataStr
                    i1 = ruby(line(pp + 4).rubyTopIndex + ts).topPos
                    i2 = ruby(line(pp + 4).rubyTopIndex + ts).endPos
                    i3 = ruby(line(pp + 4).rubyTopIndex + ts).mode
                    i4 = Len(zz) - i2 - Len(line(pp + 1).dataStr) - Len(line(pp + 2).dataStr) - Len(line(pp + 3).dataStr)

                    If (i3 = 1 Or i3 = 2 Or i3 >= 5) And i1 <= 0 And i4 >= 1 Then
                        zz = Left(zz, i4)
                        i1 = Len(line(pp).dataStr) - i4 + 1
                        i2 = Len(line(pp).dataStr)
                        If i1 <= 0 Then
                            i1 = 1
                        End If
                        Select Case i3
                            Case 1 '上ルビの注記
                                If xchkShowRuby = True Then
                                    zz = Left(zz, Len(line(pp).dataStr))
                                    writeRubyString(zz, line(pp).dataStr, mm, i1, i2, jisageOffset, i3)
                                End If


                            Case 2, 6, 7, 10, 12, 102, 106, 107, 110, 112 '傍線
                                If xchkShowRuby = True Then writeBousen(line(pp).dataStr, mm, i1, i2, jisageOffset, i3)
                            Case 8, 9, 11, 108, 109, 111
                                If xchkShowRuby = True Then writeNamisen(line(pp).dataStr, mm, i1, i2, jisageOffset, i3)
                            Case 3 '返り点
                            Case 4 '訓点
                            Case 5 '下ルビ
                            Case 103, 104, 105
                        End Select
                    End If
                Next ts
            End If
            If xchkRubyAntialias = True Then
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                g.PixelOffsetMode = Drawing.Drawing2D.PixelOffsetMode.HighQuality
            Else
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault
            End If

            '注記を描く
            te1 = line(pp).chuukiNum
            tt1 = line(pp).chuukiTopIndex
            For ts = tt1 To tt1 + te1 - 1
                str1 = chuuki(ts).dataStr

                i1 = chuuki(ts).topPos
                i2 = chuuki(ts).endPos
                i3 = chuuki(ts).mode
                kokokaraKokomade = chuuki(ts).pictureWidth
                ' Each annotation recomputes the indent, including the jiageOnce switch and the
                ' fontMagni rounding, because the ruby passes leave jisageOffset holding their
                ' last value.
                jisageOffset = line(pp).jisageNum / 2
                If line(pp).jiageOnce > 0 Then
                    If i1 >= line(pp).jiageOncePos Then jisageOffset = line(pp).jiageOnce / 2
                End If
                If fontMagni > 1 Then
                    If jisageOffset > 0 Then jisageOffset = Int(jisageOffset / fontMagni + 0.5)
                End If
                Select Case i3
                    Case 0 '後付注記
                        If xchkShowChuuki = True Then
                            ' On a blank line a trailing annotation is drawn centred. Otherwise
                            ' its cell position is half of fCountStringBytes of the text up to and
                            ' including i1.
                            If RTrim(line(pp).dataStr) = "" Then
                                writeChuukiCharacterCenter(str1, line(pp).dataStr, mm, i1 + jisageOffset)
                            Else
                                chuukiXpos = fCountStringBytes(Left(line(pp).dataStr, i1)) / 2
                                ' The position is stored in the list for this side so that it can
                                ' be used after drawing. chuukiMax is kept equal to the running
                                ' count, which grows by one per trailing annotation.
                                If side = 1 Then
                                    chuukiPosition1(chuukiCounter1).mm = mm
                                    chuukiPosition1(chuukiCounter1).nn = (chuukiXpos + jisageOffset) * fontMagni
                                    chuukiPosition1(chuukiCounter1).str = str1
                                    chuukiPosition1(chuukiCounter1).fontmagni = fontMagni
                                    chuukiCounter1 += 1
                                    chuukiMax1 = chuukiCounter1
                                Else
                                    chuukiPosition2(chuukiCounter2).mm = mm
                                    chuukiPosition2(chuukiCounter2).nn = (chuukiXpos + jisageOffset) * fontMagni
                                    chuukiPosition2(chuukiCounter2).str = str1
                                    chuukiPosition2(chuukiCounter2).fontmagni = fontMagni
                                    chuukiCounter2 += 1
                                    chuukiMax2 = chuukiCounter2
                                End If
                                '画像ファイルの注記は画像を描く
                                If InStr(str1.ToLower(), ".png") <> 0 Or InStr(str1.ToLower(), ".jpg") <> 0 Or InStr(str1.ToLower(), ".gif") <> 0 Or InStr(str1.ToLower(), ".bmp") <> 0 Then
                                    Try
                                        Dim imx, imy As Integer
                                        Dim Image1 As System.Drawing.Image = Image.FromFile((Path.GetDirectoryName(currentFilePath) + "\" + str1).Replace("\", "/"))
                                        Dim imageWidth As Object
                                        Dim imageHeight As Object = Image1.Height
                                        imageWidth = Image1.Width
                                        Dim orgHeight As Object = imageHeight
                                        ' The image is scaled to the main cell height plus 1,
                                        ' keeping its shape. If it is then wider than the font
                                        ' plus two line spaces, it is shrunk to that width. For
                                        ' example, 100×50 at font 16 becomes 34×17, and with
                                        ' lineSpace 6 it is capped to 28×14.
                                        imageHeight = (mainFontSize * fontMagni) + 1
                                        imageWidth = imageWidth * imageHeight / orgHeight
                                        Dim orgWidth As Object = imageWidth
                                        If imageWidth > mainFontSize + lineSpace * 2 Then '画像の幅が大きすぎるならば
                                            imageWidth = mainFontSize + lineSpace * 2
                                            imageHeight = imageHeight * imageWidth / orgWidth
                                        End If
                                        ' imxx is the column's left edge, and imx centres the
                                        ' image on the magnified cell. The cell is first filled
                                        ' white so that the image covers the base glyph beneath.
                                        imx = (leftMargin + (mainFontSize + lineSpace) * (lineSize - mm) + 1) - (mainFontSize * (fontMagni - 1)) - 1
                                        Dim imxx As Integer = imx
                                        imx = imx - (imageWidth - mainFontSize * fontMagni) / 2 + 1
                                        imy = topMargin + ((chuukiXpos + jisageOffset) * fontMagni - 1) * (mainFontSize + characterSpace) - (mainFontSize * (fontMagni - 1))
                                        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                                        g.FillRectangle(Brushes.White, imxx + 1, imy, (mainFontSize * fontMagni) - 1, (mainFontSize * fontMagni) + 1)
                                        g.DrawImage(Image1, imx, imy, imageWidth, imageHeight)
                                        ' A vertical marker line is drawn beside the image. xpos1
                                        ' and xpos2 are reused here as its top and bottom pixels,
                                        ' which is possible because the character loop for this
                                        ' column is already finished.
                                        Dim xpos11 As Decimal
                                        Dim xpos22 As Decimal
                                        xpos11 = (chuukiXpos + jisageOffset) * fontMagni
                                        Dim p As System.Drawing.Pen = New Pen(Color.FromArgb(255, chuukiColor_R, chuukiColor_G, chuukiColor_B))
                                        ' The marker never starts above the indented first cell.
                                        If xpos11 < 1 + jisageOffset Then xpos11 = 1 + jisageOffset

                                        xpos22 = imx + 1
                                        ' Narrow images, no wider than the font plus 1, put the
                                        ' marker at a fixed offset from the column instead of next
                                        ' to the image.
                                        If imageWidth <= mainFontSize + 1 Then
                                            xpos22 = (leftMargin + (mainFontSize + lineSpace) * (lineSize - mm) + 1) - (mainFontSize * (fontMagni - 1) / 1.2)
                                        End If
                                        xpos22 = xpos22 - 1
                                        xpos1 = topMargin + (xpos11 - 1) * (mainFontSize + characterSpace) - (mainFontSize * (fontMagni - 1))
                                        xpos2 = topMargin + (xpos11 * (mainFontSize + characterSpace))
                                        g.DrawLine(p, New Point(xpos22, xpos1 + 1), New Point(xpos22, xpos2))
                                        p.Dispose()
                                        Image1.Dispose()

                                    Catch ex As Exception
                                        MessageBox.Show("画像ファイル　" + Path.GetDirectoryName(currentFilePath) + "\" + str1 + vbNewLine & vbNewLine & "が読み込めません　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                                    End Try
                                Else
                                    ' Non-image annotations get a marker line. Text naming .csv or
                                    ' .txt gets a fixed two-character label. Other text is drawn
                                    ' only when directDispChuuki is on.
                                    writeChuukiCharacterLine(str1, line(pp).dataStr, mm, ((chuukiXpos + jisageOffset) * fontMagni))
                                    If InStr(str1.ToLower(), ".csv") <> 0 Then
                                        writeChuukiCharacter("表組", line(pp).dataStr, mm, ((chuukiXpos + jisageOffset) * fontMagni))
                                    Else
                                        If InStr(str1.ToLower(), ".txt") <> 0 Then
                                            writeChuukiCharacter("文書", line(pp).dataStr, mm, ((chuukiXpos + jisageOffset) * fontMagni))
                                        Else

                                            If directDispChuuki Then
                                                ' Placement 0 draws at the cell and 1 draws 0.4 cell
                                                ' lower. Placement 2 ends the text at the next cell:
                                                ' a 4-character note with ruby size 8 and main size
                                                ' 16 starts 2.4 cells above it.
                                                Select Case kokokaraKokomade
                                                    Case 0
                                                        writeChuukiCharacter(str1, line(pp).dataStr, mm, ((chuukiXpos + jisageOffset) * fontMagni))
                                                    Case 1
                                                        writeChuukiCharacter(str1, line(pp).dataStr, mm, ((chuukiXpos + jisageOffset) * fontMagni) + 0.4)

                                                    Case 2

                                                        writeChuukiCharacter(str1, line(pp).dataStr, mm, ((chuukiXpos + jisageOffset + 1) * fontMagni) - ((Len(str1) * rubyFontSize) / mainFontSize) - 0.4)
                                                End Select
                                            End If


                                        End If
                                    End If


                                End If

                            End If
                        End If

                    ' Pictures are drawn only when picture display is on. The ddMinimum rule set
                    ' in WritePage keeps repeated picture entries from drawing again on one page.
                    Case 1 '画像
                        If xchkShowPicture Then
                            If i1 < ddMinimum Or i1 = 0 Then
                                ddMinimum = i1
                                Call writePicture(str1, mm, i1, i2, chuuki(ts).pictureWidth, chuuki(ts).pictureHeight)
                            End If
                        End If


                    ' Annotations placed before the text draw over a base character, so bold and
                    ' italic are taken again from the line attribute or the style table at i1.
                    Case 2 '前付注記

                        If line(pp).attribute = 10 Or line(pp).attribute = 11 Then
                            isItalic = True
                        Else
                            If a(i1) = 10 Or a(i1) = 11 Then
                                isItalic = True
                            Else
                                isItalic = False
                            End If
                        End If
                        If line(pp).attribute = 1 Or line(pp).attribute = 11 Then
                            mainFontName = boldFontName
                            isBold = True
                        Else
                            If a(i1) = 1 Or a(i1) = 11 Then
                                mainFontName = boldFontName
                                isBold = True
                            Else
                                mainFontName = normalMainFontName
                                isBold = False
                            End If
                        End If
                        chuukiXpos = fCountStringBytes(Left(line(pp).dataStr, i1)) / 2
                        ' Mid returns an empty string when i1 lies past the end of the line. In
                        ' that case, or over a circle or box placeholder, the text is drawn small:
                        ' one character as a small letter, more as a small horizontal group.
                        If Mid(line(pp).dataStr, i1, 1) = "" Or Mid(line(pp).dataStr, i1, 1) = "◯" Or Mid(line(pp).dataStr, i1, 1) = "☐" Then
                            If Len(str1) = 1 Then
                                writeMainKogaki(str1, mm, ((chuukiXpos + jisageOffset) * fontMagni))
                            Else
                                writeMainTateChuuYokoKogaki(str1, mm, ((chuukiXpos + jisageOffset) * fontMagni))
                            End If
                        Else
                            ' A full-width vertical bar is drawn turned left. A single character
                            ' is widened to full width when replaceHanToZen is on, and other text
                            ' is drawn as horizontal-in-vertical.
                            If str1 = "｜" Then
                                writeMainCharacterRotateLeft("｜", mm, ((chuukiXpos + jisageOffset) * fontMagni))
                            Else
                                If Len(str1) = 1 And replaceHanToZen = True Then
                                    Dim str2
                                    str2 = StrConv(str1, VbStrConv.Wide, 0)
                                    writeMainTateChuuYoko(str2, mm, ((chuukiXpos + jisageOffset) * fontMagni))
                                Else

                                    writeMainTateChuuYoko(str1, mm, ((chuukiXpos + jisageOffset) * fontMagni))
                                End If
                            End If
                        End If


                    ' Superscript takes its style from position i1 in the same way, then draws at
                    ' the annotation cell scaled by fontMagni.
                    Case 3 '上付き文字

                        If line(pp).attribute = 10 Or line(pp).attribute = 11 Then
                            isItalic = True
                        Else
                            If a(i1) = 10 Or a(i1) = 11 Then
                                isItalic = True
                            Else
                                isItalic = False
                            End If
                        End If
                        If line(pp).attribute = 1 Or line(pp).attribute = 11 Then
                            mainFontName = boldFontName
                            isBold = True
                        Else
                            If a(i1) = 1 Or a(i1) = 11 Then
                                mainFontName = boldFontName
                                isBold = True
                            Else
                                mainFontName = normalMainFontName
                                isBold = False
                            End If
                        End If
                        chuukiXpos = fCountStringBytes(Left(line(pp).dataStr, i1)) / 2
                        writeUwatsukiMoji(str1, mm, ((chuukiXpos + jisageOffset) * fontMagni))
                    ' Subscript follows the same style and position rules as superscript.
                    Case 4 '下付き文字
                        If line(pp).attribute = 10 Or line(pp).attribute = 11 Then
                            isItalic = True
                        Else
                            If a(i1) = 10 Or a(i1) = 11 Then
                                isItalic = True
                            Else
                                isItalic = False
                            End If
                        End If
                        If line(pp).attribute = 1 Or line(pp).attribute = 11 Then
                            mainFontName = boldFontName
                            isBold = True
                        Else
                            If a(i1) = 1 Or a(i1) = 11 Then
                                mainFontName = boldFontName
                                isBold = True
                            Else
                                mainFontName = normalMainFontName
                                isBold = False
                            End If
                        End If
                        chuukiXpos = fCountStringBytes(Left(line(pp).dataStr, i1)) / 2
                        writeShitatsukiMoji(str1, mm, ((chuukiXpos + jisageOffset) * fontMagni))

                    ' Small letters follow the same rules and are drawn at the magnified cell.
                    Case 5 '小書き

                        If line(pp).attribute = 10 Or line(pp).attribute = 11 Then
                            isItalic = True
                        Else
                            If a(i1) = 10 Or a(i1) = 11 Then
                                isItalic = True
                            Else
                                isItalic = False
                            End If
                        End If
                        If line(pp).attribute = 1 Or line(pp).attribute = 11 Then
                            mainFontName = boldFontName
                            isBold = True
                        Else
                            If a(i1) = 1 Or a(i1) = 11 Then
                                mainFontName = boldFontName
                                isBold = True
                            Else
                                mainFontName = normalMainFontName
                                isBold = False
                            End If
                        End If
                        chuukiXpos = fCountStringBytes(Left(line(pp).dataStr, i1)) / 2
                        writeMainKogaki(str1, mm, ((chuukiXpos + jisageOffset) * fontMagni))
                    ' A gaiji replacement chooses its font by the gaiji settings. Unlike the
                    ' per-character loop, setting 0 here restores the normal or bold font
                    ' explicitly. It is drawn half-width, and its position is not multiplied by
                    ' fontMagni.
                    Case 9 '外字置換え

                        If line(pp).attribute = 10 Or line(pp).attribute = 11 Then
                            isItalic = True
                        Else
                            If a(i1) = 10 Or a(i1) = 11 Then
                                isItalic = True
                            Else
                                isItalic = False
                            End If
                        End If
                        If line(pp).attribute = 1 Or line(pp).attribute = 11 Then
                            mainFontName = boldFontName
                            isBold = True
                        Else
                            If a(i1) = 1 Or a(i1) = 11 Then
                                mainFontName = boldFontName
                                isBold = True
                            Else
                                mainFontName = normalMainFontName
                                isBold = False
                            End If
                        End If
                        If mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック" Then
                            If isBold <> True Then
                                Select Case ReplaceGaijiFontNormal
                                    Case 0
                                        mainFontName = normalMainFontName
                                    Case 1
                                        mainFontName = "ＭＳ 明朝"
                                    Case 2
                                        mainFontName = "ＭＳ ゴシック"
                                End Select
                            Else
                                Select Case ReplaceGaijiFontBold
                                    Case 0
                                        mainFontName = boldFontName
                                    Case 1
                                        mainFontName = "ＭＳ 明朝"
                                    Case 2
                                        mainFontName = "ＭＳ ゴシック"
                                End Select

                            End If
                        End If

                        chuukiXpos = fCountStringBytes(Left(line(pp).dataStr, i1)) / 2
                        writeMainCharacter(str1, mm, (chuukiXpos + jisageOffset), 1)

                    ' Wide text is positioned from one byte past the prefix, so 5 prefix bytes
                    ' give cell 3. The text is narrowed before it is drawn with width code 3.
                    Case 11 'ワイド
                        If line(pp).attribute = 10 Or line(pp).attribute = 11 Then
                            isItalic = True
                        Else
                            If a(i1) = 10 Or a(i1) = 11 Then
                                isItalic = True
                            Else
                                isItalic = False
                            End If
                        End If
                        If line(pp).attribute = 1 Or line(pp).attribute = 11 Then
                            mainFontName = boldFontName
                            isBold = True
                        Else
                            If a(i1) = 1 Or a(i1) = 11 Then
                                mainFontName = boldFontName
                                isBold = True
                            Else
                                mainFontName = normalMainFontName
                                isBold = False
                            End If
                        End If
                        chuukiXpos = (fCountStringBytes(Left(line(pp).dataStr, i1)) + 1) / 2
                        str1 = StrConv(str1, VbStrConv.Narrow, 0)
                        writeMainCharacter(str1, mm, (chuukiXpos + jisageOffset), 3)
                    ' Mode 12 matches the wide case except that it draws with width code 4.
                    Case 12

                        If line(pp).attribute = 10 Or line(pp).attribute = 11 Then
                            isItalic = True
                        Else
                            If a(i1) = 10 Or a(i1) = 11 Then
                                isItalic = True
                            Else
                                isItalic = False
                            End If
                        End If
                        If line(pp).attribute = 1 Or line(pp).attribute = 11 Then
                            mainFontName = boldFontName
                            isBold = True
                        Else
                            If a(i1) = 1 Or a(i1) = 11 Then
                                mainFontName = boldFontName
                                isBold = True
                            Else
                                mainFontName = normalMainFontName
                                isBold = False
                            End If
                        End If
                        chuukiXpos = (fCountStringBytes(Left(line(pp).dataStr, i1)) + 1) / 2
                        str1 = StrConv(str1, VbStrConv.Narrow, 0)
                        writeMainCharacter(str1, mm, (chuukiXpos + jisageOffset), 4)
                End Select
            Next ts

            'ケイ囲みを描く
            If Kptr >= 1 Then
                Dim xx As Integer
                For xx = 0 To Kptr - 1
                    If pp >= keigakomi(xx).right And pp <= keigakomi(xx).left Then
                        If pp = keigakomi(xx).right Then
                            drawKeigakomi(pp - topLineNumber, keigakomi(xx).topPos, keigakomi(xx).endPOs, 0)
                        End If
                        If pp > keigakomi(xx).right And pp < keigakomi(xx).left Then
                            drawKeigakomi(pp - topLineNumber, keigakomi(xx).topPos, keigakomi(xx).endPOs, 1)
                        End If
                        If pp = keigakomi(xx).left Then
                            drawKeigakomi(pp - topLineNumber, keigakomi(xx).topPos, keigakomi(xx).endPOs, 2)
                        End If
                        Exit For
                    End If
                Next xx
            End If

            '柱をかく
            If mm = 1 Then
                If wPageMode = True Then
                    hashiraLine(side)

                End If
            End If
        End If
        ' This and the page-number block run even for columns past lastLine. A side-1 column gets
        ' a number when topLineNumber+mm-1 is a multiple of lineSize, for example top 20, size 10
        ' and mm 1. On side 2 the test uses topLineNumber+mm, for example mm 10.
        Dim hashiraFlag As Boolean

        If side = 1 Then
            hashiraFlag = (Int((topLineNumber + mm - 1) / lineSize) = (topLineNumber + mm - 1) / lineSize)
        Else
            hashiraFlag = (Int((topLineNumber + mm) / lineSize) = (topLineNumber + mm) / lineSize)
        End If
        If hashiraFlag Then
            'ノンブルを書く
            Dim ss As String
            ' rightPageNumber is 1+Int((top-lineSize)/lineSize)+1 when mm is 1 and +2 otherwise,
            ' so top 20 and size 10 give 3. Under this condition side 1 shows one less, 2, and
            ' side 2 shows rightPageNumber. Otherwise side 1 shows it and side 2 shows one more.
            ' Side 2 reuses the value left by the most recent side-1 call.
            If leftOrRight = True Or blancPageExist = True Or (autoLeftOrRight = True And hanreiExist = True) Then
                If side = 1 Then
                    If mm = 1 Then
                        rightPageNumber = 1 + Int((topLineNumber - lineSize) / lineSize) + 1
                        ss = (rightPageNumber - 1).ToString.PadLeft(4, " "c)
                    Else
                        rightPageNumber = 1 + Int((topLineNumber - lineSize) / lineSize) + 2
                        ss = (rightPageNumber - 1).ToString.PadLeft(4, " "c)
                    End If
                Else
                    If mm = 1 Then
                        ss = rightPageNumber.ToString.PadLeft(4, " "c)
                    Else
                        ss = rightPageNumber.ToString.PadLeft(4, " "c)
                    End If
                End If
            Else
                If side = 1 Then
                    If mm = 1 Then
                        rightPageNumber = 1 + Int((topLineNumber - lineSize) / lineSize) + 1
                        ss = rightPageNumber.ToString.PadLeft(4, " "c)
                    Else
                        rightPageNumber = 1 + Int((topLineNumber - lineSize) / lineSize) + 2
                        ss = rightPageNumber.ToString.PadLeft(4, " "c)
                    End If
                Else
                    If mm = 1 Then
                        ss = (rightPageNumber + 1).ToString.PadLeft(4, " "c)
                    Else
                        ss = (rightPageNumber + 1).ToString.PadLeft(4, " "c)
                    End If
                End If
            End If
            ' A zero-padded copy is kept for other uses. For example, "   3" becomes "0003", then
            ' "00003", then its last 3 characters, "003". Four characters are kept once the total
            ' reaches 1000 pages.
            pageNumberString2 = Replace(ss, " ", "0")
            pageNumberString2 = "0" + pageNumberString2
            If Int(lastLine / lineSize) + 1 >= 1000 Then
                pageNumberString2 = Right("0" + pageNumberString2, 4)
            Else
                pageNumberString2 = Right("0" + pageNumberString2, 3)
            End If

            'ノンブルに総ページ数をつける
            If xchkshowPageNumber = True Then
                If xchkShowTotalPageNumber = True Then
                    If leftOrRight = True Or blancPageExist = True Or (autoLeftOrRight = True And hanreiExist = True) Then
                        ss = ss + "/" + Int(lastLine / lineSize).ToString
                    Else
                        ss = ss + "/" + (Int(lastLine / lineSize) + 1).ToString
                    End If
                End If
            Else
                ss = ""
            End If
            ' A number whose first non-blank character is 0 is blanked, so page 0 is never
            ' printed, for example "   0/9".
            If ss <> "" Then
                If Left(Trim(ss), 1) = "0" Then ss = ""
            End If

            ' When the TrackBar is always shown, the number is raised above it by one button size
            ' plus 3.
            Dim trackbarMargin As Integer
            If trackBaralwaysVisible = True Then
                trackbarMargin = buttonSize + 3
            Else
                trackbarMargin = 0
            End If
            Dim Form11Size As Size
            Form11Size = Form1.ClientSize
            ' With a total count the wider text starts further left. Without it, a fixed smaller
            ' offset is used.
            If xchkShowTotalPageNumber = True Then
                writePageNumbers(ss, leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) - mainFontSize - (mainFontSize * 5) / 10, Form11Size.Height - (mainFontSize * 3) / 5 - mainFontSize / 5 - trackbarMargin - 1, 0)
            Else
                writePageNumbers(ss, leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) - mainFontSize + (mainFontSize * 7) / 20, Form11Size.Height - (mainFontSize * 3) / 5 - mainFontSize / 5 - trackbarMargin - 1, 0)
            End If

        End If

    End Sub


    'ルビを書く
    'mmは本文の右から何番目の行か
    Public Sub writeRubyString(ByVal rStr As String, ByVal allStr As String, ByVal mm As Integer, ByVal tpos As Integer, ByVal epos As Integer, ByVal jisageoffset As Decimal, ByVal mode As Integer)
        ' writeRubyString draws rStr beside base characters tpos to epos of allStr in column mm.
        ' It picks one of several layouts from the ruby length against the base byte width. Modes
        ' 14 and 114 go straight to the long layout with the ruby font halved. Every path ends at
        ' kainyuu, which restores rubyFontSize.
        Dim xpos, xpos1, ypos, ypos1 As Decimal
        Dim it, its, ie, iee As Decimal
        Dim yplus, ipo, yAdjust As Decimal
        Dim ss_i As Integer
        Dim ss As String
        Dim ipa As String
        Dim xposh As Decimal
        Dim yTop As Integer
        Dim mstep2, yMinusOffset As Integer
        'yMinusOffset：垂直位置移動幅　ルビ、注記の位置の調整
        Dim sub_rubyFontSize As Decimal

        ' After a ruby was shifted sideways, its side's tracker is cleared, so the next ruby
        ' starts in the normal position instead of stacking further out. Modes 14 and 114 neither
        ' clear nor use the trackers.
        If Not (mode = 14) And Not (mode = 114) Then
            If rubyShiftFlag Then
                lastRubyPos = -100
                rubyShiftFlag = False
            End If
            If rubyShiftFlagLeft Then
                lastRubyPosLeft = -100
                rubyShiftFlagLeft = False
            End If
        End If

        ' A vertical nudge used by the later layouts. Sizes below 19 keep the default of 0.
        Select Case mainFontSize
            Case 19, 21
                yMinusOffset = 1
            Case 20
                yMinusOffset = 2
            Case 22, 23
                yMinusOffset = 0
            Case 24, 25
                yMinusOffset = -1
            Case Is >= 26
                yMinusOffset = -2
        End Select
        mstep2 = 1
        ' it and its count ruby and base characters. ie and iee are the fCountStringBytes values
        ' of the ruby and the base, and iee drives the layout choice.
        ss = Mid(allStr, tpos, epos - tpos + 1)
        it = Len(rStr) '   it=ルビの文字数
        its = Len(ss)  '   its=親文字の文字数
        ie = fCountStringBytes(rStr)
        iee = fCountStringBytes(ss)
        ' xposh and xpos1 are the pixel offsets below topMargin of the base's start and end. For
        ' example, size 16, spacing 2, no indent, and two full-width characters before tpos 3 give
        ' xposh = 32+2 = 34. An end through epos 4 gives xpos1 = 64+6 = 70.
        xposh = ((mainFontSize * ((fCountStringBytes(Left(allStr, tpos - 1)) / 2) + jisageoffset)) + (characterSpace * ((tpos - 1) + jisageoffset - 1))) * fontMagni
        xpos1 = (((mainFontSize * ((fCountStringBytes(Left(allStr, epos)) / 2) + jisageoffset)) + (characterSpace * ((epos) + jisageoffset - 1)))) * fontMagni

        ' In the default case the ruby column starts 1 pixel right of the base column. For
        ' example, margin 20, size 16, lineSpace 8, lineSize 10 and mm 1 give 20+216+16+1 = 253.
        ' Modes 14 and 114 sit inside the base column, and their ruby size becomes half the main
        ' size until the end of the call.
        Select Case mode
            Case 114 '字をメイン文字より小さくする
                xpos = ((leftMargin + ((mainFontSize + lineSpace) * (lineSize - mm)) + mainFontSize) - (mainFontSize * fontMagni))
                sub_rubyFontSize = rubyFontSize
                rubyFontSize = mainFontSize / 2

            Case 14 '字をメイン文字より小さくする
                xpos = leftMargin + ((mainFontSize + lineSpace) * (lineSize - mm)) + mainFontSize - ((mainFontSize * fontMagni) / 2) + 1
                sub_rubyFontSize = rubyFontSize
                rubyFontSize = mainFontSize / 2
            Case Else
                xpos = (leftMargin + ((mainFontSize + lineSpace) * (lineSize - mm)) + mainFontSize) + mstep2
                sub_rubyFontSize = rubyFontSize
        End Select

        If mode = 14 Or mode = 114 Then
            GoTo Dokijage
        End If

        '半角のルビ
        If Len(rStr) = fCountStringBytes(rStr) Then

            ypos = ((rubyFontSize / 2) * it) + (characterSpace * (its - 1))
            For ss_i = 0 To it - 1
                ypos1 = (topMargin + xposh) - (((ypos - xpos1 + xposh) - ((fontMagni * characterSpace * iee) / 2)) / 2) + ((rubyFontSize * ss_i) / 2)
                ypos1 += 2
                If mainFontSize >= 21 Then
                    ypos1 += 1
                End If
                ' Only the first ruby character is tested for collision. If it starts within 0.85
                ' ruby sizes of where the previous ruby on this side ended, the whole run moves
                ' 0.85 ruby sizes outward: right for normal modes, left for modes 100 and above.
                If ss_i = 0 Then
                    If (mode >= 100) Then
                        If rubyShift And (ypos1 < lastRubyPosLeft + rubyFontSize * 0.9) Then
                            xpos = xpos - rubyFontSize * 0.85
                            rubyShiftFlagLeft = True
                        End If
                    Else
                        If rubyShift And (ypos1 < lastRubyPos + rubyFontSize * 0.9) Then
                            xpos = xpos + rubyFontSize * 0.85
                            rubyShiftFlag = True
                        End If
                    End If

                End If
                ' After each character, the tracker for this side records its top position, so the
                ' last character drawn sets where the next ruby may start.
                writeRubyCharacter(Mid(rStr, (ss_i + 1), 1), xpos, ypos1, mode)
                If mode >= 100 Then
                    lastRubyPosLeft = CInt(ypos1)
                Else
                    lastRubyPos = CInt(ypos1)
                End If
            Next ss_i
            GoTo kainyuu
        End If

        'ルビの長さが親文字の半分の時
        If it * 2 = iee Then
            yplus = ((mainFontSize - rubyFontSize) / 2 + characterSpace + 3) * fontMagni
            If its = 0 Then its = 1
            ipo = ((iee / 2) * (mainFontSize + characterSpace) * fontMagni - characterSpace * 0) / it
            For ss_i = 0 To it - 1
                If ss_i <= it - 2 Then
                    ' A slash followed by a backslash or a voicing mark is drawn as one long glyph
                    ' at the pair's position. The tracker then records its end, one ruby size
                    ' lower, and the second character of the pair is skipped by the check below.
                    If Mid(rStr, ss_i + 1, 1) = "／" And Mid(rStr, ss_i + 2, 1) = "＼" Then
                        ypos1 = topMargin + xposh + yplus + (ipo * ss_i)
                        If ss_i = 0 Then
                            If (mode >= 100) Then
                                If rubyShift And (ypos1 < lastRubyPosLeft + rubyFontSize * 1.8) Then
                                    xpos = xpos - rubyFontSize * 0.75
                                    rubyShiftFlagLeft = True
                                End If
                            Else
                                If rubyShift And (ypos1 < lastRubyPos + rubyFontSize * 1.8) Then
                                    xpos = xpos + rubyFontSize * 0.75
                                    rubyShiftFlag = True
                                End If
                            End If
                        End If
                        writeRubyCharacterLong("く", xpos, ypos1, mode)
                        If mode >= 100 Then
                            lastRubyPosLeft = CInt(ypos1 + rubyFontSize)
                        Else
                            lastRubyPos = CInt(ypos1 + rubyFontSize)
                        End If
                        Continue For
                    End If
                    If Mid(rStr, ss_i + 1, 1) = "／" And (Mid(rStr, ss_i + 2, 1) = "″" Or Mid(rStr, ss_i + 2, 1) = "゛") Then
                        ypos1 = topMargin + xposh + yplus + (ipo * ss_i)
                        If ss_i = 0 Then
                            If (mode >= 100) Then
                                If rubyShift And (ypos1 < lastRubyPosLeft + rubyFontSize * 0.9) Then
                                    xpos = xpos - rubyFontSize * 0.75
                                    rubyShiftFlagLeft = True
                                End If
                            Else
                                If rubyShift And (ypos1 < lastRubyPos + rubyFontSize * 0.9) Then
                                    xpos = xpos + rubyFontSize * 0.75
                                    rubyShiftFlag = True
                                End If
                            End If
                        End If
                        writeRubyCharacterLong("ぐ", xpos, ypos1, mode)
                        If mode >= 100 Then
                            lastRubyPosLeft = CInt(ypos1 + rubyFontSize)
                        Else
                            lastRubyPos = CInt(ypos1 + rubyFontSize)
                        End If
                        Continue For
                    End If
                End If

                ' Skips the character that completed a long kunoji pair on the previous pass.
                If ss_i >= 1 Then
                    If (Mid(rStr, ss_i, 1) = "／" And Mid(rStr, ss_i + 1, 1) = "＼") Or (Mid(rStr, ss_i, 1) = "／" And (Mid(rStr, ss_i + 1, 1) = "″" Or Mid(rStr, ss_i + 1, 1) = "゛")) Then Continue For
                End If
                ' Half-width ruby characters are pushed down a quarter ruby size so that they sit
                ' centred in the full-width pitch.
                If fHanOrZen(Mid(rStr, ss_i + 1, 1)) = 1 Then
                    '半角英数字の場合
                    ypos1 = topMargin + xposh + yplus + (ipo * ss_i) + (rubyFontSize / 4)
                Else
                    ypos1 = topMargin + xposh + yplus + (ipo * ss_i)
                End If
                ' Per-size pixel correction: 1 up for sizes up to 17, 2 for sizes 18 to 26 and 3
                ' for sizes from 27 upward.
                Select Case mainFontSize
                    Case Is <= 14
                        ypos1 = ypos1 - 1
                    Case 15
                        ypos1 = ypos1 - 1
                    Case 16
                        ypos1 = ypos1 - 1
                    Case 17
                        ypos1 = ypos1 - 1
                    Case 18
                        ypos1 = ypos1 - 2
                    Case 19
                        ypos1 = ypos1 - 2
                    Case 20
                        ypos1 = ypos1 - 2
                    Case 21
                        ypos1 = ypos1 - 2
                    Case 22
                        ypos1 = ypos1 - 2
                    Case 23
                        ypos1 = ypos1 - 2
                    Case 24
                        ypos1 = ypos1 - 2
                    Case 25
                        ypos1 = ypos1 - 2
                    Case 26
                        ypos1 = ypos1 - 2
                    Case 27
                        ypos1 = ypos1 - 3
                    Case 28
                        ypos1 = ypos1 - 3
                    Case 29
                        ypos1 = ypos1 - 3
                    Case 30
                        ypos1 = ypos1 - 3
                    Case 31
                        ypos1 = ypos1 - 3
                    Case 32
                        ypos1 = ypos1 - 3
                    Case Is >= 33
                        ypos1 = ypos1 - 3
                End Select
                If ss_i = 0 Then
                    If (mode >= 100) Then
                        If rubyShift And (ypos1 < lastRubyPosLeft + rubyFontSize * 0.9) Then
                            xpos = xpos - rubyFontSize * 0.75
                            rubyShiftFlagLeft = True
                        End If
                    Else
                        If rubyShift And (ypos1 < lastRubyPos + rubyFontSize * 0.9) Then
                            xpos = xpos + rubyFontSize * 0.75
                            rubyShiftFlag = True
                        End If
                    End If
                End If
                writeRubyCharacter(Mid(rStr, ss_i + 1, 1), xpos, ypos1, mode)
                If mode >= 100 Then
                    lastRubyPosLeft = CInt(ypos1)
                Else
                    lastRubyPos = CInt(ypos1)
                End If
            Next ss_i
            GoTo kainyuu
        End If

        'ルビが１字の時
        If Len(rStr) = 1 Then
            ipa = rStr
            ypos1 = (topMargin + xposh) + ((xpos1 - xposh) / 2)
            If its = 1 Then
                If fHanOrZen(Mid(allStr, tpos, 1)) = 1 Then
                    ypos1 = ypos1 + rubyFontSize * 0.36
                End If
            End If

            Select Case mainFontSize
                Case Is <= 14
                    ypos1 = ypos1 - 1
                Case 15
                    ypos1 = ypos1 - 2
                Case 16
                    ypos1 = ypos1 - 2
                Case 17
                    ypos1 = ypos1 - 2
                Case 18
                    ypos1 = ypos1 - 2
                Case 19
                    ypos1 = ypos1 - 3
                Case 20
                    ypos1 = ypos1 - 4
                Case 21
                    ypos1 = ypos1 - 4
                Case 22
                    ypos1 = ypos1 - 5
                Case 23
                    ypos1 = ypos1 - 5
                Case 24
                    ypos1 = ypos1 - 5
                Case 25
                    ypos1 = ypos1 - 6
                Case 26
                    ypos1 = ypos1 - 6
                Case 27
                    ypos1 = ypos1 - 6
                Case 28
                    ypos1 = ypos1 - 6
                Case 29
                    ypos1 = ypos1 - 7
                Case 30
                    ypos1 = ypos1 - 7
                Case 31
                    ypos1 = ypos1 - 7
                Case 32
                    ypos1 = ypos1 - 8
                Case Is >= 33
                    ypos1 = ypos1 - 8
            End Select

            If (mode >= 100) Then
                If rubyShift And (ypos1 < lastRubyPosLeft + rubyFontSize * 0.9) Then
                    xpos = xpos - rubyFontSize * 0.75
                    rubyShiftFlagLeft = True
                End If
            Else
                If rubyShift And (ypos1 < lastRubyPos + rubyFontSize * 0.9) Then
                    xpos = xpos + rubyFontSize * 0.75
                    rubyShiftFlag = True
                End If
            End If
            writeRubyCharacter(ipa, xpos, ypos1, mode)
            If mode >= 100 Then
                lastRubyPosLeft = CInt(ypos1)
            Else
                lastRubyPos = CInt(ypos1)
            End If
            GoTo kainyuu
        End If

        'ルビのフォントが本文の半分でルビの文字数が親文字の幅と等しい時
        If mainFontSize = 2 * rubyFontSize And it = iee Then
            yAdjust = (((mainFontSize * fontMagni) - 22) / 4)
            yplus = ((((mainFontSize * fontMagni) / 2) + (characterSpace * fontMagni)) - rubyFontSize)
            yplus = yplus - yAdjust
            If yplus < 0 Then yplus = 0

            ipo = ((iee / 2) * (mainFontSize + characterSpace) * fontMagni - characterSpace * 0) / it
            For ss_i = 0 To it - 1
                If ss_i <= it - 2 Then
                    If Mid(rStr, ss_i + 1, 1) = "／" And Mid(rStr, ss_i + 2, 1) = "＼" Then
                        ypos1 = topMargin + xposh + yplus + (ipo * ss_i)
                        If ss_i = 0 Then
                            If (mode >= 100) Then
                                If rubyShift And (ypos1 < lastRubyPosLeft + rubyFontSize * 0.9) Then
                                    xpos = xpos - rubyFontSize * 0.75
                                    rubyShiftFlagLeft = True
                                End If
                            Else
                                If rubyShift And (ypos1 < lastRubyPos + rubyFontSize * 0.9) Then
                                    xpos = xpos + rubyFontSize * 0.75
                                    rubyShiftFlag = True
                                End If
                            End If
                        End If
                        writeRubyCharacterLong("く", xpos, ypos1, mode)
                        If mode >= 100 Then
                            lastRubyPosLeft = CInt(ypos1 + rubyFontSize)
                        Else
                            lastRubyPos = CInt(ypos1 + rubyFontSize)
                        End If
                        Continue For
                    End If
                    If Mid(rStr, ss_i + 1, 1) = "／" And (Mid(rStr, ss_i + 2, 1) = "″" Or Mid(rStr, ss_i + 2, 1) = "゛") Then
                        ypos1 = topMargin + xposh + yplus + (ipo * ss_i)
                        If ss_i = 0 Then
                            If (mode >= 100) Then
                                If rubyShift And (ypos1 < lastRubyPosLeft + rubyFontSize * 1.8) Then
                                    xpos = xpos - rubyFontSize * 0.75
                                    rubyShiftFlagLeft = True
                                End If
                            Else
                                If rubyShift And (ypos1 < lastRubyPos + rubyFontSize * 1.8) Then
                                    xpos = xpos + rubyFontSize * 0.75
                                    rubyShiftFlag = True
                                End If
                            End If
                        End If
                        writeRubyCharacterLong("ぐ", xpos, ypos1, mode)
                        If mode >= 100 Then
                            lastRubyPosLeft = CInt(ypos1 + rubyFontSize)
                        Else
                            lastRubyPos = CInt(ypos1 + rubyFontSize)
                        End If
                        Continue For
                    End If
                End If
                If ss_i >= 1 Then
                    If (Mid(rStr, ss_i, 1) = "／" And Mid(rStr, ss_i + 1, 1) = "＼") Or (Mid(rStr, ss_i, 1) = "／" And (Mid(rStr, ss_i + 1, 1) = "″" Or Mid(rStr, ss_i + 1, 1) = "゛")) Then Continue For
                End If

                ' The same half-width push applies, plus 2 pixels. Sizes up to 23 are then lifted
                ' 1 pixel, and larger sizes are unchanged.
                If fHanOrZen(Mid(rStr, ss_i + 1, 1)) = 1 Then
                    '半角英数字の場合
                    ypos1 = topMargin + xposh + yplus + (ipo * ss_i) + (rubyFontSize / 4) + 2
                Else
                    ypos1 = topMargin + xposh + yplus + (ipo * ss_i) + 2
                End If
                Select Case mainFontSize
                    Case Is <= 14
                        ypos1 = ypos1 - 1
                    Case 15
                        ypos1 = ypos1 - 1
                    Case 16
                        ypos1 = ypos1 - 1
                    Case 17
                        ypos1 = ypos1 - 1
                    Case 18
                        ypos1 = ypos1 - 1
                    Case 19
                        ypos1 = ypos1 - 1
                    Case 20
                        ypos1 = ypos1 - 1
                    Case 21
                        ypos1 = ypos1 - 1
                    Case 22
                        ypos1 = ypos1 - 1
                    Case 23
                        ypos1 = ypos1 - 1
                    Case 24
                        ypos1 = ypos1 + 0
                    Case 25
                        ypos1 = ypos1 + 0
                    Case 26
                        ypos1 = ypos1 + 0
                    Case 27
                        ypos1 = ypos1 + 0
                    Case 28
                        ypos1 = ypos1 + 0
                    Case 29
                        ypos1 = ypos1 + 0
                    Case 30
                        ypos1 = ypos1 + 0
                    Case 31
                        ypos1 = ypos1 + 0
                    Case 32
                        ypos1 = ypos1 + 0
                    Case Is >= 33
                        ypos1 = ypos1 + 0
                End Select

                If ss_i = 0 Then
                    If (mode >= 100) Then
                        If rubyShift And (ypos1 < lastRubyPosLeft + rubyFontSize * 0.9) Then
                            xpos = xpos - rubyFontSize * 0.75
                            rubyShiftFlagLeft = True
                        End If
                    Else
                        If rubyShift And (ypos1 < lastRubyPos + rubyFontSize * 0.9) Then
                            xpos = xpos + rubyFontSize * 0.75
                            rubyShiftFlag = True
                        End If
                    End If
                End If
                writeRubyCharacter(Mid(rStr, ss_i + 1, 1), xpos, ypos1 + yMinusOffset, mode)

                If mode >= 100 Then
                    lastRubyPosLeft = CInt(ypos1)
                Else
                    lastRubyPos = CInt(ypos1)
                End If
            Next ss_i
            GoTo kainyuu
        End If

        'ルビの文字数が親文字の幅の半分に満たない時
        If it * 2 < iee Then
            yplus = ((mainFontSize + characterSpace) / 2) * ((iee / 2) - it) * fontMagni
            ipo = ((((iee / 2) * mainFontSize + ((iee / 2) + 1) * characterSpace) * fontMagni) - rubyFontSize - (yplus * 2)) / (it - 1)
            For ss_i = 0 To it - 1
                If ss_i <= it - 2 Then
                    If Mid(rStr, ss_i + 1, 1) = "／" And Mid(rStr, ss_i + 2, 1) = "＼" Then
                        ypos1 = topMargin + xposh + yplus + (ipo * ss_i)
                        If ss_i = 0 Then
                            If (mode >= 100) Then
                                If rubyShift And (ypos1 < lastRubyPosLeft + rubyFontSize * 1.8) Then
                                    xpos = xpos - rubyFontSize * 0.75
                                    rubyShiftFlagLeft = True
                                End If
                            Else
                                If rubyShift And (ypos1 < lastRubyPos + rubyFontSize * 1.8) Then
                                    xpos = xpos + rubyFontSize * 0.75
                                    rubyShiftFlag = True
                                End If
                            End If
                        End If
                        writeRubyCharacterLong("く", xpos, ypos1, mode)
                        If mode >= 100 Then
                            lastRubyPosLeft = CInt(ypos1)
                        Else
                            lastRubyPos = CInt(ypos1)
                        End If
                        Continue For
                    End If
                    If Mid(rStr, ss_i + 1, 1) = "／" And (Mid(rStr, ss_i + 2, 1) = "″" Or Mid(rStr, ss_i + 2, 1) = "゛") Then
                        ypos1 = topMargin + xposh + yplus + (ipo * ss_i)
                        If ss_i = 0 Then
                            If (mode >= 100) Then
                                If rubyShift And (ypos1 < lastRubyPosLeft + rubyFontSize * 1.8) Then
                                    xpos = xpos - rubyFontSize * 0.75
                                    rubyShiftFlagLeft = True
                                End If
                            Else
                                If rubyShift And (ypos1 < lastRubyPos + rubyFontSize * 1.8) Then
                                    xpos = xpos + rubyFontSize * 0.75
                                    rubyShiftFlag = True
                                End If
                            End If
                        End If
                        writeRubyCharacterLong("ぐ", xpos, ypos1, mode)
                        If mode >= 100 Then
                            lastRubyPosLeft = CInt(ypos1)
                        Else
                            lastRubyPos = CInt(ypos1)
                        End If
                        Continue For
                    End If
                End If

                If ss_i >= 1 Then
                    If (Mid(rStr, ss_i, 1) = "／" And Mid(rStr, ss_i + 1, 1) = "＼") Or (Mid(rStr, ss_i, 1) = "／" And (Mid(rStr, ss_i + 1, 1) = "″" Or Mid(rStr, ss_i + 1, 1) = "゛")) Then Continue For
                End If

                If fHanOrZen(Mid(rStr, ss_i + 1, 1)) = 1 Then
                    '半角英数字の場合
                    ypos1 = topMargin + xposh + yplus + (ipo * ss_i) + (rubyFontSize / 4)
                Else
                    ypos1 = topMargin + xposh + yplus + (ipo * ss_i)
                End If
                ' Every size gets the same 2-pixel drop in this layout.
                Select Case mainFontSize
                    Case Is <= 14
                        ypos1 = ypos1 + 2
                    Case 15
                        ypos1 = ypos1 + 2
                    Case 16
                        ypos1 = ypos1 + 2
                    Case 17
                        ypos1 = ypos1 + 2
                    Case 18
                        ypos1 = ypos1 + 2
                    Case 19
                        ypos1 = ypos1 + 2
                    Case 20
                        ypos1 = ypos1 + 2
                    Case 21
                        ypos1 = ypos1 + 2
                    Case 22
                        ypos1 = ypos1 + 2
                    Case 23
                        ypos1 = ypos1 + 2
                    Case 24
                        ypos1 = ypos1 + 2
                    Case 25
                        ypos1 = ypos1 + 2
                    Case 26
                        ypos1 = ypos1 + 2
                    Case 27
                        ypos1 = ypos1 + 2
                    Case 28
                        ypos1 = ypos1 + 2
                    Case 29
                        ypos1 = ypos1 + 2
                    Case 30
                        ypos1 = ypos1 + 2
                    Case 31
                        ypos1 = ypos1 + 2
                    Case 32
                        ypos1 = ypos1 + 2
                    Case Is >= 33
                        ypos1 = ypos1 + 2
                End Select

                If ss_i = 0 Then
                    If (mode >= 100) Then
                        If rubyShift And (ypos1 < lastRubyPosLeft + rubyFontSize * 0.9) Then
                            xpos = xpos - rubyFontSize * 0.75
                            rubyShiftFlagLeft = True
                        End If
                    Else
                        If rubyShift And (ypos1 < lastRubyPos + rubyFontSize * 0.9) Then
                            xpos = xpos + rubyFontSize * 0.75
                            rubyShiftFlag = True
                        End If
                    End If
                End If
                writeRubyCharacter(Mid(rStr, ss_i + 1, 1), xpos, ypos1 + yMinusOffset, mode)
                If mode >= 100 Then
                    lastRubyPosLeft = CInt(ypos1)
                Else
                    lastRubyPos = CInt(ypos1)
                End If
            Next ss_i
            GoTo kainyuu
        End If

        'ルビ全体の長さが親文字の長さに収まる時
        If (it * rubyFontSize * 2) < (iee * mainFontSize) Then
            ipo = ((iee / 2 * mainFontSize * fontMagni + (its + 1) * characterSpace * fontMagni - it * rubyFontSize) - mainFontSize * 0.2) / it + rubyFontSize
            yplus = (mainFontSize * iee / 2 * fontMagni + (its + 1) * characterSpace * fontMagni - (it - 1) * ipo - rubyFontSize) / 2 + mainFontSize * 0.12 * fontMagni
            For ss_i = 0 To it - 1
                If ss_i <= it - 2 Then
                    If Mid(rStr, ss_i + 1, 1) = "／" And Mid(rStr, ss_i + 2, 1) = "＼" Then
                        ypos1 = topMargin + xposh + yplus + (ipo * ss_i)
                        If ss_i = 0 Then
                            If (mode >= 100) Then
                                If rubyShift And (ypos1 < lastRubyPosLeft + rubyFontSize * 1.8) Then
                                    xpos = xpos - rubyFontSize * 0.75
                                    rubyShiftFlagLeft = True
                                End If
                            Else
                                If rubyShift And (ypos1 < lastRubyPos + rubyFontSize * 1.8) Then
                                    xpos = xpos + rubyFontSize * 0.75
                                    rubyShiftFlag = True
                                End If
                            End If
                        End If
                        writeRubyCharacterLong("く", xpos, ypos1, mode)
                        If mode >= 100 Then
                            lastRubyPosLeft = CInt(ypos1)
                        Else
                            lastRubyPos = CInt(ypos1)
                        End If
                        Continue For
                    End If
                    If Mid(rStr, ss_i + 1, 1) = "／" And (Mid(rStr, ss_i + 2, 1) = "″" Or Mid(rStr, ss_i + 2, 1) = "゛") Then
                        ypos1 = topMargin + xposh + yplus + (ipo * ss_i)
                        If ss_i = 0 Then
                            If (mode >= 100) Then
                                If rubyShift And (ypos1 < lastRubyPosLeft + rubyFontSize * 1.8) Then
                                    xpos = xpos - rubyFontSize * 0.75
                                    rubyShiftFlagLeft = True
                                End If
                            Else
                                If rubyShift And (ypos1 < lastRubyPos + rubyFontSize * 1.8) Then
                                    xpos = xpos + rubyFontSize * 0.75
                                    rubyShiftFlag = True
                                End If
                            End If
                        End If
                        writeRubyCharacterLong("ぐ", xpos, ypos1, mode)
                        If mode >= 100 Then
                            lastRubyPosLeft = CInt(ypos1)
                        Else
                            lastRubyPos = CInt(ypos1)
                        End If
                        Continue For
                    End If
                End If
                If ss_i >= 1 Then
                    If (Mid(rStr, ss_i, 1) = "／" And Mid(rStr, ss_i + 1, 1) = "＼") Or (Mid(rStr, ss_i, 1) = "／" And (Mid(rStr, ss_i + 1, 1) = "″" Or Mid(rStr, ss_i + 1, 1) = "゛")) Then Continue For

                End If
                If fHanOrZen(Mid(rStr, ss_i + 1, 1)) = 1 Then
                    '半角英数字の場合
                    ypos1 = topMargin + xposh + yplus + (ipo * ss_i) + (rubyFontSize / 4)
                Else
                    ypos1 = topMargin + xposh + yplus + (ipo * ss_i)
                End If
                ' Per-size corrections for the fitting layout vary between +1 and -2 pixels.
                Select Case mainFontSize
                    Case Is <= 14
                        ypos1 = ypos1 + 1
                    Case 15
                        ypos1 = ypos1 + 1
                    Case 16
                        ypos1 = ypos1 + 0
                    Case 17
                        ypos1 = ypos1 + 1
                    Case 18
                        ypos1 = ypos1 - 1
                    Case 19
                        ypos1 = ypos1 - 1
                    Case 20
                        ypos1 = ypos1 - 2
                    Case 21
                        ypos1 = ypos1 - 1
                    Case 22
                        ypos1 = ypos1 - 1
                    Case 23
                        ypos1 = ypos1 - 2
                    Case 24
                        ypos1 = ypos1 - 1
                    Case 25
                        ypos1 = ypos1 + 0
                    Case 26
                        ypos1 = ypos1 - 1
                    Case 27
                        ypos1 = ypos1 - 1
                    Case 28
                        ypos1 = ypos1 - 1
                    Case 29
                        ypos1 = ypos1 - 1
                    Case 30
                        ypos1 = ypos1 - 1
                    Case 31
                        ypos1 = ypos1 - 1
                    Case 32
                        ypos1 = ypos1 - 1
                    Case Is >= 33
                        ypos1 = ypos1 - 1
                End Select

                If ss_i = 0 Then
                    If (mode >= 100) Then
                        If rubyShift And (ypos1 < lastRubyPosLeft + rubyFontSize * 0.9) Then
                            xpos = xpos - rubyFontSize * 0.75
                            rubyShiftFlagLeft = True
                        End If
                    Else
                        If rubyShift And (ypos1 < lastRubyPos + rubyFontSize * 0.9) Then
                            xpos = xpos + rubyFontSize * 0.75
                            rubyShiftFlag = True
                        End If
                    End If
                End If
                writeRubyCharacter(Mid(rStr, ss_i + 1, 1), xpos, ypos1 + yMinusOffset, mode)
                If mode >= 100 Then
                    lastRubyPosLeft = CInt(ypos1)
                Else
                    lastRubyPos = CInt(ypos1)
                End If
            Next ss_i
            GoTo kainyuu
        End If

        'ルビが親文字より長い時、地上げの時
Dokijage:
        ypos = (rubyFontSize * it) + (characterSpace * (its - 1))
        yTop = (topMargin + xposh) - (((ypos - xpos1 + xposh) - ((fontMagni * characterSpace * iee) / 2)) / 2)
        If yTop + rubyFontSize * it > topMargin + mainFontSize * lineLength + characterSpace * (lineLength - 1) + endMargin Then
            yTop = yTop - ((yTop + rubyFontSize * it) - (topMargin + mainFontSize * lineLength + characterSpace * (lineLength - 1) + endMargin))
        End If
        If yTop < 0 Then yTop = 0
        For ss_i = 0 To it - 1
            If ss_i <= it - 2 Then
                If Mid(rStr, ss_i + 1, 1) = "／" And Mid(rStr, ss_i + 2, 1) = "＼" Then
                    ypos1 = yTop + (rubyFontSize * ss_i)
                    If ss_i = 0 Then
                        If (mode >= 100) Then
                            If rubyShift And (ypos1 < lastRubyPosLeft + rubyFontSize * 1.8) Then
                                xpos = xpos - rubyFontSize * 0.75
                                rubyShiftFlagLeft = True
                            End If
                        Else
                            If rubyShift And (ypos1 < lastRubyPos + rubyFontSize * 1.8) Then
                                xpos = xpos + rubyFontSize * 0.75
                                rubyShiftFlag = True
                            End If
                        End If
                    End If
                    writeRubyCharacterLong("く", xpos, ypos1, mode)
                    ' In modes 14 and 114 the trackers are left alone, so these forms neither move
                    ' nor are moved by other ruby.
                    If Not (mode = 14) And Not (mode = 114) Then
                        If mode >= 100 Then
                            lastRubyPosLeft = CInt(ypos1)
                        Else
                            lastRubyPos = CInt(ypos1)
                        End If
                    End If
                    Continue For
                End If
                If Mid(rStr, ss_i + 1, 1) = "／" And (Mid(rStr, ss_i + 2, 1) = "″" Or Mid(rStr, ss_i + 2, 1) = "゛") Then
                    ypos1 = yTop + (rubyFontSize * ss_i)
                    If ss_i = 0 Then
                        If (mode >= 100) Then
                            If rubyShift And (ypos1 < lastRubyPosLeft + rubyFontSize * 1.8) Then
                                xpos = xpos - rubyFontSize * 0.75
                                rubyShiftFlagLeft = True
                            End If
                        Else
                            If rubyShift And (ypos1 < lastRubyPos + rubyFontSize * 1.8) Then
                                xpos = xpos + rubyFontSize * 0.75
                                rubyShiftFlag = True
                            End If
                        End If
                    End If
                    writeRubyCharacterLong("ぐ", xpos, ypos1, mode)
                    If Not (mode = 14) And Not (mode = 114) Then
                        If mode >= 100 Then
                            lastRubyPosLeft = CInt(ypos1)
                        Else
                            lastRubyPos = CInt(ypos1)
                        End If
                    End If
                    Continue For
                End If
            End If
            If ss_i >= 1 Then
                If (Mid(rStr, ss_i, 1) = "／" And Mid(rStr, ss_i + 1, 1) = "＼") Or (Mid(rStr, ss_i, 1) = "／" And (Mid(rStr, ss_i + 1, 1) = "″" Or Mid(rStr, ss_i + 1, 1) = "゛")) Then Continue For
            End If
            If fHanOrZen(Mid(rStr, ss_i + 1, 1)) = 1 Then
                '半角英数字の場合
                ypos1 = yTop + (rubyFontSize * ss_i) + rubyFontSize / 4
            Else
                ypos1 = yTop + (rubyFontSize * ss_i)
                '返り点の位置を調整する
                If mode = 114 Then
                    If Len(rStr) = 2 Then
                        If rStr = "一レ" Then
                            If ss_i = 0 Then
                                ypos1 = ypos1 + rubyFontSize / 3.8
                            Else
                                ypos1 = ypos1 - rubyFontSize / 3
                            End If
                        Else
                            If Right(rStr, 1) = "レ" And InStr(kaeritenCharacters, Left(rStr, 1)) > 0 Then
                                If ss_i = 0 Then
                                    ypos1 = ypos1 + rubyFontSize / 4
                                Else
                                    ypos1 = ypos1 - rubyFontSize / 6
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' Per-size corrections for the long layout are 0 to 2 pixels downward.
            Select Case mainFontSize
                Case Is <= 14
                    ypos1 = ypos1 + 2
                Case 15
                    ypos1 = ypos1 + 2
                Case 16
                    ypos1 = ypos1 + 2
                Case 17
                    ypos1 = ypos1 + 2
                Case 18
                    ypos1 = ypos1 + 1
                Case 19
                    ypos1 = ypos1 + 1
                Case 20
                    ypos1 = ypos1 + 0
                Case 21
                    ypos1 = ypos1 + 2
                Case 22
                    ypos1 = ypos1 + 1
                Case 23
                    ypos1 = ypos1 + 1
                Case 24
                    ypos1 = ypos1 + 1
                Case 25
                    ypos1 = ypos1 + 2
                Case 26
                    ypos1 = ypos1 + 2
                Case 27
                    ypos1 = ypos1 + 1
                Case 28
                    ypos1 = ypos1 + 2
                Case 29
                    ypos1 = ypos1 + 2
                Case 30
                    ypos1 = ypos1 + 2
                Case 31
                    ypos1 = ypos1 + 1
                Case 32
                    ypos1 = ypos1 + 2
                Case Is >= 33
                    ypos1 = ypos1 + 1
            End Select


            ' The collision shift and the tracker update below are skipped for modes 14 and 114,
            ' as in the long-glyph branches above.
            If ss_i = 0 Then
                If Not (mode = 14) And Not (mode = 114) Then
                    If (mode >= 100) Then
                        If rubyShift And (ypos1 < lastRubyPosLeft + rubyFontSize * 0.9) Then
                            xpos = xpos - rubyFontSize * 0.75
                            rubyShiftFlagLeft = True

                        End If
                    Else
                        If rubyShift And (ypos1 < lastRubyPos + rubyFontSize * 0.9) Then
                            xpos = xpos + rubyFontSize * 0.75
                            rubyShiftFlag = True
                        End If
                    End If
                End If
            End If
            writeRubyCharacter(Mid(rStr, ss_i + 1, 1), xpos, ypos1 + yMinusOffset, mode)
            If Not (mode = 14) And Not (mode = 114) Then
                If mode >= 100 Then
                    lastRubyPosLeft = CInt(ypos1)
                Else
                    lastRubyPos = CInt(ypos1)
                End If
            End If
        Next ss_i
' Every layout reaches this label, so a ruby size halved for modes 14 and 114 is restored before
' the call returns.
kainyuu:
        rubyFontSize = sub_rubyFontSize
    End Sub
End Module
