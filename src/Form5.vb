' Handles the page-design dialog, whose buttons change the line count, characters per line, font
' size, ruby size and line spacing of the page drawn on Form1. Each change edits shared layout
' values, and where they apply it recomputes the pixel sizes, keeps Form1 and its picture box
' within the screen, redraws from startLine with wWritePage, refreshes the labels and calls
' checkButtonEnabled. The do* routines can also run with hotEvent False, and then they reload the
' file. In that case saveStartlineAndShioi runs before readFile and loadStartlineAndShiori after
' it, so whatever they keep lasts across the reload. Screen mode (_bScreenMode) also updates the
' full-screen copies fullLineSize and fullMainFontSize.
Option Strict Off
Option Explicit On
Partial Public Class Form5
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Writes the current layout values to this form's labels. Percent-based settings show a "%"
	''' suffix, and the font size is also mirrored onto Form29.
	''' </summary>
	Public Sub dispLabelNumbers()
		lblLineSize.Text = CStr(lineSize)
		lblLineLength.Text = CStr(lineLength)
		lblFontSize.Text = CStr(mainFontSize) & " pixels" '文字
		lblRubyFontSize.Text = CStr(rubyFontSizePercentage) & "%"
		lblLineSpace.Text = CStr(lineSpacePercentage) & "%"
		lblCharacterSpace.Text = CStr(characterSpacePercentage) & "%"
		lblLeftMargin.Text = CStr(leftMarginPercentage) & "%"
		lblTopMargin.Text = CStr(topMarginPercentage) & "%"
		lblEndMargin.Text = CStr(endMarginPercentage) & "%"
		Form29.lblFontSize.Text = mainFontSize.ToString() '文字
	End Sub
	''' <summary>
	''' Adds one line to the page. Outside screen mode, Form1 is first shifted left if the wider
	''' page would pass the right screen edge.
	''' </summary>
	Public Sub doLineSizeUp()
		lineSize = lineSize + 1
		If _bScreenMode = False Then
			' If the window would overflow, it is moved so its right edge meets screenSizeX, but
			' never past the left edge at 0.
			If Form1.Left + pageSizeX() + (frameX * 2) > screenSizeX Then
				Form1.Left = screenSizeX - pageSizeX() - (frameX * 2)
				If Form1.Left < 0 Then Form1.Left = 0
			End If
			' Factored form of 2*leftMargin + lineSize*font + (lineSize-1)*lineSpace. With margin
			' 10, font 20, space 10 and 3 lines, this gives 20 + 30*3 - 10 = 100, the same as the
			' unfactored form used elsewhere.
			Form1.PictureBox1.Width = CInt(2 * leftMargin + ((mainFontSize + lineSpace) * lineSize) - lineSpace)
			' The click handlers set hotEvent True before calling in, so a button press only
			' redraws and skips the file reload.
			If hotEvent = False Then
				saveStartlineAndShioi()
				readFile()
				loadStartlineAndShiori()
			End If
			wWritePage(startLine)
			dispLabelNumbers()
			checkButtonEnabled()
		Else
			' fullLineSize is set both before and after the redraw, so the full-screen copy
			' matches lineSize throughout.
			fullLineSize = lineSize
			Form1.PictureBox1.Width = CInt((2 * leftMargin) + (lineSize * mainFontSize) + (lineSpace * (lineSize - 1)))
			If hotEvent = False Then
				saveStartlineAndShioi()
				readFile()
				loadStartlineAndShiori()
			End If
			wWritePage(startLine)
			dispLabelNumbers()
			checkButtonEnabled()
			fullLineSize = lineSize
		End If
	End Sub
	''' <summary>
	''' Removes one line. A narrower page cannot overflow the right edge, so no window repositioning
	''' is done here.
	''' </summary>
	Public Sub doLineSizeDown()
		lineSize = lineSize - 1
		If _bScreenMode = False Then
			Form1.PictureBox1.Width = CInt((2 * leftMargin) + (lineSize * mainFontSize) + (lineSpace * (lineSize - 1)))
			If hotEvent = False Then
				saveStartlineAndShioi()
				readFile()
				loadStartlineAndShiori()
			End If
			wWritePage(startLine)
			dispLabelNumbers()
			checkButtonEnabled()
		Else
			fullLineSize = lineSize
			Form1.PictureBox1.Width = CInt((2 * leftMargin) + (lineSize * mainFontSize) + (lineSpace * (lineSize - 1)))
			If hotEvent = False Then
				saveStartlineAndShioi()
				readFile()
				loadStartlineAndShiori()
			End If
			wWritePage(startLine)
			dispLabelNumbers()
			checkButtonEnabled()
			fullLineSize = lineSize
		End If
	End Sub
	''' <summary>
	''' Adds one character per line. If the taller page passes the bottom of the screen, Form1 is
	''' moved up, but no higher than 0.
	''' </summary>
	Public Sub doLineLengthUp()
		lineLength = lineLength + 1
		' Page height is topMargin + n*font + (n-1)*characterSpace + endMargin + frameY. For
		' example, with 10, 3, 20, 5, 10 and 30, this is 10+60+10+10+30 = 120.
		If Form1.Top + topMargin + (lineLength * mainFontSize) + ((lineLength - 1) * characterSpace) + endMargin + frameY > screenSizeY Then
			Form1.Top = screenSizeY - (topMargin + (lineLength * mainFontSize) + (lineLength - 1) * characterSpace + endMargin + frameY)
			If Form1.Top < 0 Then Form1.Top = 0
		End If
		If hotEvent = False Then
			saveStartlineAndShioi()
			readFile()
			loadStartlineAndShiori()
		End If
		wWritePage(startLine)
		dispLabelNumbers()
		checkButtonEnabled()
	End Sub
	''' <summary>
	''' Shortening lines only shrinks the page, so no bounds check is needed.
	''' </summary>
	Public Sub doLineLengthDown()
		lineLength = lineLength - 1
		If hotEvent = False Then
			saveStartlineAndShioi()
			readFile()
			loadStartlineAndShiori()
		End If
		wWritePage(startLine)
		dispLabelNumbers()
		checkButtonEnabled()
	End Sub
	''' <summary>
	''' Each size button marks the change as interactive (hotEvent) before delegating. hotEvent is
	''' not reset in this form.
	''' </summary>
	Private Sub btnWide_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnWide.Click
		hotEvent = True
		doLineSizeUp()
	End Sub
	Private Sub btnNarrow_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnNarrow.Click
		hotEvent = True
		doLineSizeDown()
	End Sub
	Private Sub btnTall_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnTall.Click
		hotEvent = True
		doLineLengthUp()
	End Sub
	Private Sub btnSmall_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSmall.Click
		hotEvent = True
		doLineLengthDown()
	End Sub
	''' <summary>
	''' Closing the dialog always runs the full reload and redraw, whatever hotEvent is. It clears
	''' openPageDesign, closes Form23 and hides this form rather than closing it.
	''' </summary>
	Private Sub btnEnd_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnEnd.Click
		saveStartlineAndShioi()
		readFile()
		loadStartlineAndShiori()
		wWritePage(startLine)
		openPageDesign = False
		Form23.Close()
		Me.Hide()
	End Sub
	''' <summary>
	''' Shrinks the font by one pixel. Spacing and margins are stored as percentages of the font
	''' size, so every derived size is recomputed from its percentage.
	''' </summary>
	Public Sub doFontSizeDown()
		If _bScreenMode = False Then
			mainFontSize = mainFontSize - 1
			rubyFontSize = mainFontSize * rubyFontSizePercentage / 100
			lineSpace = mainFontSize * lineSpacePercentage / 100
			characterSpace = mainFontSize * characterSpacePercentage / 100
			endMargin = mainFontSize * endMarginPercentage / 100
			leftMargin = mainFontSize * leftMarginPercentage / 100
			topMargin = mainFontSize * topMarginPercentage / 100
			If hotEvent = False Then
				saveStartlineAndShioi()
				readFile()
				loadStartlineAndShiori()
			End If
			dispLabelNumbers()
			wWritePage(startLine)
			checkButtonEnabled()
		Else
			mainFontSize = mainFontSize - 1
			fullMainFontSize = CInt(mainFontSize)
			rubyFontSize = mainFontSize * rubyFontSizePercentage / 100
			lineSpace = mainFontSize * lineSpacePercentage / 100
			characterSpace = mainFontSize * characterSpacePercentage / 100
			endMargin = mainFontSize * endMarginPercentage / 100
			leftMargin = mainFontSize * leftMarginPercentage / 100
			topMargin = mainFontSize * topMarginPercentage / 100
			Form1.PictureBox1.Width = CInt((2 * leftMargin) + (lineSize * mainFontSize) + (lineSpace * (lineSize - 1)))
			' In screen mode, the characters per line are recomputed to fill the screen height.
			' For example, (1080-20-20)/(20+4) = 43.33, which Int truncates to 43.
			lineLength = Int((screenSizeY - topMargin - (endMargin)) / (mainFontSize + characterSpace))
			dispLabelNumbers()
			If hotEvent = False Then
				saveStartlineAndShioi()
				readFile()
				loadStartlineAndShiori()
			End If
			wWritePage(startLine)
			checkButtonEnabled()
		End If
	End Sub
	''' <summary>
	''' Grows the font by one pixel. The line length and line count are then cut until checkNewSizeY
	''' and checkNewSizeX report that the layout fits.
	''' </summary>
	Public Sub doFontSizeUp()
		If _bScreenMode = False Then
			mainFontSize = mainFontSize + 1
			rubyFontSize = mainFontSize * rubyFontSizePercentage / 100
			lineSpace = mainFontSize * lineSpacePercentage / 100
			characterSpace = mainFontSize * characterSpacePercentage / 100
			endMargin = mainFontSize * endMarginPercentage / 100
			leftMargin = mainFontSize * leftMarginPercentage / 100
			topMargin = mainFontSize * topMarginPercentage / 100
			Do Until checkNewSizeY(0, 0, 0, 0, 0) = True
				lineLength = lineLength - 1
			Loop
			Do Until checkNewSizeX(0, 0, 0, 0) = True
				lineSize = lineSize - 1
			Loop
			' When wPageMode is -1, the overflow test counts twice the page width plus frameX.
			If wPageMode = -1 Then
				If Form1.Left + (2 * ((2 * leftMargin) + (lineSize * mainFontSize) + (lineSpace * (lineSize - 1)))) + frameX > screenSizeX Then
					Form1.Left = screenSizeX - ((2 * ((2 * leftMargin) + (lineSize * mainFontSize) + (lineSpace * (lineSize - 1)))) + frameX)
					If Form1.Left < 0 Then Form1.Left = 0
				End If
			Else
				If Form1.Left + ((2 * leftMargin) + (lineSize * mainFontSize) + (lineSpace * (lineSize - 1))) + frameX > screenSizeX Then
					Form1.Left = screenSizeX - (((2 * leftMargin) + (lineSize * mainFontSize) + (lineSpace * (lineSize - 1))) + frameX)
					If Form1.Left < 0 Then Form1.Left = 0
				End If
			End If
			' A second height check: lineLength keeps dropping until the page height, including
			' frameY, is strictly below screenSizeY.
			Do Until screenSizeY > topMargin + (lineLength * mainFontSize) + ((lineLength - 1) * characterSpace) + endMargin + frameY
				lineLength = lineLength - 1
			Loop
			If Form1.Top + topMargin + (lineLength * mainFontSize) + ((lineLength - 1) * characterSpace) + endMargin + frameY > screenSizeY Then
				Form1.Top = screenSizeY - ((topMargin + (lineLength * mainFontSize) + ((lineLength - 1) * characterSpace) + endMargin + frameY))
				If Form1.Top < 0 Then Form1.Top = 0
			End If
			If hotEvent = False Then
				saveStartlineAndShioi()
				readFile()
				loadStartlineAndShiori()
			End If
			dispLabelNumbers()
			wWritePage(startLine)
			checkButtonEnabled()
		Else
			mainFontSize = mainFontSize + 1
			rubyFontSize = mainFontSize * rubyFontSizePercentage / 100
			lineSpace = mainFontSize * lineSpacePercentage / 100
			characterSpace = mainFontSize * characterSpacePercentage / 100
			endMargin = mainFontSize * endMarginPercentage / 100
			leftMargin = mainFontSize * leftMarginPercentage / 100
			topMargin = mainFontSize * topMarginPercentage / 100
			Do Until checkNewSizeY(0, 0, 0, 0, 0) = True
				lineLength = lineLength - 1
			Loop
			Do Until checkNewSizeX(0, 0, 0, 0) = True
				lineSize = lineSize - 1
			Loop
			' In screen mode, Form1 is not repositioned. Only the picture box width is reset, the
			' trackbar is shown, and fullMainFontSize is stored before and after the redraw.
			Form1.PictureBox1.Width = CInt((mainFontSize * lineSize) + (lineSpace * (lineSize - 1)) + (leftMargin * 2))
			fullMainFontSize = CInt(mainFontSize)
			dispLabelNumbers()
			Form1.TrackBar1.Visible = True

			If hotEvent = False Then
				saveStartlineAndShioi()
				readFile()
				loadStartlineAndShiori()
			End If
			wWritePage(startLine)
			fullMainFontSize = CInt(mainFontSize)
			checkButtonEnabled()
		End If
	End Sub
	Private Sub pbxFontSizeDown_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pbxFontSizeDown.Click
		hotEvent = True
		doFontSizeDown()
	End Sub
	Private Sub pbxFontSizeUp_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pbxFontSizeUp.Click
		hotEvent = True
		doFontSizeUp()
	End Sub
	''' <summary>
	''' Ruby size moves in steps of 5 percent of the main font. Unlike the other handlers, this one
	''' skips the file reload and only redraws the page.
	''' </summary>
	Private Sub btnRubyFontSizeUp_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnRubyFontSizeUp.Click
		rubyFontSizePercentage = rubyFontSizePercentage + 5
		rubyFontSize = (rubyFontSizePercentage * mainFontSize) / 100
		dispLabelNumbers()
		wWritePage(startLine)
		' Both branches make the same call.
		If _bScreenMode = False Then
			checkButtonEnabled()
		Else
			checkButtonEnabled()
		End If
	End Sub
	Private Sub btnRubyFontSizeDown_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnRubyFontSizeDown.Click

		rubyFontSizePercentage = rubyFontSizePercentage - 5
		rubyFontSize = (rubyFontSizePercentage * mainFontSize) / 100
		dispLabelNumbers()
		wWritePage(startLine)
		If _bScreenMode = False Then
			checkButtonEnabled()
		Else
			checkButtonEnabled()
		End If
	End Sub
	''' <summary>
	''' Line spacing moves in steps of 10 percent of the font. These handlers do not check hotEvent,
	''' so they always reload the file.
	''' </summary>
	Private Sub btnLineSpaceUp_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnLineSpaceUp.Click
		If _bScreenMode = False Then
			lineSpacePercentage = lineSpacePercentage + 10
			lineSpace = (lineSpacePercentage * mainFontSize) / 100
			If wPageMode = -1 Then
				' Lines are removed until the page width plus frameX is strictly less than
				' screenSizeX. In wPageMode -1 the page width is counted twice.
				Do Until screenSizeX > (((2 * leftMargin) + (lineSize * mainFontSize) + (lineSpace * (lineSize - 1))) * 2) + frameX
					lineSize = lineSize - 1
				Loop
			Else
				Do Until screenSizeX > ((2 * leftMargin) + (lineSize * mainFontSize) + (lineSpace * (lineSize - 1))) + frameX
					lineSize = lineSize - 1
				Loop
			End If
			' A floor of 5 lines is applied after the fit loop. It can leave a page wider than the
			' loop allowed.
			If lineSize < 5 Then lineSize = 5

			If wPageMode = -1 Then
				If Form1.Left + (2 * ((2 * leftMargin) + (lineSize * mainFontSize) + (lineSpace * (lineSize - 1)))) + frameX > screenSizeX Then
					Form1.Left = screenSizeX - ((2 * ((2 * leftMargin) + (lineSize * mainFontSize) + (lineSpace * (lineSize - 1)))) + frameX)
					If Form1.Left < 0 Then Form1.Left = 0
				End If
			Else
				If Form1.Left + ((2 * leftMargin) + (lineSize * mainFontSize) + (lineSpace * (lineSize - 1))) + frameX > screenSizeX Then
					Form1.Left = screenSizeX - (((2 * leftMargin) + (lineSize * mainFontSize) + (lineSpace * (lineSize - 1))) + frameX)
					If Form1.Left < 0 Then Form1.Left = 0
				End If
			End If
			dispLabelNumbers()
			saveStartlineAndShioi()
			readFile()
			loadStartlineAndShiori()
			wWritePage(startLine)
			checkButtonEnabled()
		Else
			lineSpacePercentage = lineSpacePercentage + 10
			lineSpace = (lineSpacePercentage * mainFontSize) / 100
			If wPageMode = -1 Then
				' The screen-mode fit test leaves out frameX.
				Do Until screenSizeX > ((2 * leftMargin) + (lineSize * mainFontSize) + (lineSpace * (lineSize - 1))) * 2
					lineSize = lineSize - 1
				Loop
			Else
				Do Until screenSizeX > (2 * leftMargin) + (lineSize * mainFontSize) + ((lineSize - 1) * lineSpace)
					lineSize = lineSize - 1
				Loop
			End If
			If lineSize < 5 Then lineSize = 5
			Form1.PictureBox1.Width = CInt((2 * leftMargin) + (lineSize * mainFontSize) + (lineSpace * (lineSize - 1)))
			' As in doFontSizeDown, the characters per line are recomputed to fill the screen
			' height with the new spacing.
			lineLength = Int((screenSizeY - topMargin - (endMargin)) / (mainFontSize + characterSpace))
			dispLabelNumbers()
			saveStartlineAndShioi()
			readFile()
			loadStartlineAndShiori()
			wWritePage(startLine)
			checkButtonEnabled()
		End If
	End Sub
	''' <summary>
	''' Narrower spacing only shrinks the page, so no fit loop or repositioning is needed. Screen
	''' mode still resizes the picture box and recomputes lineLength.
	''' </summary>
	Private Sub btnLineSpaceDown_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnLineSpaceDown.Click
		If _bScreenMode = False Then
			lineSpacePercentage = lineSpacePercentage - 10
			lineSpace = (lineSpacePercentage * mainFontSize) / 100
			dispLabelNumbers()
			saveStartlineAndShioi()
			readFile()
			loadStartlineAndShiori()
			wWritePage(startLine)
			checkButtonEnabled()
		Else
			lineSpacePercentage = lineSpacePercentage - 10
			lineSpace = (lineSpacePercentage * mainFontSize) / 100
			Form1.PictureBox1.Width = CInt((2 * leftMargin) + (lineSize * mainFontSize) + (lineSpace * (lineSize - 1)))
			lineLength = Int((screenSizeY - topMargin - (endMargin)) / (mainFontSize + characterSpace))
			dispLabelNumbers()
			saveStartlineAndShioi()
			readFile()
			loadStartlineAndShiori()
			wWritePage(startLine)
			checkButtonEnabled()
		End If
	End Sub
End Class
