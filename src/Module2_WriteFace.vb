' Draws the start screen into Form1's picture box and shows the form. It records the form
' position, disables the panel buttons and track bar, sizes the picture box and client area, and
' swaps in a fresh bitmap for the module-level Graphics g. Fixed captions are drawn first, then
' the form is shown, setButtons runs, and a settings dialog may open. A one-line hint is drawn
' last; which one depends on lastFilePath, historyCounter and the touch settings. g is disposed at
' the end and showFaceCounter is incremented.
Imports System.IO

Module Module2

    Public Sub writeFace()

        ' The window position is recorded before any resizing below can change the form's bounds.
        lastXPos = Form1.Left
        lastYPos = Form1.Top

        ' 顔を描く　※このサブルーチンから「顔を消す」処理が戻る場合もある
        '
        ' 顔を描く前に、操作パネルのボタンを操作禁止状態にしておく必要がある  190612
        ' （そうしないと表示・非表示の有り様が保てない）

        Form1.btnFullScreenMode.Enabled = False
        Form1.btnMark1.Enabled = False
        Form1.btnMark2.Enabled = False
        Form1.btnMark3.Enabled = False
        Form1.btnMark4.Enabled = False
        Form1.btnEnd.Enabled = False
        Form1.btnTop.Enabled = False
        Form1.btnContinueFile.Enabled = False
        Form1.btnWpage.Enabled = False
        Form1.btnExternal.Enabled = False
        Form1.btnLupe.Enabled = False
        Form1.TrackBar1.Enabled = False

        ' コントロールの背景色をまず（初期値を）白にする
        Form1.BackColor = System.Drawing.Color.White
        Form1.TrackBar1.BackColor = System.Drawing.Color.White

        Form1.PictureBox1.BackColor = System.Drawing.Color.FromArgb(255, 0, 0, 64)

        ' メニューやボタンの状態を
        ' OKではない状態にする
        menuOK = 0 ' メニューの状態をオフにする

        ' ピクチャーボックスの枠やサイズを設定しなおす

        Form1.PictureBox1.Top = 0
        Form1.PictureBox1.Left = 0

        Form1.PictureBox1.Width = faceWidth
        Form1.PictureBox1.Height = faceHeight

        ' クライアントサイズを設定し、操作パネルのトラックバーも表示する

        Form1.ClientSize = New Drawing.Size(Form1.PictureBox1.Size.Width, Form1.PictureBox1.Size.Height + Form1.TrackBar1.Height - 21 - pictureboxOffset)

        ' 内部にピクチャーオブジェクトを生成する。
        Dim pb = Form1.PictureBox1
        Dim oldFaceImage As Image = pb.Image
        ' The new bitmap is assigned before the old one is disposed, so the picture box never
        ' holds a disposed image.
        pb.Image = New System.Drawing.Bitmap(pb.Width, pb.Height)
        If oldFaceImage IsNot Nothing Then oldFaceImage.Dispose()
        ' g now draws into this bitmap and stays valid until the Dispose at the end of this sub.
        g = System.Drawing.Graphics.FromImage(pb.Image)
        pb = Nothing

        Form1.PictureBox1.BackgroundImage = My.Resources.faceTall

        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias

        Dim countPosXbase%, countPosYbase%, readPosXbase%, readPosYbase% ' ベース座標

        countPosXbase = 30 ' カウントはベース位置 30
        countPosYbase = 4

        readPosXbase = 8
        readPosYbase = 0

        Dim drawFont As Font
        drawFont = New Font("ＭＳ 明朝", 40)

        g.PageUnit = Drawing.GraphicsUnit.Pixel

        ' The caption lands at (110, 31) because the base adds 30 and subtracts 4. The second pass
        ' at x 109 smears the strokes one pixel wider.
        g.TranslateTransform(80 + countPosXbase, 35 - countPosYbase)
        g.ScaleTransform(1, 1)
        g.DrawString("Page", drawFont, Brushes.Silver, 0, 0)

        g.ResetTransform()

        g.TranslateTransform(79 + countPosXbase, 35 - countPosYbase)
        g.ScaleTransform(1, 1)
        g.DrawString("Page", drawFont, Brushes.Silver, 0, 0)

        g.ResetTransform()

        drawFont.Dispose()


        drawFont = New Font("ＭＳ 明朝", 60)

        g.PageUnit = Drawing.GraphicsUnit.Pixel

        g.TranslateTransform(171 + countPosXbase, 15 - countPosYbase)
        ' The digit is stretched 30% horizontally and drawn at (201, 11).
        g.ScaleTransform(1.3, 1)
        g.DrawString("1", drawFont, Brushes.White, 0, 0)

        g.ResetTransform()

        drawFont.Dispose()

        ' 発行データの表示
        drawFont = New Font("ＭＳ ゴシック", 8)

        g.PageUnit = Drawing.GraphicsUnit.Pixel
        g.TranslateTransform(5, 8 - countPosYbase)

        g.ScaleTransform(1.3, 1)
        Dim blush As SolidBrush

        ' An alpha of 80 out of 255 makes this text faint white over the background.
        blush = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(80, 255, 255, 255))

        g.DrawString("2007-2019", drawFont, blush, 0, 0)
        blush.Dispose()

        g.ResetTransform()
        drawFont.Dispose()

        ' 朝の表示に必要な部分の処理が終わったら顔を表示する
        Form1.Show()
        Form1.PictureBox2.Width = 33 ' マウスモードの表示を維持する  190224

        ' セッティング
        setButtons()

        ' 初期セッティングフラグ（設定ダイアログを出す）　'181226
        If initializedFlag = True Then

            Dim r As New Form30
            r.btnCallSetting.Visible = False ' 初期設定の際にこのボタンを必要以上に見せないための工夫'190608
            ' ShowDialog is modal and blocks until the settings form closes. Clearing
            ' initializedFlag afterwards means it opens only on the first call that sees the flag
            ' set.
            r.ShowDialog() ' 設定呼び出しである。

            initializedFlag = False

        End If

        ' 朝に対する文字列表示      ' 190216

        Dim fontSmall As Font

        fontSmall = New Font("ＭＳ ゴシック", 9)

        g.PageUnit = Drawing.GraphicsUnit.Pixel

        ' A saved path whose file name is the temporary file name falls through to the history or
        ' menu hint instead.
        If lastFilePath <> "" And Path.GetFileName(lastFilePath) <> "$$$DraroDorTemporaryFile$$$.txt" Then '181102 恒久的な解決にはまだならない
            g.TranslateTransform(7 + countPosXbase, 115 - readPosXbase)
            g.DrawString("ここを左クリックすると前回のファイルを表示します", fontSmall, Brushes.White, 0, 0)

            ' Repeating the same string at the same spot overdraws the anti-aliased text.
            g.DrawString("ここを左クリックすると前回のファイルを表示します", fontSmall, Brushes.White, 0, 0)

            ' The empty Then branch means the tooltip is set only while showFaceCounter is 0 to 2,
            ' which covers the first three calls, since the counter rises at the end.
            If showFaceCounter > 2 Then Else Form1.ToolTip1.SetToolTip(Form1.PictureBox1, "右クリックで「履歴・お気に入り」を表示")

        Else ' historyCounter をみる

            If historyCounter > 0 Then
                ' The hint's y position is 115 - 8 = 107.
                g.TranslateTransform(7 + countPosXbase, 115 - readPosXbase)
                g.DrawString("ここを左クリックすると最近のファイルを表示します", fontSmall, Brushes.White, 0, 0)

                g.DrawString("ここを左クリックすると最近のファイルを表示します", fontSmall, Brushes.White, 0, 0)

                ' This branch uses a limit of 5, so the tooltip is set during the first six calls.
                If showFaceCounter > 5 Then Else Form1.ToolTip1.SetToolTip(Form1.PictureBox1, "右クリックで「履歴・お気に入り」を表示")

            Else

                If touchPanelMode = True And clickMenuAndBar = True Then
                    g.TranslateTransform(0 + countPosXbase, 115 - readPosXbase)
                    g.DrawString("上辺のタップ(または左クリック)でメニューが出ます", fontSmall, Brushes.White, 0, 0) ' 190331
                    g.DrawString("上辺のタップ(または左クリック)でメニューが出ます", fontSmall, Brushes.White, 0, 0)

                Else

                    g.TranslateTransform(12 + countPosXbase, 115 - readPosXbase)
                    g.DrawString("　マウスポインタの上部移動でメニューが出ます", fontSmall, Brushes.White, 0, 0)

                    g.DrawString("　マウスポインタの上部移動でメニューが出ます", fontSmall, Brushes.White, 0, 0)

                End If

            End If

        End If

        ' The transform is reset here because each branch above translated g by a different x
        ' offset.
        g.ResetTransform()

        fontSmall.Dispose() ' 解放する'
        g.Dispose()

        showFaceCounter += 1 ' なんども顔が表示されたかを数える

    End Sub

End Module
