' Applies per-font correction presets for a main font and a ruby font, rebuilds the three font
' pickers from the installed families, and reacts to picker clicks and emphasis-level changes. A
' chosen font name is wrapped in asterisks and searched for in fontNames01 through fontNames32 in
' a fixed order. The first list that contains it decides the flags and codes passed to
' mainFontAutoAdjust or rubyFontAutoAdjust. Fonts found in no list still get an all-zero call,
' after an information box. The picker rebuild marks fonts found in fontNamesAll with the same
' asterisk lookup. The emphasis handlers store the new level and redraw through
' wWritePage(startLine) unless initialMode is 1.
Partial Public Class Form5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds the first list containing the whole name and forwards that list's preset together with
    ''' boldFlag. Wrapping the name as "*name*" means the lists must delimit names with asterisks.
    ''' For example, a list written as "*Arial*Meiryo*" matches "Arial" but not "Arial Black",
    ''' because the asterisk after "Arial" has to follow directly. If a name appears in more than
    ''' one list, the earliest list in this chain wins, so reordering the branches can change a
    ''' font's preset.
    ''' </summary>
    Public Sub checkAutoFontAdjust(ByVal boldFlag As Boolean, ByVal thisFont As String)

        ' Cleared on every call so the value left by a previously chosen font does not carry over.
        ' It becomes True again only for the two names tested below or for a font found in no
        ' list.
        nonAutoAdjust = False

        If InStr(fontNames01, "*" + thisFont + "*") > 0 Then
            ' These two names get the same call as the rest of fontNames01 and differ only by
            ' setting nonAutoAdjust.
            If thisFont = "ＭＳ 明朝" Or thisFont = "ＭＳ ゴシック" Then
                nonAutoAdjust = True
            End If
            ' The last argument is 0 in every call in this method. Only the two booleans and the
            ' first three integers vary from list to list.
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 0, 0, 0, 0)
       
        ElseIf InStr(fontNames02, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, True, False, 0, 0, 0, 0)

        ElseIf InStr(fontNames03, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, True, True, 0, 0, 0, 0)

        ElseIf InStr(fontNames04, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, True, True, 0, 2, 0, 0)

        ElseIf InStr(fontNames05, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, True, False, 0, 1, 0, 0)

        ElseIf InStr(fontNames06, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, True, False, 0, 2, 0, 0)

        ElseIf InStr(fontNames07, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, False, True, 0, 2, 0, 0)

        ElseIf InStr(fontNames08, "*" + thisFont + "*") > 0 Then
            ' From fontNames08 onward both booleans are False, except for fontNames28 and
            ' fontNames29.
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 1, 0, 0, 0)

        ElseIf InStr(fontNames09, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 2, 0, 0, 0)

        ElseIf InStr(fontNames10, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 1, 1, 0, 0)

        ElseIf InStr(fontNames11, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 2, 1, 0, 0)

        ElseIf InStr(fontNames12, "*" + thisFont + "*") > 0 Then
            ' The third integer uses the same codes as the x argument of rubyFontAutoAdjust, and
            ' each list passes the same value on both paths. For example, fontNames12 passes -7
            ' here and -7 to the ruby routine.
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 1, 1, -7, 0)

        ElseIf InStr(fontNames13, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 2, 2, -7, 0)

        ElseIf InStr(fontNames14, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 1, 0, -5, 0)

        ElseIf InStr(fontNames15, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 1, 1, -5, 0)

        ElseIf InStr(fontNames16, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 2, 2, -5, 0)

        ElseIf InStr(fontNames17, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 1, 1, -4, 0)

        ElseIf InStr(fontNames18, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 2, 2, -4, 0)

        ElseIf InStr(fontNames19, "*" + thisFont + "*") > 0 Then
            ' fontNames19 gets the same values as fontNames17, so each font in either list is
            ' adjusted identically.
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 1, 1, -4, 0)

        ElseIf InStr(fontNames20, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 1, 0, -3, 0)

        ElseIf InStr(fontNames21, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 2, 0, -3, 0)

        ElseIf InStr(fontNames22, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 2, 2, -3, 0)

        ElseIf InStr(fontNames23, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 1, 1, -2, 0)

        ElseIf InStr(fontNames24, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 2, 2, -2, 0)

        ElseIf InStr(fontNames25, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 1, 1, -1, 0)

        ElseIf InStr(fontNames26, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 2, 2, -1, 0)

        ElseIf InStr(fontNames27, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 1, 1, -9, 0)

        ElseIf InStr(fontNames28, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, True, False, 0, 0, -1, 0)

        ElseIf InStr(fontNames29, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, True, True, 0, 0, -2, 0)

        ElseIf InStr(fontNames30, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 1, 1, -3, 0)

        ElseIf InStr(fontNames31, "*" + thisFont + "*") > 0 Then
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 2, 0, -5, 0)

        ElseIf InStr(fontNames32, "*" + thisFont + "*") > 0 Then
            ' fontNames32 passes the same values as an ordinary fontNames01 font, but it leaves
            ' nonAutoAdjust False.
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 0, 0, 0, 0)

        Else
            ' The caption tells the user whether the unknown font was picked for the regular or
            ' the bold main slot.
            Dim mode As String
            If boldFlag = True Then
                mode = "主フォント（太字）"
            Else
                mode = "主フォント（通常）"
            End If
            ' The text refers to the "* " marker that chkShowRecomendedOnly_Click puts in front of
            ' fonts found in fontNamesAll.
            MessageBox.Show(thisFont + ControlChars.NewLine + _
                            ControlChars.NewLine + _
                            "このフォントはフォント補正の標準設定データがありません" + _
                            ChrW(&H3000) + ControlChars.NewLine + _
                            "必要に応じて補正値を個々に入力してください" + _
                            ChrW(&H3000) + ControlChars.NewLine + _
                            " * が付いたフォントは、標準設定データが利用できます" + ControlChars.NewLine + _
                            ControlChars.NewLine + _
                            "( 詳しくはヘルプ 「フォント補正について」 を参照してください )", _
                            mode, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The flag is set before the call, so mainFontAutoAdjust already sees it for this
            ' unknown font. The all-zero preset still applies the font, with no correction values.
            nonAutoAdjust = True
            Call mainFontAutoAdjust(thisFont, boldFlag, False, False, 0, 0, 0, 0)
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the main, bold and ruby pickers from scratch so that repeated clicks never
    ''' duplicate entries. Every item begins with a two-character prefix. Main and bold pickers use
    ''' "* " for fonts listed in fontNamesAll, the ruby picker uses "&gt; ", and all other fonts get
    ''' two spaces. When the box is checked, the unlisted fonts are left out entirely.
    ''' </summary>
    Private Sub chkShowRecomendedOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowRecomendedOnly.Click

        showRecomendedOnly = chkShowRecomendedOnly.Checked

        cForm5.cmbMainFontName.Items.Clear()
        cForm5.cmbBoldFontName.Items.Clear()
        cForm5.cmbRubyFontName.Items.Clear()

        ' The families are read once into fonts and reused by all three loops. The collection is
        ' disposed only after the last loop.
        Dim installedFonts As New System.Drawing.Text.InstalledFontCollection()
        Dim fonts As System.Drawing.FontFamily() = installedFonts.Families

        Dim fontFam1 As System.Drawing.FontFamily
        For Each fontFam1 In fonts
            ' Families with an empty name are skipped, so an empty name can never produce the "**"
            ' pattern in the lookup.
            If fontFam1.Name <> "" Then
                ' This is the same whole-name asterisk match used by checkAutoFontAdjust, so a
                ' marked font is one that fontNamesAll contains.
                If InStr(fontNamesAll, "*" + fontFam1.Name + "*") > 0 Then
                    cForm5.cmbMainFontName.Items.Add("* " + fontFam1.Name)
                Else
                    If showRecomendedOnly = False Then
                        cForm5.cmbMainFontName.Items.Add("  " + fontFam1.Name)
                    End If
                End If
            End If
        Next fontFam1


        Dim fontFam2 As System.Drawing.FontFamily
        For Each fontFam2 In fonts
            If fontFam2.Name <> "" Then
                If InStr(fontNamesAll, "*" + fontFam2.Name + "*") > 0 Then
                    cForm5.cmbBoldFontName.Items.Add("* " + fontFam2.Name)
                Else
                    If showRecomendedOnly = False Then
                        cForm5.cmbBoldFontName.Items.Add("  " + fontFam2.Name)
                    End If
                End If
            End If
        Next fontFam2

        Dim fontFam3 As System.Drawing.FontFamily
        For Each fontFam3 In fonts
            If fontFam3.Name <> "" Then
                If InStr(fontNamesAll, "*" + fontFam3.Name + "*") > 0 Then
                    ' The ruby picker marks listed fonts with "> ", which matches the marker named
                    ' in the ruby message box in checkAutoFontAdjustForRuby.
                    cForm5.cmbRubyFontName.Items.Add("> " + fontFam3.Name)
                Else
                    If showRecomendedOnly = False Then
                        cForm5.cmbRubyFontName.Items.Add("  " + fontFam3.Name)
                    End If
                End If
            End If
        Next fontFam3

        installedFonts.Dispose()

    End Sub

    ''' <summary>
    ''' These handlers only raise their flag. Nothing in this file sets any of the three flags back
    ''' to False.
    ''' </summary>
    Private Sub cmbMainFontName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMainFontName.Click
        mainFontNameClicked = True
    End Sub
    Private Sub cmbBoldFontName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBoldFontName.Click
        boldFontNameClicked = True
    End Sub

    Private Sub cmbRubyFontName_Click(sender As Object, e As EventArgs) Handles cmbRubyFontName.Click
        rubyFontNameClicked = True
    End Sub

    ''' <summary>
    ''' A NumericUpDown raises ValueChanged even when its value is set in code. The initialMode
    ''' check therefore keeps the setup of initial values from storing the level and redrawing the
    ''' page.
    ''' </summary>
    Private Sub numMainEmphasizeLevel_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numMainEmphasizeLevel.ValueChanged
        '1) initialModeチェック
        If initialMode = 1 Then Exit Sub
        '2) mainEmphasizeLevel設定
        mainEmphasizeLevel = numMainEmphasizeLevel.Value
        '3) 再表示
        Call wWritePage(startLine)
    End Sub

    ''' <summary>
    ''' This mirrors numMainEmphasizeLevel_ValueChanged, but for the ruby level. It uses the same
    ''' initialMode guard and redraws from the same startLine.
    ''' </summary>
    Private Sub numRubyEmphasizeLevel_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numRubyEmphasizeLevel.ValueChanged
        '1) initialModeチェック
        If initialMode = 1 Then Exit Sub
        '2) rubyEmphasizeLevel設定
        rubyEmphasizeLevel = numRubyEmphasizeLevel.Value
        '3)再表示
        Call wWritePage(startLine)
    End Sub

    ''' <summary>
    ''' Uses the same list order and the same preset values as checkAutoFontAdjust, but has no bold
    ''' flag and never touches nonAutoAdjust. The first list containing "*name*" decides the call.
    ''' For example, a font in fontNames14 passes x = -5, which the routine turns into a shift of
    ''' -2.
    ''' </summary>
    Public Sub checkAutoFontAdjustForRuby(ByVal thisFont As String)
        If InStr(fontNames01, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 0, 0, 0, 0)

        ElseIf InStr(fontNames02, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, True, False, 0, 0, 0, 0)

        ElseIf InStr(fontNames03, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, True, True, 0, 0, 0, 0)

        ElseIf InStr(fontNames04, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, True, True, 0, 2, 0, 0)

        ElseIf InStr(fontNames05, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, True, False, 0, 1, 0, 0)

        ElseIf InStr(fontNames06, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, True, False, 0, 2, 0, 0)

        ElseIf InStr(fontNames07, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, True, 0, 2, 0, 0)

        ElseIf InStr(fontNames08, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 1, 0, 0, 0)

        ElseIf InStr(fontNames09, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 2, 0, 0, 0)

        ElseIf InStr(fontNames10, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 1, 1, 0, 0)

        ElseIf InStr(fontNames11, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 2, 1, 0, 0)

        ElseIf InStr(fontNames12, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 1, 1, -7, 0)

        ElseIf InStr(fontNames13, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 2, 2, -7, 0)

        ElseIf InStr(fontNames14, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 1, 0, -5, 0)

        ElseIf InStr(fontNames15, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 1, 1, -5, 0)

        ElseIf InStr(fontNames16, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 2, 2, -5, 0)

        ElseIf InStr(fontNames17, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 1, 1, -4, 0)

        ElseIf InStr(fontNames18, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 2, 2, -4, 0)

        ElseIf InStr(fontNames19, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 1, 1, -4, 0)

        ElseIf InStr(fontNames20, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 1, 0, -3, 0)

        ElseIf InStr(fontNames21, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 2, 0, -3, 0)

        ElseIf InStr(fontNames22, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 2, 2, -3, 0)

        ElseIf InStr(fontNames23, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 1, 1, -2, 0)

        ElseIf InStr(fontNames24, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 2, 2, -2, 0)

        ElseIf InStr(fontNames25, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 1, 1, -1, 0)

        ElseIf InStr(fontNames26, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 2, 2, -1, 0)

        ElseIf InStr(fontNames27, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 1, 1, -9, 0)

        ElseIf InStr(fontNames28, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, True, False, 0, 0, -1, 0)

        ElseIf InStr(fontNames29, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, True, True, 0, 0, -2, 0)

        ElseIf InStr(fontNames30, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 1, 1, -3, 0)

        ElseIf InStr(fontNames31, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 2, 0, -5, 0)

        ElseIf InStr(fontNames32, "*" + thisFont + "*") > 0 Then
            Call rubyFontAutoAdjust(thisFont, False, False, 0, 0, 0, 0)

        Else
            ' The message shows the rubyFontName field rather than thisFont. The ">" it mentions
            ' is the prefix given to listed fonts in the ruby picker.
            MessageBox.Show(rubyFontName + ControlChars.NewLine + _
                            ControlChars.NewLine + _
                            "このフォントは正しく表示されないことがあるかもしれません" + ControlChars.NewLine + _
                            "推奨フォントには、頭に > が付けてあります" + ControlChars.NewLine + _
                            ControlChars.NewLine + _
                            "( 詳しくはヘルプ 「フォント補正について」 を参照してください )", "副フォント", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Even an unlisted ruby font goes through the routine with x = 0, so autoRubyShiftX is
            ' reset to 0.
            Call rubyFontAutoAdjust(thisFont, False, False, 0, 0, 0, 0)

        End If
    End Sub
    ''' <summary>
    ''' Turns the shift code x into autoRubyShiftX. For example, x = -3 gives -1.5 and x = -7 gives
    ''' -3.2. Any other code, such as the -9 passed for fontNames27, gives 0, so no earlier ruby
    ''' font's shift stays.
    ''' </summary>
    Public Sub rubyFontAutoAdjust(ByVal thisFont As String, ByVal c As Boolean, ByVal d As Boolean, ByVal a As Integer, ByVal b As Integer, ByVal x As Integer, ByVal y As Integer)

        autoRubyShiftX = 0
        ' Each test stands alone rather than in an ElseIf chain. Since x can equal only one of
        ' these codes, at most one assignment replaces the 0 set above.
        If x = -1 Then autoRubyShiftX = -0.1
        If x = -2 Then autoRubyShiftX = -0.8
        If x = -3 Then autoRubyShiftX = -1.5
        ' Codes -4 and -5 give the same shift. So fontNames17 (x = -4) and fontNames14 (x = -5)
        ' both end with autoRubyShiftX = -2.
        If x = -4 Then autoRubyShiftX = -2
        If x = -5 Then autoRubyShiftX = -2
        If x = -6 Then autoRubyShiftX = -3
        If x = -7 Then autoRubyShiftX = -3.2
    End Sub

End Class
