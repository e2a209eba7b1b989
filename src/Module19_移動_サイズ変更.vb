''' <summary>
''' Moves the reading position through a paged text view and resizes its layout, working on shared
''' state such as startLine, lastLine, lineSize, lineLength, mainFontSize and the shiori array. Page
''' and line moves change startLine and redraw through wWritePage. At either end of the content they
''' either show an end message or open the neighbouring file from the folder or archive list. The
''' four bookmark slots use -1 for empty, and each set or clear also updates the matching mark
''' button. Resize, full-screen and two-page changes recompute spacing from percentages of
''' mainFontSize and trim the layout with adjustPageSize; several also re-run readFile between
''' saveStartlineAndShioi and loadStartlineAndShiori so that position and bookmarks carry over.
''' </summary>
Module Module19_移動_サイズ変更
	'***********************************************
	'移動
	'***********************************************
	'開始行を設定
	Public Sub setStartLine(ByVal previousOrgLineNum As Integer)
		' Zero is taken as "no earlier position", so the view starts at the top without scanning.
		If previousOrgLineNum = 0 Then
			startLine = 0
			Exit Sub
		End If
		' Linear scan for the first line whose orgLineNum matches; reaching lastLine also stops
		' it, so an unmatched number lands on the last line. Example: orgLineNum values 1,1,2,3
		' with previousOrgLineNum 2 give startLine 2.
		Dim I As Integer = 0
		Do
			If line(I).orgLineNum = previousOrgLineNum Or I = lastLine Then
				Exit Do
			End If
			I += 1
		Loop
		startLine = I
	End Sub

	'次のページへ移動
	Public Sub moveToNextPage()
		'前回発生したエラーメッセージを削除
		If previousErrorMessage = "先頭ページです" & "　" Then
			' A forward press right after the first-page message only clears that message and does
			' not move; the next press moves.
			previousErrorMessage = ""
		Else
			'同じエラーが連続しないようにするための処理
			If continueWindowVisibleFlag And InStr(pageEndMessage, "先頭ページ") > 0 Then
				' When the continue window is flagged and the pending end message is the
				' first-page one, this press is consumed by clearing the flag, so the same message
				' is not raised twice in a row.
				continueWindowVisibleFlag = False
			Else
				'エラーウィンドウが出ない場合は
				continueWindowVisibleFlag = False
				' The auto-move counter restarts only when a real move is attempted, not when the
				' press was consumed above.
				autoMoveCount = 0
				Dim changeStartLine As Integer
				' Two-page mode with singlePageMove 0 steps two pages' worth of lines; every other
				' case steps one page of lineSize lines.
				If wPageMode = -1 And singlePageMove = 0 Then
					' Rounds down to a page boundary and adds one step. Example: lineSize 10 and
					' startLine 13 give 20 in single mode; in two-page mode Int(33/20)*20 also
					' gives 20, so an unaligned start snaps to the next boundary.
					changeStartLine = Int((startLine + lineSize * 2) / (lineSize * 2)) * lineSize * 2
				Else
					changeStartLine = Int((startLine + lineSize) / lineSize) * lineSize
				End If

				' Only a start inside the content is accepted; anything past lastLine falls
				' through to the end-of-content handling below.
				If changeStartLine <= lastLine Then
					startLine = changeStartLine
					wWritePage(startLine)

					' A wheel-driven move consumes wheelMode and skips the slide, so scrolling
					' redraws without animation.
					If wheelMode = True Then
						wheelMode = False
						Exit Sub
					End If


					'スライドするよう指定されていたら
					If showPageDirection = True Then
						Dim I As Integer
						Dim targetPBN As PictureBox
						Dim targetPixel As Integer
						Dim speed As Decimal
						Dim intervals As Integer
						' slideSpeed 1–15 picks the pixel step (speed) and total slide distance
						' (intervals); higher settings use bigger steps and shorter distances, so
						' the slide takes fewer frames. Example: setting 3 moves 360 px in steps
						' of 6.
						Select Case slideSpeed
							Case 1
								speed = 4
								intervals = 400
							Case 2
								speed = 5
								intervals = 400
							Case 3
								speed = 6
								intervals = 360
							Case 4
								speed = 9
								intervals = 360
							Case 5
								speed = 12
								intervals = 360
							Case 6
								speed = 16
								intervals = 320
							Case 7
								speed = 20
								intervals = 300
							Case 8
								speed = 28
								intervals = 280
							Case 9
								speed = 30
								intervals = 270
							Case 10
								speed = 30
								intervals = 210
							Case 11
								speed = 30
								intervals = 150
							Case 12
								speed = 30
								intervals = 120
							Case 13
								speed = 30
								intervals = 90
							Case 14
								speed = 30
								intervals = 60
							Case 15
								speed = 30
								intervals = 30
						End Select

						' During the slide the menu is hidden and the toolbar controls are parked
						' at screenSizeY, below the visible area. Their old Tops are kept in Ft,
						' Fu and Fdm, and every button in the row is later restored to Fu, the Top
						' of btnFullScreenMode. Only as many mark buttons as shioriNumber are
						' moved.
						Form1.MenuStrip1.Visible = False
						Dim Ft As Integer
						Ft = Form1.TrackBar1.Top
						Form1.TrackBar1.Top = screenSizeY
						Dim Fu As Integer
						Fu = Form1.btnFullScreenMode.Top
						Form1.btnFullScreenMode.Top = screenSizeY
						Form1.btnLupe.Top = screenSizeY
						Form1.btnContinueFile.Top = screenSizeY
						Form1.btnWpage.Top = screenSizeY
						Form1.btnEnd.Top = screenSizeY
						Form1.btnTop.Top = screenSizeY
						If shioriNumber = 1 Then Form1.btnMark1.Top = screenSizeY
						If shioriNumber = 2 Then
							Form1.btnMark1.Top = screenSizeY
							Form1.btnMark2.Top = screenSizeY
						End If
						If shioriNumber = 3 Then
							Form1.btnMark1.Top = screenSizeY
							Form1.btnMark2.Top = screenSizeY
							Form1.btnMark3.Top = screenSizeY
						End If
						If shioriNumber = 4 Then
							Form1.btnMark1.Top = screenSizeY
							Form1.btnMark2.Top = screenSizeY
							Form1.btnMark3.Top = screenSizeY
							Form1.btnMark4.Top = screenSizeY
						End If
						Form1.btnExternal.Top = screenSizeY
						Dim Fdm As Integer
						Fdm = Form1.btnDummy.Top
						Form1.btnDummy.Top = screenSizeY
						' Lets the hidden controls repaint before the first frame of the slide.
						Application.DoEvents()

						' Going forward, the second page box slides first, then PictureBox1;
						' moveToBackPage uses the reverse order.
						If wPageMode = -1 Then
							targetPixel = Form1.PictureBox7.Left
							For I = 0 To Convert.ToInt32(intervals - speed) Step Convert.ToInt32(speed)
								' Each frame starts intervals pixels left of the target and moves
								' right by speed, so the page enters from the left.
								Form1.PictureBox7.Left = targetPixel - intervals + I
								Application.DoEvents()

							Next
							' The loop can stop short of the target. Example: intervals 400 and
							' speed 6 end at I = 390, leaving the box 10 px off, so it is snapped
							' to targetPixel.
							Form1.PictureBox7.Left = targetPixel
						End If

						targetPixel = Form1.PictureBox1.Left
						For I = 0 To Convert.ToInt32(intervals - speed) Step Convert.ToInt32(speed)
							Form1.PictureBox1.Left = targetPixel - intervals + I
							Application.DoEvents()

						Next
						Form1.PictureBox1.Left = targetPixel

						' The saved positions are put back only after both slides, which keeps the
						' toolbar out of the way for the whole animation.
						Form1.MenuStrip1.Visible = True
						Form1.TrackBar1.Top = Ft
						Form1.btnFullScreenMode.Top = Fu
						Form1.btnLupe.Top = Fu
						Form1.btnContinueFile.Top = Fu
						Form1.btnWpage.Top = Fu
						Form1.btnEnd.Top = Fu
						Form1.btnTop.Top = Fu
						If shioriNumber = 1 Then Form1.btnMark1.Top = Fu
						If shioriNumber = 2 Then
							Form1.btnMark1.Top = Fu
							Form1.btnMark2.Top = Fu
						End If
						If shioriNumber = 3 Then
							Form1.btnMark1.Top = Fu
							Form1.btnMark2.Top = Fu
							Form1.btnMark3.Top = Fu
						End If
						If shioriNumber = 4 Then
							Form1.btnMark1.Top = Fu
							Form1.btnMark2.Top = Fu
							Form1.btnMark3.Top = Fu
							Form1.btnMark4.Top = Fu
						End If
						Form1.btnExternal.Top = Fu
						Form1.btnDummy.Top = Fdm
					End If
				Else
					' With autoContinue off, the end is reported in Form37. The message is stored
					' in previousErrorMessage so that the next backward move only clears it, and
					' quick-button and continue modes are stopped.
					If autoContinue = False Then
						pageEndMessage = "最終ページです" & "　"
						previousErrorMessage = pageEndMessage
						quickButtonMode = False
						continueMode = 0
						Form37.Show()
						Exit Sub
					End If
					' With autoContinue on, the move goes to the next file: folderOrArchive True
					' uses folderFileList and newOpenFilePath, otherwise archiveFileList and
					' currentFilePath.
					If folderOrArchive = True Then
						' A list of one file or less, or a count at or above folderMax, has no
						' neighbour to open, so the last-page message is shown instead.
						If folderFileCount <= 1 Or folderFileCount >= folderMax Then
							Form17.Show()
							Form17.Label1.Text = "最終ページです" & "　"
							previousErrorMessage = Form17.Label1.Text
							' Centres Form17 over Form1: Form1's left edge plus half its width,
							' minus half of Form17's width, and the same for the vertical
							' position.
							Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)
						Else
							' When the open file is the last in the list, there is no next file.
							If folderFileList(folderFileCount - 1) = newOpenFilePath Then
								Form17.Show()
								Form17.Label1.Text = "最終ページです" & "　"
								previousErrorMessage = Form17.Label1.Text
								Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)
							Else
								' Finds the index of the open file and opens the entry after it;
								' fileNewOpenReturnMode 2 after the call means the open was
								' cancelled.
								Dim j As Integer
								For j = 0 To folderFileCount - 1
									If folderFileList(j) = newOpenFilePath Then
										Exit For
									End If
								Next
								callFileNewOpen(folderFileList(j + 1))
								If fileNewOpenReturnMode = 2 Then
									MessageBox.Show("キャンセルされました" & "　", "DraroDor", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
								End If
							End If
						End If
					Else
						' A disabled in-archive file menu item is treated like an archive with no
						' usable list.
						If Form1.書庫内ファイルAToolStripMenuItem.Enabled = False Or archiveFileCount <= 1 Or archiveFileCount >= archiveMax Then
							Form17.Show()
							Form17.Label1.Text = "最終ページです" & "　"
							previousErrorMessage = Form17.Label1.Text
							Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)
						Else
							If archiveFileList(archiveFileCount - 1) = currentFilePath Then
								Form17.Show()
								Form17.Label1.Text = "最終ページです" & "　"
								previousErrorMessage = Form17.Label1.Text
								Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)

							Else
								Dim j As Integer
								For j = 0 To archiveFileCount - 1
									If archiveFileList(j) = currentFilePath Then
										Exit For
									End If
								Next
								' If no entry matches, the loop leaves j equal to archiveFileCount
								' and the guard skips the open.
								If j < archiveFileCount Then fileArchive(archiveFileList(j + 1))
							End If
						End If
					End If
				End If
			End If
		End If
	End Sub

	'前のページへ移動
	Public Sub moveToBackPage()
		'前回発生したエラーメッセージを削除
		If previousErrorMessage = "最終ページです" & "　" Then
			' Mirror of moveToNextPage: a backward press right after the last-page message only
			' clears it.
			previousErrorMessage = ""
		Else
			'同じエラーが連続しないようにするための処理
			If continueWindowVisibleFlag And InStr(pageEndMessage, "最終ページ") > 0 Then
				' Consumes the press when the continue window is flagged for a last-page message.
				continueWindowVisibleFlag = False
			Else
				'エラーウィンドウが出ない場合は
				continueWindowVisibleFlag = False
				autoMoveCount = 0
				Dim changeStartLine As Integer
				If wPageMode = -1 And singlePageMove = 0 Then
					' Finds the previous page boundary. An exact quotient steps back one page;
					' otherwise Int floors and one step is added, which gives the ceiling. With
					' lineSize 10: startLine 20 gives 10, 13 gives 10, 5 gives Int(-0.5) = -1, so
					' -10+10 = 0, and 0 gives -10, which is reported as the first page.
					If Int((startLine - lineSize * 2) / (lineSize * 2)) = (startLine - lineSize * 2) / (lineSize * 2) Then
						changeStartLine = Int((startLine - lineSize * 2) / (lineSize * 2)) * lineSize * 2
					Else
						changeStartLine = Int((startLine - lineSize * 2) / (lineSize * 2)) * lineSize * 2 + lineSize * 2
					End If
				Else
					If Int((startLine - lineSize) / lineSize) = (startLine - lineSize) / lineSize Then
						changeStartLine = Int((startLine - lineSize) / lineSize) * lineSize
					Else
						changeStartLine = Int((startLine - lineSize) / lineSize) * lineSize + lineSize
					End If
				End If

				' A negative result means the view is already at the first page.
				If changeStartLine >= 0 Then
					startLine = changeStartLine
					wWritePage(startLine)

					If wheelMode = True Then
						wheelMode = False
						Exit Sub
					End If

					'スライドするよう指定されていたら
					If showPageDirection = True Then
						Dim I As Integer
						Dim targetPBN As PictureBox
						Dim targetPixel As Integer
						Dim intervals As Integer
						Dim speed As Decimal
						Select Case slideSpeed
							Case 1
								speed = 4
								intervals = 400
							Case 2
								speed = 5
								intervals = 400
							Case 3
								speed = 6
								intervals = 360
							Case 4
								speed = 9
								intervals = 360
							Case 5
								speed = 12
								intervals = 360
							Case 6
								speed = 16
								intervals = 320
							Case 7
								speed = 20
								intervals = 300
							Case 8
								speed = 28
								intervals = 280
							Case 9
								speed = 30
								intervals = 270
							Case 10
								speed = 30
								intervals = 210
							Case 11
								speed = 30
								intervals = 150
							Case 12
								speed = 30
								intervals = 120
							Case 13
								speed = 30
								intervals = 90
							Case 14
								speed = 30
								intervals = 60
							Case 15
								speed = 30
								intervals = 30
						End Select

						Form1.MenuStrip1.Visible = False
						Dim Ft As Integer
						Ft = Form1.TrackBar1.Top
						Form1.TrackBar1.Top = screenSizeY
						Dim Fu As Integer
						Fu = Form1.btnFullScreenMode.Top
						Form1.btnFullScreenMode.Top = screenSizeY
						Form1.btnLupe.Top = screenSizeY
						Form1.btnContinueFile.Top = screenSizeY
						Form1.btnWpage.Top = screenSizeY
						Form1.btnEnd.Top = screenSizeY
						Form1.btnTop.Top = screenSizeY
						If shioriNumber = 1 Then Form1.btnMark1.Top = screenSizeY
						If shioriNumber = 2 Then
							Form1.btnMark1.Top = screenSizeY
							Form1.btnMark2.Top = screenSizeY
						End If
						If shioriNumber = 3 Then
							Form1.btnMark1.Top = screenSizeY
							Form1.btnMark2.Top = screenSizeY
							Form1.btnMark3.Top = screenSizeY
						End If
						If shioriNumber = 4 Then
							Form1.btnMark1.Top = screenSizeY
							Form1.btnMark2.Top = screenSizeY
							Form1.btnMark3.Top = screenSizeY
							Form1.btnMark4.Top = screenSizeY
						End If
						Form1.btnExternal.Top = screenSizeY
						Dim Fdm As Integer
						Fdm = Form1.btnDummy.Top
						Form1.btnDummy.Top = screenSizeY
						Application.DoEvents()

						' Going backward, PictureBox1 slides first and enters from the right
						' (target + intervals - I), then the second page box does the same.
						targetPixel = Form1.PictureBox1.Left
						For I = 0 To Convert.ToInt32(intervals - speed) Step Convert.ToInt32(speed)
							Form1.PictureBox1.Left = targetPixel + intervals - I
							Application.DoEvents()

						Next
						Form1.PictureBox1.Left = targetPixel
						If wPageMode = -1 Then
							targetPixel = Form1.PictureBox7.Left
							For I = 0 To Convert.ToInt32(intervals - speed) Step Convert.ToInt32(speed)
								Form1.PictureBox7.Left = targetPixel + intervals - I
								Application.DoEvents()

							Next
							Form1.PictureBox7.Left = targetPixel
						End If

						Form1.MenuStrip1.Visible = True
						Form1.TrackBar1.Top = Ft
						Form1.btnFullScreenMode.Top = Fu
						Form1.btnLupe.Top = Fu
						Form1.btnContinueFile.Top = Fu
						Form1.btnWpage.Top = Fu
						Form1.btnEnd.Top = Fu
						Form1.btnTop.Top = Fu
						If shioriNumber = 1 Then Form1.btnMark1.Top = Fu
						If shioriNumber = 2 Then
							Form1.btnMark1.Top = Fu
							Form1.btnMark2.Top = Fu
						End If
						If shioriNumber = 3 Then
							Form1.btnMark1.Top = Fu
							Form1.btnMark2.Top = Fu
							Form1.btnMark3.Top = Fu
						End If
						If shioriNumber = 4 Then
							Form1.btnMark1.Top = Fu
							Form1.btnMark2.Top = Fu
							Form1.btnMark3.Top = Fu
							Form1.btnMark4.Top = Fu
						End If
						Form1.btnExternal.Top = Fu
						Form1.btnDummy.Top = Fdm
					End If
				Else
					' Same as the forward case, but with the first-page message, which
					' moveToNextPage and moveToNextLine will clear on the next press.
					If autoContinue = False Then
						pageEndMessage = "先頭ページです" & "　"
						previousErrorMessage = pageEndMessage
						quickButtonMode = False
						continueMode = 0
						Form37.Show()
						Exit Sub
					End If
					If folderOrArchive = True Then
						If folderFileCount <= 1 Or folderFileCount >= folderMax Then
							Form17.Show()
							Form17.Label1.Text = "先頭ページです" & "　"
							previousErrorMessage = Form17.Label1.Text
							Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)
						Else
							' When the open file is first in the folder list, there is no previous
							' file.
							If folderFileList(0) = newOpenFilePath Then
								Form17.Show()
								Form17.Label1.Text = "先頭ページです" & "　"
								previousErrorMessage = Form17.Label1.Text
								Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)
							Else
								Dim j As Integer
								For j = 0 To folderFileCount - 1
									If folderFileList(j) = newOpenFilePath Then
										Exit For
									End If
								Next
								' Opens the entry before the open file's index.
								callFileNewOpen(folderFileList(j - 1))
								If fileNewOpenReturnMode = 2 Then
									MessageBox.Show("キャンセルされました" & "　", "DraroDor", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
								End If
							End If
						End If
					Else
						If Form1.書庫内ファイルAToolStripMenuItem.Enabled = False Or archiveFileCount <= 1 Or archiveFileCount >= archiveMax Then
							Form17.Show()
							Form17.Label1.Text = "先頭ページです" & "　"
							previousErrorMessage = Form17.Label1.Text
							Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)
						Else
							If archiveFileList(0) = currentFilePath Then
								Form17.Show()
								Form17.Label1.Text = "先頭ページです" & "　"
								previousErrorMessage = Form17.Label1.Text
								Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)
							Else
								Dim j As Integer
								For j = 0 To archiveFileCount - 1
									If archiveFileList(j) = currentFilePath Then
										Exit For
									End If
								Next
								' An unmatched path leaves j at archiveFileCount, so nothing
								' opens.
								If j < archiveFileCount Then fileArchive(archiveFileList(j - 1))
							End If
						End If
					End If
				End If
			End If
		End If
	End Sub

	'次の行へ移動
	Public Sub moveToNextLine()
		'前回発生したエラーメッセージを削除
		If previousErrorMessage = "先頭ページです" & "　" Then
			' Same message-clearing and repeat-suppression steps as moveToNextPage, but it moves
			' by one line, with no slide and no autoMoveCount reset.
			previousErrorMessage = ""
		Else
			'同じエラーが連続しないようにするための処理
			If continueWindowVisibleFlag And InStr(pageEndMessage, "先頭ページ") > 0 Then
				continueWindowVisibleFlag = False
			Else
				'エラーウィンドウが出ない場合は
				continueWindowVisibleFlag = False

				'表示開始行をシフトしていたなら元に戻す
				If startLine < 0 Then
					' A negative startLine, from a shifted display start, is reset to 0 and
					' searchSetShift cleared before stepping, so the step starts from a valid
					' line.
					startLine = 0
					searchSetShift = 0
				End If
				Dim changeStartLine As Integer
				' Steps one line forward, so the view can land at any line, not only at a page
				' boundary.
				changeStartLine = startLine + 1
				If changeStartLine <= lastLine Then
					startLine = changeStartLine
					wWritePage(startLine)
					' Focus is requested for PictureBox1 and then PictureBox7 so that keys keep
					' reaching the page view after the redraw.
					Form1.PictureBox1.Focus()
					Form1.PictureBox7.Focus()
				Else
					' End-of-content handling is identical to moveToNextPage, including opening
					' the next folder or archive file.
					If autoContinue = False Then
						pageEndMessage = "最終ページです" & "　"
						previousErrorMessage = pageEndMessage
						quickButtonMode = False
						continueMode = 0
						Form37.Show()
						Exit Sub
					End If
					If folderOrArchive = True Then
						If folderFileCount <= 1 Or folderFileCount >= folderMax Then
							Form17.Show()
							Form17.Label1.Text = "最終ページです" & "　"
							previousErrorMessage = Form17.Label1.Text
							Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)
						Else
							If folderFileList(folderFileCount - 1) = newOpenFilePath Then
								Form17.Show()
								Form17.Label1.Text = "最終ページです" & "　"
								previousErrorMessage = Form17.Label1.Text
								Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)
							Else
								Dim j As Integer
								For j = 0 To folderFileCount - 1
									If folderFileList(j) = newOpenFilePath Then
										Exit For
									End If
								Next
								callFileNewOpen(folderFileList(j + 1))
								If fileNewOpenReturnMode = 2 Then
									MessageBox.Show("キャンセルされました" & "　", "DraroDor", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
								End If

							End If
						End If
					Else
						If Form1.書庫内ファイルAToolStripMenuItem.Enabled = False Or archiveFileCount <= 1 Or archiveFileCount >= archiveMax Then
							Form17.Show()
							Form17.Label1.Text = "最終ページです" & "　"
							previousErrorMessage = Form17.Label1.Text
							Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)
						Else
							If archiveFileList(archiveFileCount - 1) = currentFilePath Then
								Form17.Show()
								Form17.Label1.Text = "最終ページです" & "　"
								previousErrorMessage = Form17.Label1.Text
								Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)
							Else
								Dim j As Integer
								For j = 0 To archiveFileCount - 1
									If archiveFileList(j) = currentFilePath Then
										Exit For
									End If
								Next
								If j < archiveFileCount Then fileArchive(archiveFileList(j + 1))
							End If
						End If
					End If
				End If

			End If
		End If
	End Sub

	'前の行へ移動
	Public Sub moveToBackLine()
		'前回発生したエラーメッセージを削除
		If previousErrorMessage = "最終ページです" & "　" Then
			previousErrorMessage = ""
		Else
			'同じエラーが連続しないようにするための処理
			If continueWindowVisibleFlag And InStr(pageEndMessage, "最終ページ") > 0 Then
				continueWindowVisibleFlag = False
			Else
				'エラーウィンドウが出ない場合は
				continueWindowVisibleFlag = False

				' Steps one line back; unlike moveToNextLine, there is no reset of a negative
				' start here, so 0 is the lowest accepted value.
				Dim changeStartLine As Integer
				changeStartLine = startLine - 1
				If changeStartLine >= 0 Then
					startLine = changeStartLine
					wWritePage(startLine)
					Form1.PictureBox1.Focus()
					Form1.PictureBox7.Focus()
				Else
					If autoContinue = False Then
						pageEndMessage = "先頭ページです" & "　"
						previousErrorMessage = pageEndMessage
						quickButtonMode = False
						continueMode = 0
						Form37.Show()
						Exit Sub
					End If
					If folderOrArchive = True Then
						If folderFileCount <= 1 Or folderFileCount >= folderMax Then
							Form17.Show()
							Form17.Label1.Text = "先頭ページです" & "　"
							previousErrorMessage = Form17.Label1.Text
							Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)
						Else
							If folderFileList(0) = newOpenFilePath Then
								Form17.Show()
								Form17.Label1.Text = "先頭ページです" & "　"
								previousErrorMessage = Form17.Label1.Text
								Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)
							Else
								Dim j As Integer
								For j = 0 To folderFileCount - 1
									If folderFileList(j) = newOpenFilePath Then
										Exit For
									End If
								Next
								callFileNewOpen(folderFileList(j - 1))
								If fileNewOpenReturnMode = 2 Then
									MessageBox.Show("キャンセルされました" & "　", "DraroDor", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
								End If
							End If
						End If
					Else
						If Form1.書庫内ファイルAToolStripMenuItem.Enabled = False Or archiveFileCount <= 1 Or archiveFileCount >= archiveMax Then
							Form17.Show()
							Form17.Label1.Text = "先頭ページです" & "　"
							previousErrorMessage = Form17.Label1.Text
							Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)
						Else
							If archiveFileList(0) = currentFilePath Then
								Form17.Show()
								Form17.Label1.Text = "先頭ページです" & "　"
								previousErrorMessage = Form17.Label1.Text
								Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)
							Else
								Dim j As Integer
								For j = 0 To archiveFileCount - 1
									If archiveFileList(j) = currentFilePath Then
										Exit For
									End If
								Next
								If j < archiveFileCount Then fileArchive(archiveFileList(j - 1))
							End If
						End If
					End If
				End If
			End If
		End If
	End Sub

	'先頭ページへ移動
	Public Sub moveToTopPage()

		startLine = 0
		wWritePage(startLine)
		Form1.PictureBox1.Focus()
	End Sub

	'最終ページへ移動
	Public Sub moveToEndPage()
		' Finds the start of the last page. After trying lastLine - 1, the result is the largest
		' multiple of lineSize not above lastLine. Example: lineSize 10 and lastLine 45 give 40;
		' lastLine 50 gives 40 and then 50 after adding a page. Two-page mode is not considered.
		Dim Intervals As Integer
		Dim StoreStartLine As Integer
		StoreStartLine = startLine
		startLine = lastLine - 1
		If Int((startLine - lineSize) / lineSize) = (startLine - lineSize) / lineSize Then
			Intervals = Int((startLine - lineSize) / lineSize) * lineSize
		Else
			Intervals = Int((startLine - lineSize) / lineSize) * lineSize + lineSize
		End If
		' A negative start, for example lastLine 0 giving -10, restores the earlier position
		' without redrawing.
		If Intervals >= 0 Then
			startLine = Intervals
			If startLine + lineSize <= lastLine Then
				startLine += lineSize
			End If
			wWritePage(startLine)
		Else
			startLine = StoreStartLine

		End If
		Form1.PictureBox1.Focus()
	End Sub

	'しおりへ移動
	Public Sub moveToShiori1()
		' A negative slot is empty and is ignored apart from refocusing.
		If shiori(0) >= 0 Then
			lastClickedShioriNumber = 1
			' Works as a toggle. If the view already sits on the bookmark, it returns to the
			' position saved in currentLine; otherwise it saves the current position and jumps.
			' Example: reading at 120 with the bookmark at 30, one press goes to 30 and a second
			' press goes back to 120.
			If startLine = shiori(0) Then
				startLine = currentLine
			Else
				currentLine = startLine
				startLine = shiori(0)
			End If
			wWritePage(startLine)
		End If
		Form1.PictureBox1.Focus()
	End Sub
	''' <summary>
	''' Same as moveToShiori1 for slot 1.
	''' </summary>
	Public Sub moveToShiori2()
		If shiori(1) >= 0 Then
			lastClickedShioriNumber = 2
			If startLine = shiori(1) Then
				startLine = currentLine
			Else
				currentLine = startLine
				startLine = shiori(1)
			End If
			wWritePage(startLine)
		End If
		Form1.PictureBox1.Focus()
	End Sub
	''' <summary>
	''' Same as moveToShiori1 for slot 2.
	''' </summary>
	Public Sub moveToShiori3()
		If shiori(2) >= 0 Then
			lastClickedShioriNumber = 3
			If startLine = shiori(2) Then
				startLine = currentLine
			Else
				currentLine = startLine
				startLine = shiori(2)
			End If
			wWritePage(startLine)
		End If
		Form1.PictureBox1.Focus()
	End Sub
	''' <summary>
	''' Same as moveToShiori1 for slot 3.
	''' </summary>
	Public Sub moveToShiori4()
		If shiori(3) >= 0 Then
			lastClickedShioriNumber = 4
			If startLine = shiori(3) Then
				startLine = currentLine
			Else
				currentLine = startLine
				startLine = shiori(3)
			End If
			wWritePage(startLine)
		End If
		Form1.PictureBox1.Focus()
	End Sub

	'しおり設定
	Public Sub setShiori1()
		' A set slot opens the Form11 dialog modally with auto move paused, and the outcome is
		' read from shioriFlag afterwards.
		If shiori(0) >= 0 Then
			autoMoveEnabled = False
			setAutoMovePauseButton()
			Dim shiori1 As New Form11
			shiori1.Text = "しおり１"
			shiori1.ShowDialog()
			' 1 moves the bookmark to the current line and gives the button the set look (gray
			' background, white text); 2 empties the slot and gives it the empty look. Any other
			' value changes nothing.
			Select Case shioriFlag
				Case 1
					shiori(0) = startLine
					Form1.btnMark1.BackColor = Color.Gray
					Form1.btnMark1.ForeColor = Color.White
					Form1.btnMark1.Text = cMark1
					Form1.PictureBox1.Focus()

					lastClickedShioriNumber = 1
					thisLine = startLine
					currentLine = startLine
					wWritePage(startLine)
				Case 2
					shiori(0) = -1
					Form1.btnMark1.BackColor = Color.White
					Form1.btnMark1.ForeColor = Color.Gray
					Form1.btnMark1.Text = cMark1
					Form1.PictureBox1.Focus()
					currentLine = startLine
					wWritePage(startLine)
			End Select
		Else
			' An empty slot is filled with the current line at once, with no dialog and no pause
			' of auto move.
			shiori(0) = startLine
			Form1.btnMark1.BackColor = Color.Gray
			Form1.btnMark1.ForeColor = Color.White
			Form1.btnMark1.Text = cMark1
			Form1.PictureBox1.Focus()
			currentLine = startLine
			wWritePage(startLine)
		End If
	End Sub
	''' <summary>
	''' Same flow as setShiori1 for slot 1 and btnMark2.
	''' </summary>
	Public Sub setShiori2()
		If shiori(1) >= 0 Then
			autoMoveEnabled = False
			setAutoMovePauseButton()
			Dim shiori2 As New Form11
			shiori2.Text = "しおり２"
			shiori2.ShowDialog()
			Select Case shioriFlag
				Case 1
					shiori(1) = startLine
					Form1.btnMark2.BackColor = Color.Gray
					Form1.btnMark2.ForeColor = Color.White
					Form1.btnMark2.Text = cMark2
					Form1.PictureBox1.Focus()

					lastClickedShioriNumber = 2
					thisLine = startLine
					currentLine = startLine
					wWritePage(startLine)
				Case 2
					shiori(1) = -1
					Form1.btnMark2.BackColor = Color.White
					Form1.btnMark2.ForeColor = Color.Gray
					Form1.btnMark2.Text = cMark2
					Form1.PictureBox1.Focus()
					currentLine = startLine
					wWritePage(startLine)
			End Select
		Else
			shiori(1) = startLine
			Form1.btnMark2.BackColor = Color.Gray
			Form1.btnMark2.ForeColor = Color.White
			Form1.btnMark2.Text = cMark2
			Form1.PictureBox1.Focus()
			currentLine = startLine
			wWritePage(startLine)
		End If
	End Sub
	''' <summary>
	''' Same flow as setShiori1 for slot 2 and btnMark3.
	''' </summary>
	Public Sub setShiori3()
		If shiori(2) >= 0 Then
			autoMoveEnabled = False
			setAutoMovePauseButton()
			Dim shiori3 As New Form11
			shiori3.Text = "しおり３"
			shiori3.ShowDialog()
			Select Case shioriFlag
				Case 1
					shiori(2) = startLine
					Form1.btnMark3.BackColor = Color.Gray
					Form1.btnMark3.ForeColor = Color.White
					Form1.btnMark3.Text = cMark3
					Form1.PictureBox1.Focus()

					lastClickedShioriNumber = 3
					thisLine = startLine
					currentLine = startLine
					wWritePage(startLine)
				Case 2
					shiori(2) = -1
					Form1.btnMark3.BackColor = Color.White
					Form1.btnMark3.ForeColor = Color.Gray
					Form1.btnMark3.Text = cMark3
					Form1.PictureBox1.Focus()
					currentLine = startLine
					wWritePage(startLine)
			End Select
		Else
			shiori(2) = startLine
			Form1.btnMark3.BackColor = Color.Gray
			Form1.btnMark3.ForeColor = Color.White
			Form1.btnMark3.Text = cMark3
			Form1.PictureBox1.Focus()
			currentLine = startLine
			wWritePage(startLine)
		End If
	End Sub
	''' <summary>
	''' Same flow as setShiori1 for slot 3 and btnMark4.
	''' </summary>
	Public Sub setShiori4()
		If shiori(3) >= 0 Then
			autoMoveEnabled = False
			setAutoMovePauseButton()
			Dim shiori4 As New Form11
			shiori4.Text = "しおり４"
			shiori4.ShowDialog()
			Select Case shioriFlag
				Case 1

					shiori(3) = startLine
					Form1.btnMark4.BackColor = Color.Gray
					Form1.btnMark4.ForeColor = Color.White
					Form1.btnMark4.Text = cMark4
					Form1.PictureBox1.Focus()

					lastClickedShioriNumber = 4
					thisLine = startLine
					currentLine = startLine
					wWritePage(startLine)
				Case 2
					shiori(3) = -1
					Form1.btnMark4.BackColor = Color.White
					Form1.btnMark4.ForeColor = Color.Gray
					Form1.btnMark4.Text = cMark4
					Form1.PictureBox1.Focus()
					currentLine = startLine
					wWritePage(startLine)
			End Select
		Else
			shiori(3) = startLine
			Form1.btnMark4.BackColor = Color.Gray
			Form1.btnMark4.ForeColor = Color.White
			Form1.btnMark4.Text = cMark4
			Form1.PictureBox1.Focus()
			currentLine = startLine
			wWritePage(startLine)
		End If
	End Sub

	'しおりボタンの外観リセット
	Public Sub clearShioriButton()
		' Gives all four buttons the empty look but leaves the shiori values as they are.
		Form1.btnMark1.BackColor = Color.White
		Form1.btnMark1.ForeColor = Color.Gray
		Form1.btnMark1.Text = cMark1
		Form1.btnMark2.BackColor = Color.White
		Form1.btnMark2.ForeColor = Color.Gray
		Form1.btnMark2.Text = cMark2
		Form1.btnMark3.BackColor = Color.White
		Form1.btnMark3.ForeColor = Color.Gray
		Form1.btnMark3.Text = cMark3
		Form1.btnMark4.BackColor = Color.White
		Form1.btnMark4.ForeColor = Color.Gray
		Form1.btnMark4.Text = cMark4
	End Sub

	'しおりのリセット
	Public Sub resetShiori()
		' Clears every slot to -1 and matches each button's look, unlike clearShioriButton.
		shiori(0) = -1
		Form1.btnMark1.BackColor = Color.White
		Form1.btnMark1.ForeColor = Color.Gray
		Form1.btnMark1.Text = cMark1
		shiori(1) = -1
		Form1.btnMark2.BackColor = Color.White
		Form1.btnMark2.ForeColor = Color.Gray
		Form1.btnMark2.Text = cMark2
		shiori(2) = -1
		Form1.btnMark3.BackColor = Color.White
		Form1.btnMark3.ForeColor = Color.Gray
		Form1.btnMark3.Text = cMark3
		shiori(3) = -1
		Form1.btnMark4.BackColor = Color.White
		Form1.btnMark4.ForeColor = Color.Gray
		Form1.btnMark4.Text = cMark4
	End Sub

	'しおりボタンの表示をもとに戻す
	Public Sub setShiori()
		' Restores only the saved values that are non-negative; a slot whose saved value is
		' negative keeps its current value and look.
		If lastShiori1 >= 0 Then
			shiori(0) = lastShiori1
			Form1.btnMark1.BackColor = Color.Gray
			Form1.btnMark1.ForeColor = Color.White
			Form1.btnMark1.Text = cMark1

		End If
		If lastShiori2 >= 0 Then
			shiori(1) = lastShiori2
			Form1.btnMark2.BackColor = Color.Gray
			Form1.btnMark2.ForeColor = Color.White
			Form1.btnMark2.Text = cMark2

		End If
		If lastShiori3 >= 0 Then
			shiori(2) = lastShiori3
			Form1.btnMark3.BackColor = Color.Gray
			Form1.btnMark3.ForeColor = Color.White
			Form1.btnMark3.Text = cMark3

		End If
		If lastShiori4 >= 0 Then
			shiori(3) = lastShiori4
			Form1.btnMark4.BackColor = Color.Gray
			Form1.btnMark4.ForeColor = Color.White
			Form1.btnMark4.Text = cMark4

		End If
	End Sub

	'文字サイズ小
	Public Sub fontSizePuls()
		' The font grows only below 40 and only when the current page, plus 8 px of height and 5
		' px of width, is smaller than the screen in both directions. The check uses today's size,
		' not the grown one.
		If mainFontSize < 40 And (topMargin + lineLength * mainFontSize + (lineLength - 1) * characterSpace + endMargin + 8) < screenSizeY And (2 * leftMargin + lineSize * mainFontSize + (lineSize - 1) * lineSpace + 5) < screenSizeX Then
			mainFontSize += 1
			' The page is drawn after the spacing values below are recomputed from their
			' percentages. A font of 20 with
			' lineSpacePercentage 50 gives a lineSpace of 10.
			cForm5.lblFontSize.Text = mainFontSize
			' lineLength is unchanged here; the label is refreshed together with the font size.
			cForm5.lblLineLength.Text = lineLength
			rubyFontSize = mainFontSize * rubyFontSizePercentage / 100
			lineSpace = mainFontSize * lineSpacePercentage / 100
			characterSpace = mainFontSize * characterSpacePercentage / 100
			endMargin = mainFontSize * endMarginPercentage / 100
			leftMargin = mainFontSize * leftMarginPercentage / 100
			topMargin = mainFontSize * topMarginPercentage / 100
			wWritePage(startLine)
		End If
	End Sub

	'文字サイズ大
	Public Sub fontSizeMinus()
		' Shrinks the font by one down to a floor of 10. No fit check is needed because shrinking
		' only reduces the page size.
		If mainFontSize > 10 Then
			mainFontSize -= 1
			cForm5.lblFontSize.Text = mainFontSize
			cForm5.lblLineLength.Text = lineLength
			rubyFontSize = mainFontSize * rubyFontSizePercentage / 100
			lineSpace = mainFontSize * lineSpacePercentage / 100
			characterSpace = mainFontSize * characterSpacePercentage / 100
			endMargin = mainFontSize * endMarginPercentage / 100
			leftMargin = mainFontSize * leftMarginPercentage / 100
			topMargin = mainFontSize * topMarginPercentage / 100
			wWritePage(startLine)
		End If
	End Sub

	'１行文字数狭
	Public Sub lineSizePuls()
		' Adds a line per page only while the form is narrower than screenSizeX. Only a redraw
		' follows, while lineLength changes re-read the file.
		If Form1.Width < screenSizeX Then
			lineSize += 1
			wWritePage(startLine)
			cForm5.lblLineSize.Text = lineSize
		Else
			Exit Sub
		End If
	End Sub

	'１行文字数広
	Public Sub lineSizeMinus()
		' Five lines per page is the floor.
		If lineSize > 5 Then
			lineSize -= 1
			wWritePage(startLine)
			cForm5.lblLineSize.Text = lineSize
		End If
	End Sub

	'１ページ行数狭
	Public Sub lineLengthPuls()
		' Grows lineLength only while the form is shorter than screenSizeY. The file is re-read
		' between saving and restoring position and bookmarks so that they carry over to the new
		' layout.
		If Form1.Height < screenSizeY Then
			lineLength += 1
			saveStartlineAndShioi()
			readFile()
			loadStartlineAndShiori()
			wWritePage(startLine)
			cForm5.lblLineLength.Text = lineLength
		Else
			Exit Sub
		End If
	End Sub

	'1ページ行数広
	Public Sub lineLengthMinus()
		' Ten is the floor for lineLength; the same re-read sequence follows.
		If lineLength > 10 Then
			lineLength -= 1
			saveStartlineAndShioi()
			readFile()
			loadStartlineAndShiori()
			wWritePage(startLine)
			cForm5.lblLineLength.Text = lineLength
		End If
	End Sub

	'フルスクリーンモードへ移行
	Public Sub toFullScreenMode(ByVal mode As Integer)
		' Stops auto move and saves the window state, border style and the normal-mode font and
		' line values in prev*, so that toNormalScreenMode can restore them.
		Form29.Hide()
		Form1.画面モード切替ToolStripMenuItem.Checked = True
		autoMoveEnabled = False
		autoMoveEnabled_beforeShift = False
		setAutoMovePauseButton()
		Form1.PictureBox5.Hide()
		prevFormState = Form1.WindowState
		prevFormStyle = Form1.FormBorderStyle
		'装飾と書式を一時保存
		prevMainFontSize = mainFontSize
		prevLineSize = lineSize
		prevLineLength = lineLength
		' A zero full-screen value means none is stored yet, so the first entry inherits the
		' current one, with lineSize doubled when in two-page mode.
		If fullMainFontSize = 0 Then fullMainFontSize = mainFontSize
		mainFontSize = fullMainFontSize
		If fullLineSize = 0 Then
			If wPageMode = -1 Then
				fullLineSize = lineSize * 2
			Else
				fullLineSize = lineSize
			End If
		End If
		lineSize = fullLineSize
		' Records whether normal mode was in two-page mode (wPageMode nonzero), for use when
		' leaving full screen.
		normalPrevWPmode = Not (wPageMode = 0)
		' Outside startup, the stored full-screen lineSize is adjusted to the current page mode.
		' It is doubled if full screen was last two-page and the view is now single, and halved
		' with a floor of 5 in the opposite case. Example: 11 halves to Int(5.5) = 5.
		If startingFlag = False Then
			If wPageMode = 0 And fullPrevWPmode = True Then
				lineSize *= 2
				fullLineSize *= 2
			End If
			If wPageMode = -1 And fullPrevWPmode = False Then
				lineSize = Int(lineSize / 2)
				If lineSize < 5 Then lineSize = 5
				fullLineSize = Int(fullLineSize / 2)
				If fullLineSize < 5 Then fullLineSize = 5
			End If
		End If
		rubyFontSize = mainFontSize * rubyFontSizePercentage / 100
		lineSpace = mainFontSize * lineSpacePercentage / 100
		characterSpace = mainFontSize * characterSpacePercentage / 100
		endMargin = mainFontSize * endMarginPercentage / 100
		leftMargin = mainFontSize * leftMarginPercentage / 100
		topMargin = mainFontSize * topMarginPercentage / 100
		'ウィンドウ状態変更
		If Form1.WindowState = FormWindowState.Maximized Then Form1.WindowState = FormWindowState.Normal
		prevFormSize = Form1.ClientSize
		Form1.FormBorderStyle = FormBorderStyle.None
		Form1.WindowState = FormWindowState.Maximized
		_bScreenMode = True

		'Modemの定数を参照する為、念のため再度取得し直しておく
		screenSizeX = Form1.Width
		screenSizeY = Form1.Height
		adjustPageSize()
		fullLineSize = lineSize

		'トラックバー（ページ移動スライドバー）の表示状態の変更処理（全画面モード時のモード）
		If trackBaralwaysVisible = True Then
			Dim z As Size = Form1.ClientSize
			Form1.showTrackBar()
		Else
			Form1.hideTrackBar()
		End If
		' Same width as pageSizeX. Example: leftMargin 10, lineSize 20, font 20 and lineSpace 10
		' give 20 + 400 + 190 = 610.
		Form1.PictureBox1.Width = Convert.ToInt32(2 * leftMargin + lineSize * mainFontSize + (lineSize - 1) * lineSpace)
		'１ページの行数を変更したいときの初期値として設定
		lineLength = Int((screenSizeY - topMargin - endMargin) / (mainFontSize + characterSpace))
		' Mode 1 returns after the layout values are set, leaving the re-read and redraw to the
		' caller.
		If mode = 1 Then Exit Sub
		saveStartlineAndShioi()
		readFile()
		loadStartlineAndShiori()
		wWritePage(startLine)
		hideAndCloseWindows2()
		Form1.PictureBox1.Focus()
		Form1.BackColor = Color.White
		setButtons()
		If x1Checked = True Then
			Form1.PictureBox5.Show()
		End If

		' The two size buttons stay disabled in full screen; toNormalScreenMode enables them
		' again.
		cForm5.btnTall.Enabled = False
		cForm5.btnSmall.Enabled = False

	End Sub

	'標準の画面モードへ移行
	Public Sub toNormalScreenMode(ByVal mode As Integer)
		' Restores the client size before the border style and state, mirroring the order used on
		' entry.
		Form29.Hide()
		Form1.画面モード切替ToolStripMenuItem.Checked = False
		autoMoveEnabled = False
		autoMoveEnabled_beforeShift = False
		setAutoMovePauseButton()
		'ウィンドウ状態変更
		Form1.ClientSize = prevFormSize
		If prevFormState = FormWindowState.Maximized Then Form1.WindowState = FormWindowState.Normal
		Form1.FormBorderStyle = FormBorderStyle.Sizable
		Form1.WindowState = prevFormState
		_bScreenMode = False
		' The current full-screen values are stored in full* so the next full-screen entry resumes
		' them.
		fullMainFontSize = mainFontSize
		mainFontSize = prevMainFontSize
		'１行文字数
		fullLineSize = lineSize
		lineSize = prevLineSize
		'１ページ行数
		lineLength = prevLineLength
		' Records the full-screen page mode for the reconciliation in toFullScreenMode.
		fullPrevWPmode = Not (wPageMode = 0)
		' Reconciles the restored normal lineSize with a page-mode change made in full screen,
		' doubling or halving it with a floor of 5.
		If startingFlag = False Then
			If wPageMode = 0 And normalPrevWPmode = True Then lineSize *= 2
			If wPageMode = -1 And normalPrevWPmode = False Then
				lineSize = Int(lineSize / 2)
				If lineSize < 5 Then lineSize = 5
			End If
		End If
		rubyFontSize = mainFontSize * rubyFontSizePercentage / 100
		lineSpace = mainFontSize * lineSpacePercentage / 100
		characterSpace = mainFontSize * characterSpacePercentage / 100
		endMargin = mainFontSize * endMarginPercentage / 100
		leftMargin = mainFontSize * leftMarginPercentage / 100
		topMargin = mainFontSize * topMarginPercentage / 100
		Form1.pbxDrug.Visible = False

		adjustPageSize()
		' As in toFullScreenMode, mode 1 returns before the re-read and redraw.
		If mode = 1 Then Exit Sub
		saveStartlineAndShioi()
		readFile()
		loadStartlineAndShiori()
		wWritePage(startLine)
		hideAndCloseWindows2()
		Form1.PictureBox1.Focus()
		Form1.BackColor = Color.White
		setButtons()

		cForm5.btnWide.Enabled = True
		cForm5.btnNarrow.Enabled = True
		cForm5.btnTall.Enabled = True
		cForm5.btnSmall.Enabled = True

	End Sub

	'画面モード変更メニューの処理
	Public Sub changeFullScreenMode()
		' Toggles on _bScreenMode, always with mode 0, so the full re-read and redraw path runs.
		If _bScreenMode = False Then
			toFullScreenMode(0)
		Else
			toNormalScreenMode(0)
		End If
	End Sub

	'見開きページの変更処理を実際に行う
	Public Sub doChangeWpageMode()
		' The page boxes are aligned to the top before and after the re-layout.
		menuOK = 0
		Form1.PictureBox1.Top = 0
		Form1.PictureBox7.Top = Form1.PictureBox1.Top
		Form1.PictureBox8.Top = Form1.PictureBox1.Top
		Form1.PictureBox9.Top = Form1.PictureBox1.Top

		Form1.btnQuit.Visible = False
		Form1.btnQuit.Enabled = False
		Form1.btnMinimam.Visible = False
		Form1.btnMinimam.Enabled = False
		Form1.btnDummyButton.Visible = False

		Dim cs As Size
		cs = Form1.ClientSize

		' Two-page to single: lineSize doubles so the single page shows as many lines as both
		' pages did; in full screen the picture width follows.
		If wPageMode = -1 Then
			lineSize = lineSize * 2
			If _bScreenMode = True Then
				fullLineSize = lineSize
				Form1.PictureBox1.Width = Convert.ToInt32(2 * leftMargin + lineSize * mainFontSize + (lineSize - 1) * lineSpace)
			End If
			wPageMode = 0
			Form1.見開き表示ToolStripMenuItem.Checked = False

			'状態を見開きから単ページへ変更する場合
		Else
			' Single to two-page: lineSize halves with a floor of 5, and in full screen it is
			' capped by what fits in half the client width.
			cForm20.Hide()
			Dim storeLineSize = lineSize
			lineSize = Int(lineSize / 2)
			If lineSize < 5 Then lineSize = 5
			If _bScreenMode = True Then
				Dim dMaxSize As Integer
				' Int(x)+1 equals the largest n with n*font + (n-1)*lineSpace + 2*leftMargin
				' within half the width. Example: width 1920, leftMargin 10, font 20, lineSpace 10
				' give Int(920/30) + 1 = 31.
				dMaxSize = Int((cs.Width / 2 - leftMargin * 2 - mainFontSize) / (mainFontSize + lineSpace))
				dMaxSize = dMaxSize + 1
				' Under 5 lines per half, the change is refused: lineSize is restored and the
				' method leaves before wPageMode or the file is touched.
				If dMaxSize < 5 Then
					Form17.Show()
					Form17.Label1.Text = "１ページの行数が５未満になるため見開きにできません" & "　"
					previousErrorMessage = Form17.Label1.Text
					Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)
					lineSize = storeLineSize
					Exit Sub
				Else
					If lineSize > dMaxSize Then lineSize = dMaxSize
					If lineSize < 5 Then lineSize = 5
					fullLineSize = lineSize
					Form1.PictureBox1.Width = Convert.ToInt32(2 * leftMargin + lineSize * mainFontSize + (lineSize - 1) * lineSpace)

					wPageMode = -1
					Form1.見開き表示ToolStripMenuItem.Checked = True

					adjustPageSize()
				End If
			Else
				wPageMode = -1
				Form1.見開き表示ToolStripMenuItem.Checked = True

				adjustPageSize()
			End If
		End If
		' The file is re-read with position and bookmarks saved and restored, so the reading place
		' carries over to the new page mode.
		saveStartlineAndShioi()
		readFile()
		loadStartlineAndShiori()
		wWritePage(startLine)

		Form1.PictureBox1.Top = 0
		Form1.PictureBox7.Top = Form1.PictureBox1.Top
		Form1.PictureBox8.Top = Form1.PictureBox1.Top
		Form1.PictureBox9.Top = Form1.PictureBox1.Top

		' Moves the form left so its right edge sits at screenSizeX. Example: Right 2000 on a 1920
		' screen moves it 80 px left.
		If Form1.Right > screenSizeX Then
			Form1.Left -= Form1.Right - screenSizeX
		End If
	End Sub

	''' <summary>
	''' Page width for the given values. Example: font 20, 20 lines, lineSpace 10 and leftMargin 10
	''' give 400 + 190 + 20 = 610.
	''' </summary>
	Public Function pageSizeX(ByVal mainFontsSize As Integer, ByVal lineSize As Integer, ByVal leftMargin As Integer, ByVal lineSpace As Integer) As Integer
		pageSizeX = mainFontsSize * lineSize + lineSpace * (lineSize - 1) + leftMargin * 2
	End Function

	''' <summary>
	''' Page height for the given values. Example: font 20, 40 characters, characterSpace 4 and
	''' margins 20 and 20 give 800 + 156 + 40 = 996.
	''' </summary>
	Public Function pageSizeY(ByVal mainFontsSize As Integer, ByVal lineLength As Integer, ByVal topMargin As Integer, ByVal endMargin As Integer, ByVal characterSpase As Integer) As Integer
		pageSizeY = mainFontsSize * lineLength + characterSpase * (lineLength - 1) + topMargin + endMargin
	End Function

	'加算時にx軸方向に必要となるサイズをチェック（x軸）
	Public Function checkNewSizeX(ByVal mainFontsSizePlus As Integer, ByVal lineSizePlus As Integer, ByVal lineSpacePlus As Integer, ByVal leftMarginPlus As Integer) As Boolean
		' Tests a candidate layout made by adding the deltas to the current values. A growing font
		' recomputes lineSpace and leftMargin from their percentages before the deltas are added;
		' otherwise the current values are used. All-zero deltas test the current layout, which is
		' how adjustPageSize calls it.
		Dim pfs As Integer = mainFontSize + mainFontsSizePlus
		Dim pis As Integer
		Dim plms As Integer
		If mainFontsSizePlus > 0 Then
			pis = pfs * lineSpacePercentage / 100
			plms = pfs * leftMarginPercentage / 100
		Else
			pis = lineSpace
			plms = leftMargin
		End If

		Dim screenHameter As Integer
		screenHameter = Screen.GetWorkingArea(Form1).Width
		Dim newPageSize As Integer
		newPageSize = pfs * (lineSize + lineSizePlus) + (pis + lineSpacePlus) * (lineSize + lineSizePlus - 1) + (plms + leftMarginPlus) * 2
		' Full screen compares against screenSizeX, with the width doubled for two pages. Windowed
		' mode adds frameX to each page and compares against the working-area width of the screen
		' that holds Form1.
		If _bScreenMode = True Then
			If wPageMode = -1 Then newPageSize = newPageSize * 2
			Return screenSizeX >= newPageSize
		Else
			If wPageMode = -1 Then
				newPageSize = (newPageSize + frameX) * 2
			Else
				newPageSize = newPageSize + frameX
			End If
			Return screenHameter >= newPageSize
		End If

	End Function

	'加算時にy軸方向に必要となるサイズをチェック（y軸）
	Public Function checkNewSizeY(ByVal mainFontsSizePlus As Integer, ByVal lineLengthPlus As Integer, ByVal characterSpacePlus As Integer, ByVal topMarginPlus As Integer, ByVal endMarginPlus As Integer) As Boolean
		' Vertical counterpart of checkNewSizeX. A growing font recomputes characterSpace and both
		' margins from their percentages; otherwise the current values are used.
		Dim pfs As Integer = mainFontSize + mainFontsSizePlus
		Dim pcs As Integer
		Dim ptms As Integer
		Dim pems As Integer
		If mainFontsSizePlus > 0 Then
			pcs = pfs * characterSpacePercentage / 100
			pems = pfs * endMarginPercentage / 100
			ptms = pfs * topMarginPercentage / 100
		Else
			pcs = characterSpace
			pems = endMargin
			ptms = topMargin
		End If
		Dim screenHameter As Integer
		screenHameter = Screen.GetWorkingArea(Form1).Height
		Dim newPageSize As Integer
		newPageSize = pfs * (lineLength + lineLengthPlus) + (pcs + characterSpacePlus) * (lineLength + lineLengthPlus - 1) + (ptms + topMarginPlus) + (pems + endMarginPlus)

		' Full screen compares the height against screenSizeY. Windowed mode adds frameY and
		' leaves 40 px of screenSizeY spare. Two-page mode does not change the height.
		If _bScreenMode = True Then
			Return screenSizeY >= newPageSize
		Else
			newPageSize = newPageSize + frameY
			Return (screenSizeY - 40) >= newPageSize
		End If
	End Function

	'必要な場合にページのサイズを正確に調整する処理
	Public Sub adjustPageSize()

		' Lines per page drop one at a time until the width fits, and then lineLength drops until
		' the height fits. Each pass re-tests with the reduced value, so both end at the largest
		' values not above where they started.
		While checkNewSizeX(0, 0, 0, 0) = False
			lineSize -= 1
		End While
		While checkNewSizeY(0, 0, 0, 0, 0) = False
			lineLength -= 1
		End While

	End Sub

End Module
