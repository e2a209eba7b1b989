' Partial Form1 code that handles page-step buttons, shows and hides a bottom strip with Form29
' and the pbxDrug handle, and resizes the text area when that handle is dragged. Dragging runs in
' order: MouseDown records the grab point and sets gripFlag, MouseMove follows it, and MouseUp
' turns the final position into a change of lineSize, re-reads the file and redraws. Hovering
' PictureBox7 checks whether the open file has changed on disk. Hovering most buttons hands focus
' back to PictureBox1.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on an explicit dispose, then the base form cleans
        ' up.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "操作関連"
#Region "移動ボタンイベント"

    ''' <summary>
    ''' The left button steps back and any other button steps forward. In both cases singlePageMove
    ''' is -1 only during the move call and is reset to 0 afterwards.
    ''' </summary>
    Private Sub btnSinglePageBack_MouseDown(sender As Object, e As MouseEventArgs) Handles btnSinglePageBack.MouseDown
        If e.Button = MouseButtons.Left Then
            singlePageMove = -1
            moveToBackPage()
            singlePageMove = 0
            ' After the move, the three overlay boxes are realigned to PictureBox1's top.
            PictureBox7.Top = PictureBox1.Top
            PictureBox8.Top = PictureBox1.Top
            PictureBox9.Top = PictureBox1.Top
        Else
            singlePageMove = -1
            moveToNextPage()
            singlePageMove = 0
            PictureBox7.Top = PictureBox1.Top
            PictureBox8.Top = PictureBox1.Top
            PictureBox9.Top = PictureBox1.Top
        End If
    End Sub

    Sub showTrackBar()
        ' Leaves room for the strip. For example, a client height of 600 and buttonSize 30 gives
        ' 600 - 4 - 30 = 566.
        PictureBox1.Height = ClientSize.Height - 4 - buttonSize
        PictureBox7.Height = PictureBox1.Height
        PictureBox8.Height = PictureBox1.Height
        PictureBox9.Height = PictureBox1.Height
        If _bScreenMode = True Then
            pbxDrug.Visible = True
        End If
        ' Form29 is shown only outside writeFaceMode, but it is positioned below either way.
        If writeFaceMode = False Then  'ADD終わり

            Form29.Show()
            Form29.lblFontSize.Text = mainFontSize.ToString
        End If 'ADD終わり

        ' In screen mode, Form29 sits at screen x 0 just above the strip, using screenSizeY.
        ' Otherwise it is placed at client x 0 with its bottom on PictureBox1's bottom, converted
        ' to screen coordinates.
        If _bScreenMode = True Then
            Dim Offscreen As Point
            Offscreen = PointToScreen(New Point(PictureBox1.Left, screenSizeY - 4 - buttonSize - Form29.Height))
            Form29.Left = 0
            Form29.Top = Offscreen.Y
        Else
            Dim Offscreen As Point
            Offscreen = PointToScreen(New Point(0, PictureBox1.Height - Form29.Height))
            Form29.Left = Offscreen.X
            Form29.Top = Offscreen.Y
        End If
    End Sub

    ''' <summary>
    ''' Undoes showTrackBar by giving PictureBox1 the full client height and hiding the handle and
    ''' Form29.
    ''' </summary>
    Sub hideTrackBar()
        PictureBox1.Height = ClientSize.Height
        PictureBox7.Height = PictureBox1.Height
        PictureBox8.Height = PictureBox1.Height
        PictureBox9.Height = PictureBox1.Height
        pbxDrug.Visible = False
        Form29.Hide()
    End Sub

    Private Sub pbxDrug_MouseDown(sender As Object, e As MouseEventArgs) Handles pbxDrug.MouseDown
        If (e.Button = MouseButtons.Left) Then
            ' The grab offset is in pbxDrug's own coordinates. MouseMove and MouseUp subtract it
            ' so the grabbed point stays under the cursor.
            drugStartX = e.X
            drugStartY = e.Y
            gripFlag = True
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
        End If
    End Sub

    Private Sub pbxDrug_MouseUp(sender As Object, e As MouseEventArgs) Handles pbxDrug.MouseUp
        Dim eTopOrLine As Integer
        gripFlag = False
        ' These four settings are saved before the re-read and restored at the end, so the resize
        ' leaves them unchanged.
        Dim tmp1 As Object = mainEmphasizeLevel
        Dim tmp2 As Object = rubyEmphasizeLevel
        Dim tmp3 As Object = pictMagni
        Dim tmp4 As Object = limitWidth
        With CType(sender, Control)
            .Left = .Left + e.X - drugStartX
        End With
        Refresh()

        ' Converts the handle's overhang past PictureBox1.Right into whole line pitches, rounded
        ' by adding half a pitch before Int. With font 20 and space 10, the pitch is 30; an
        ' overhang of 40 with width 10 gives (40+15+10)/30 = 2.16, so 2. Any wPageMode other than
        ' -1 doubles this to 4. Int rounds down, so -25/30 gives -1.
        If wPageMode = -1 Then
            eTopOrLine =
                       Int(((pbxDrug.Left - PictureBox1.Right) _
                        + ((mainFontSize + lineSpace) / 2) + pbxDrug.Width) _
                        / (mainFontSize + lineSpace))
        Else
            eTopOrLine =
                       Int(((pbxDrug.Left - PictureBox1.Right) _
                        + ((mainFontSize + lineSpace) / 2) + pbxDrug.Width) _
                        * 2 / (mainFontSize + lineSpace))
        End If
        ' A zero result skips the re-layout, but the page is still redrawn below.
        If eTopOrLine <> 0 Then
            lineSize = lineSize + eTopOrLine
            adjustPageSize()
            ' The 5-line minimum is applied after adjustPageSize has already run with the
            ' unclamped value.
            If lineSize < 5 Then
                lineSize = 5
            End If
            fullLineSize = lineSize
            ' With leftMargin 10, 30 lines, font 20 and space 10, the width is 20 + 600 + 290 =
            ' 910.
            PictureBox1.Width = 2 * leftMargin + lineSize * mainFontSize + (lineSize - 1) * lineSpace
            ' The start line and bookmarks are saved before readFile and restored after it, so the
            ' reading position survives the re-read.
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
        End If
        wWritePage(startLine)
        Form5.dispLabelNumbers()
        Form5.checkButtonEnabled()
        fullLineSize = lineSize
        mainEmphasizeLevel = tmp1
        rubyEmphasizeLevel = tmp2
        pictMagni = tmp3
        limitWidth = tmp4
        ' The restored values are pushed back to cForm5's numeric controls so they match.
        cForm5.numMainEmphasizeLevel.Value = mainEmphasizeLevel
        cForm5.numRubyEmphasizeLevel.Value = rubyEmphasizeLevel
        cForm5.numPictMagni.Value = pictMagni
        cForm5.numLimitWidth.Value = limitWidth
    End Sub

    Private Sub pbxDrug_MouseMove(sender As Object, e As MouseEventArgs) Handles pbxDrug.MouseMove
        ' Moves only during a left-button grab begun in MouseDown.
        If gripFlag = False Then Exit Sub
        pbxDrug.Left = pbxDrug.Left + e.X - drugStartX
    End Sub


