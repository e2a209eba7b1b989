' Draws into a vertical-text page through the shared Graphics object g, whose columns run right to
' left from lineSize. drawKeigakomi strokes rule marks beside or around a span of one column.
' writeMainTateChuuYokoKogaki draws a short string at reduced size so that it sits across the
' column, one glyph at a time. Both place things with the same globals: leftMargin, topMargin,
' mainFontSize, lineSpace and characterSpace, and writeMainTateChuuYokoKogaki also uses fontMagni.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports Microsoft.VisualBasic.FileIO

Partial Module Module4

	''' <summary>
	''' topPos and endPos count half character cells, since they are multiplied by the cell pitch
	''' and divided by 2. The mode picks which of three mark shapes is drawn; any other mode draws
	''' nothing, but the pen is still disposed.
	''' </summary>
	Public Sub drawKeigakomi(ByVal lineNum As Integer, ByVal topPos As Integer, ByVal endPos As Integer, ByVal mode As Integer)

		'傍線（罫線）		線はdecimal型で計算して、int型で描きます

		Dim ppen As New Pen(Color.FromArgb(&HFF, mainFontColor_R, mainFontColor_G, mainFontColor_B))	'罫線は墨で描く

		' The top mark sits one font size above the half-cell position, and the bottom mark sits
		' one font size below it. Example: topMargin 10, topPos 4, size 20, characterSpace 2 gives
		' 10 + 44 + 1 - 20 = 35.
		Dim topPosL As Integer = CInt(topMargin + (topPos * (mainFontSize + characterSpace)) / 2 + 1 - mainFontSize)	'冒頭
		Dim endPosL As Integer = CInt(topMargin + (endPos * (mainFontSize + characterSpace)) / 2 + 1 + mainFontSize)	'末尾

		' The column's left edge is leftMargin + (lineSize - lineNum - 1) * pitch, so column 0 is
		' the rightmost one. cent is half a font size to the right of that edge, plus 1; cent1 is
		' computed in the same way.
		Dim cent As Integer = CInt((leftMargin + CDec(lineSize - lineNum - 1) * (mainFontSize + lineSpace) + mainFontSize / 2) + 1)
		Dim cent1 As Integer = CInt((leftMargin + CDec(lineSize - lineNum - 1) * (mainFontSize + lineSpace) + mainFontSize / 2) + 1)
		Select Case mode
			Case 0		'枠罫線のとき
				' Mode 0 draws short ticks from the column's left edge to its centre, joined by a
				' vertical line down the centre.
				g.DrawLine(ppen, CType(CType(leftMargin + CDec(lineSize - lineNum - 1) * (mainFontSize + lineSpace), Decimal), Single), topPosL, cent, topPosL)	'上の横線
				g.DrawLine(ppen, CType(CType(leftMargin + CDec(lineSize - lineNum - 1) * (mainFontSize + lineSpace), Decimal), Single), endPosL, cent, endPosL)	'下の横線
				g.DrawLine(ppen, cent, topPosL, cent, endPosL)															'真ん中の縦線
			Case 1	'右傍線のとき
				' Mode 1 draws only the two horizontal lines. Each spans one full column pitch,
				' from this column's left edge to the next column's edge.
				g.DrawLine(ppen, CType(CType(leftMargin + CDec(lineSize - lineNum - 1) * (mainFontSize + lineSpace), Decimal), Single), topPosL, CType(CType(leftMargin + CDec(lineSize - lineNum) * (mainFontSize + lineSpace), Decimal), Single), topPosL)	'上の横線
				g.DrawLine(ppen, CType(CType(leftMargin + CDec(lineSize - lineNum - 1) * (mainFontSize + lineSpace), Decimal), Single), endPosL, CType(CType(leftMargin + CDec(lineSize - lineNum) * (mainFontSize + lineSpace), Decimal), Single), endPosL)	'下の横線
			Case 2	'左傍線のとき
				' Mode 2 mirrors mode 0 onto the right half, running from the centre to the left
				' edge plus one pitch.
				g.DrawLine(ppen, cent1, topPosL, CType(CType(leftMargin + CDec(lineSize - lineNum) * (mainFontSize + lineSpace), Decimal), Single), topPosL)	'上の横線
				g.DrawLine(ppen, cent1, endPosL, CType(CType(leftMargin + CDec(lineSize - lineNum) * (mainFontSize + lineSpace), Decimal), Single), endPosL)	'下の横線
				' The vertical line starts one pixel above the top tick so that it meets the tick.
				g.DrawLine(ppen, cent1, topPosL - 1, cent1, endPosL)																										'真ん中の縦線
		End Select
		ppen.Dispose()
	End Sub

	''' <summary>
	''' mm is a column position and nn is a row position, both in cell units. They are passed ByVal,
	''' so the stepping below does not change the caller's values.
	''' </summary>
	Public Sub writeMainTateChuuYokoKogaki(ByVal str As String, ByVal mm As Decimal, ByVal nn As Decimal)

		' The base nudges scale with the font size and fontMagni. The Select below adds per-size
		' pixel tweaks to the vertical nudge only, and every listed case adds 0 to X.
		Dim sizeOffsetX As Integer = CInt(-mainFontSize * 0.035 * fontMagni)	'文字サイズによる横方向の調整
		Dim sizeOffsetY As Integer = CInt(mainFontSize * 1.2 * fontMagni)	'文字サイズによる縦方向の調整
		Dim sFontYoko = 0     '横方向のオフセット
		Dim sFontTate = 0     '縦方向のオフセット

		Dim ii As Integer

		Select Case mainFontSize
			Case 16
				sizeOffsetX = sizeOffsetX + 0
				sizeOffsetY = sizeOffsetY + 1
			Case 17
				sizeOffsetX = sizeOffsetX + 0
				sizeOffsetY = sizeOffsetY + 1
			Case 18
				sizeOffsetX = sizeOffsetX + 0
				sizeOffsetY = sizeOffsetY - 1
			Case 21
				sizeOffsetX = sizeOffsetX - 0
				sizeOffsetY = sizeOffsetY + 1
			Case 25
				sizeOffsetX = sizeOffsetX + 0
				sizeOffsetY = sizeOffsetY + 1
			Case 32
				sizeOffsetX = sizeOffsetX + 0
				sizeOffsetY = sizeOffsetY + 2
		End Select

		' slh3 is zero for a 22-unit scaled size; at 32 it is (32 - 22) / 4 = 2.5.
		Dim slh3 As Decimal = (mainFontSize * fontMagni - 22) / 4

		' mainFontName is a shared value that is reset here from the normal or bold name on each
		' call. Any substitution therefore applies only to this call.
		If Not isBold Then	'ボールド体でない時
			mainFontName = normalMainFontName
			'置き換え処理
			'本文用
			Select Case replaceFontNormal
				Case 0	'なし
					' When no substitution is set, the user X/Y offsets are used only for fonts
					' other than the two named MS fonts.
					If mainFontName = "ＭＳ 明朝" Or mainFontName = "ＭＳ ゴシック" Then 'MSゴシックの時は置き換えを行わない
						sFontYoko = CInt(0)
						sFontTate = CInt(0)
					Else
						sFontYoko = CInt(userMainNormalXXOffset)
						sFontTate = CInt(userMainNormalYYOffset)
					End If
				Case 1	'その他→ＭＳ明朝
					If mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック" Then
						' When the character count equals the byte count, the existing comments
						' treat the text as half-width. Such text switches to the MS font and
						' drops the user offsets; other text keeps the original font with the
						' offsets.
						If Len(str) = fCountStringBytes(str) Then		'そのままの文字が半角英数の時 (半角スペースも該当、その他記号類も該当)
							mainFontName = "ＭＳ 明朝"							'置き換える
							sFontYoko = CInt(0)
							sFontTate = CInt(0)
						Else
							sFontYoko = CInt(userMainNormalXXOffset)
							sFontTate = CInt(userMainNormalYYOffset)
						End If
					End If
				Case 2	'その他→ＭＳゴシック
					If mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック" Then
						If Len(str) = fCountStringBytes(str) Then		'半角英数
							mainFontName = "ＭＳ ゴシック"
							sFontYoko = CInt(0)
							sFontTate = CInt(0)
						Else
							sFontYoko = CInt(userMainNormalXXOffset)
							sFontTate = CInt(userMainNormalYYOffset)
						End If
					End If

			End Select
		Else
			' The bold branch repeats the normal logic, using replaceFontBold and the bold
			' offsets.
			mainFontName = boldFontName
			Select Case replaceFontBold	'ボールド体用
				Case 0	'なし
					If mainFontName = "ＭＳ 明朝" Or mainFontName = "ＭＳ ゴシック" Then 'MSゴシックの時は置き換えを行わない
						sFontYoko = CInt(0)
						sFontTate = CInt(0)
					Else
						sFontYoko = CInt(userMainBoldXXOffset)
						sFontTate = CInt(userMainBoldYYOffset)
					End If
				Case 1	'その他→ＭＳ明朝
					If mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック" Then
						If Len(str) = fCountStringBytes(str) Then		'そのままの文字が半角英数の時 (半角スペースも該当、その他記号類も該当)
							mainFontName = "ＭＳ 明朝"							'置き換える
							sFontYoko = CInt(0)
							sFontTate = CInt(0)
						Else
							sFontYoko = CInt(userMainBoldXXOffset)
							sFontTate = CInt(userMainBoldYYOffset)
						End If
					End If
				Case 2	'その他→ＭＳゴシック
					If mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック" Then
						If Len(str) = fCountStringBytes(str) Then		'半角英数
							mainFontName = "ＭＳ ゴシック"
							sFontYoko = CInt(0)
							sFontTate = CInt(0)
						Else
							sFontYoko = CInt(userMainBoldXXOffset)
							sFontTate = CInt(userMainBoldYYOffset)
						End If
					End If

			End Select
		End If

		' The horizontal user offset is tuned for size 22; for example, an offset of 4 at size 33
		' becomes 6.
		sFontYoko = CInt(sFontYoko * mainFontSize / 22)

		' The net shift moves the start by half the run's width, since each byte adds 0.1 and each
		' glyph later steps 0.2. Example: two bytes at fontMagni 1 give mm - 0.08 for the first
		' glyph and mm - 0.28 for the second.
		mm = mm + (fCountStringBytes(str) * 0.1 * fontMagni) - (0.2 * fontMagni)
		mm = mm - (0.08 * fontMagni)
		nn = nn - (0.2 * fontMagni)

		For ii = 1 To Len(str)

			Dim txt As String = Mid(str, ii, 1)	'文字列を1文字ずつに分割する
			Dim zy0 As Integer = 0
			Dim fontStyles As FontStyle
			If isItalic Then
				fontStyles = FontStyle.Italic
			Else
				fontStyles = FontStyle.Regular
			End If
			' Each glyph uses 80% of the magnified point size so that the whole run fits across
			' the column.
			Dim mainFontPointTmp As Decimal = mainFontPoint * fontMagni * 0.8
			Dim mainFont As New Font(mainFontName, mainFontPointTmp, fontStyles)

			' The brush reads the brashColor values straight after setBrashColor is given this
			' glyph.
			setBrashColor(txt)
			Dim myBrush As New SolidBrush(Color.FromArgb(&HFF, brashColor_R, brashColor_G, brashColor_B))	'テキストを描く時の色の設定

			g.PageUnit = GraphicsUnit.Pixel
			' Text flows vertically, so the x argument to DrawString runs down the page.
			Dim sf As StringFormat = New StringFormat(StringFormatFlags.DirectionVertical)	'縦書き

			g.PageUnit = GraphicsUnit.Pixel	'単位をピクセルに変化

			'0.5mmはずらす
			If fHanOrZen(txt) = HANKAKUorZENKAKU.Hankaku Then
				' Half-width glyphs sit 0.25 size lower, and full-width glyphs sit 1.1 size
				' higher. The subtraction of nn * (fontMagni - 1) * size offsets the magnified row
				' pitch.
				g.TranslateTransform(CType((leftMargin + CDec(lineSize - mm) * (mainFontSize + lineSpace)) + xxOffset + (CDec(sFontYoko) * fontMagni) + sizeOffsetX + (mainFontSize / 20 * fontMagni) - ((mainFontSize / 24) * fontMagni) - (mainFontSize * (fontMagni - 1)), Single),
													(topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + sFontTate + sizeOffsetY - mainFontSize / 10 * fontMagni - slh3 + mainFontSize * 0.25 * fontMagni - CDec(nn * (fontMagni - 1) * mainFontSize)) + zy0)	'org 0.5mmずらす 罫線内下位置から
			Else
				g.TranslateTransform(CType((leftMargin + CDec(lineSize - mm) * (mainFontSize + lineSpace)) + xxOffset + (CDec(sFontYoko) * fontMagni) + sizeOffsetX + (mainFontSize / 20 * fontMagni) - ((mainFontSize / 24) * fontMagni) - (mainFontSize * (fontMagni - 1)), Single),
													(topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + sFontTate + sizeOffsetY - mainFontSize / 10 * fontMagni - slh3 - mainFontSize * 1.1 * fontMagni - CDec(nn * (fontMagni - 1) * mainFontSize)) + zy0)	'org 0.5mmずらす 罫線内下位置から
			End If

			g.ScaleTransform(1, 1)												'表示倍率
			If fHanOrZen(txt) = HANKAKUorZENKAKU.Hankaku Then
				' Only half-width glyphs are turned by 270 degrees; full-width glyphs stay upright
				' in the vertical format.
				g.RotateTransform(270)									'時計回りに270度回転
			End If

			g.DrawString(txt, mainFont, myBrush, vX(txt, mainFont, sf), 0, sf)	'文字列を座標　x:0 y:0に描く

			' The transform must be reset after each glyph, or the next translation would stack on
			' top of this one.
			g.ResetTransform()														'変換行列をリセット

			'強調ありのとき
			If xchkMainEmphasize Then

				'0.5mmはずらす
				If fHanOrZen(txt) = HANKAKUorZENKAKU.Hankaku Then
					g.TranslateTransform(CType((leftMargin + CDec(lineSize - mm) * (mainFontSize + lineSpace)) + xxOffset + (CDec(sFontYoko) * fontMagni) + sizeOffsetX + (mainFontSize / 20 * fontMagni) - ((mainFontSize / 24) * fontMagni) - (mainFontSize * (fontMagni - 1)), Single),
													(topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + sFontTate + sizeOffsetY - mainFontSize / 10 * fontMagni - slh3 + mainFontSize * 0.25 * fontMagni - CDec(nn * (fontMagni - 1) * mainFontSize)) + zy0)	'org 0.5mmずらす 罫線内下位置から
				Else
					g.TranslateTransform(CType((leftMargin + CDec(lineSize - mm) * (mainFontSize + lineSpace)) + xxOffset + (CDec(sFontYoko) * fontMagni) + sizeOffsetX + (mainFontSize / 20 * fontMagni) - ((mainFontSize / 24) * fontMagni) - (mainFontSize * (fontMagni - 1)), Single),
													(topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + sFontTate + sizeOffsetY - mainFontSize / 10 * fontMagni - slh3 - mainFontSize * 1.1 * fontMagni - CDec(nn * (fontMagni - 1) * mainFontSize)) + zy0)	'org 0.5mmずらす 罫線内下位置から
				End If

				g.ScaleTransform(1, 1)												'表示倍率
				If fHanOrZen(txt) = HANKAKUorZENKAKU.Hankaku Then
					g.RotateTransform(270)									'時計回りに270度回転
				End If

				myBrush.Dispose()
				' The emphasis pass redraws the same glyph at the same origin with a partly
				' transparent brush. Example: level 5 gives an alpha of 127.5, which CInt rounds
				' to 128.
				myBrush = New SolidBrush(Color.FromArgb(CInt((&HFF * mainEmphasizeLevel) / 10), brashColor_R, brashColor_G, brashColor_B))	'テキストを描く時の色の設定
				g.DrawString(txt, mainFont, myBrush, vX(txt, mainFont, sf), 0, sf)	'文字列を座標　x:0 y:0に描く

				g.ResetTransform()

			End If

			' The format, font and brush are created for each glyph and disposed within the same
			' pass.
			sf.Dispose()
			mainFont.Dispose()
			myBrush.Dispose()
			' Lowering mm moves the next glyph 0.2 * fontMagni of a column pitch to the right.
			mm = mm - (0.2 * fontMagni)
		Next ii
	End Sub

End Module