#End Region
#Region "その他のイベント処理"
    ''' <summary>
    ''' Has no Handles clause here and delegates font sizing to cForm5.
    ''' </summary>
    Private Sub pbxFontSizeUp_MouseDown(sender As Object, e As MouseEventArgs)
        cForm5.doFontSizeUp()

    End Sub

    Private Sub pbxFontSizeDown_MouseDown(sender As Object, e As MouseEventArgs)
        cForm5.doFontSizeDown()

    End Sub

    Private Sub PictureBox7_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox7.MouseEnter
        changeMouseCursor() '外部リンクのマウスカーソル変化

        ' A file is reloaded only when checkUpdate is on and the file is not the
        ' "$openurlhtml$.html" page.
        If checkUpdate = False Then Exit Sub
        If InStr(currentFilePath, "\" & "$openurlhtml$.html") <> 0 Then Exit Sub
        Try
            dtNewUpdate = System.IO.File.GetLastWriteTime(currentFilePath)
            ' In both branches dtOldUpdate advances to the new time, so one change triggers one
            ' reload or prompt. Under updateManual the reload happens only if the Form32 dialog
            ' sets reopenYesFlag.
            If dtOldUpdate < dtNewUpdate Then
                If updateManual = True Then 'ADD START
                    Dim fm As New Form32
                    fm.ShowDialog()
                    If reopenYesFlag = True Then
                        fileReOpen()
                    End If
                    dtOldUpdate = dtNewUpdate
                Else 'ADD END
                    fileReOpen()
                    dtOldUpdate = dtNewUpdate
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub PictureBox7_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox7.MouseLeave
        ' Resets what changeMouseCursor may have set on entry.
        Cursor = Cursors.Default
        toolTipMsg.SetToolTip(PictureBox7, "")
    End Sub

    'ボタン上にマウスを合わせてもPictureBox1にフォーカスを残す処理
    Private Sub btnFullScreenMode_MouseEnter(sender As Object, e As EventArgs) Handles btnFullScreenMode.MouseEnter
        PictureBox1.Focus()
    End Sub
    Private Sub btnWpage_MouseEnter(sender As Object, e As EventArgs) Handles btnWpage.MouseEnter
        PictureBox1.Focus()
    End Sub
    Private Sub btnLupe_MouseEnter(sender As Object, e As EventArgs) Handles btnLupe.MouseEnter
        PictureBox1.Focus()
    End Sub
    Private Sub btnContinueFile_MouseEnter(sender As Object, e As EventArgs) Handles btnContinueFile.MouseEnter
        PictureBox1.Focus()
    End Sub
    Private Sub btnEnd_MouseEnter(sender As Object, e As EventArgs) Handles btnEnd.MouseEnter
        PictureBox1.Focus()
    End Sub
    Private Sub TrackBar1_MouseEnter(sender As Object, e As EventArgs) Handles TrackBar1.MouseEnter
        PictureBox1.Focus()
    End Sub

    Private Sub btnTop_MouseEnter(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' btnTop is wired through this variant, and the plain btnTop_MouseEnter is not attached.
    ''' </summary>
    Private Sub btnTop_MouseEnter_1(sender As Object, e As EventArgs) Handles btnTop.MouseEnter
        PictureBox1.Focus()
    End Sub


    ''' <summary>
    ''' The four mark buttons, like the buttons above, keep keyboard focus on PictureBox1.
    ''' </summary>
    Private Sub btnMark1_MouseEnter(sender As Object, e As EventArgs) Handles btnMark1.MouseEnter
        PictureBox1.Focus()
    End Sub
    Private Sub btnMark2_MouseEnter(sender As Object, e As EventArgs) Handles btnMark2.MouseEnter
        PictureBox1.Focus()
    End Sub
    Private Sub btnMark3_MouseEnter(sender As Object, e As EventArgs) Handles btnMark3.MouseEnter
        PictureBox1.Focus()
    End Sub
    Private Sub btnMark4_MouseEnter(sender As Object, e As EventArgs) Handles btnMark4.MouseEnter
        PictureBox1.Focus()
    End Sub

    Private Sub btnExternal_MouseEnter(sender As Object, e As EventArgs) Handles btnExternal.MouseEnter
        PictureBox1.Focus()
    End Sub
#End Region

#End Region

End Class
