' Reading jobs from the main window: screen modes, page design, viewers, clipboard, history.
Public Class ViewJobsTests

    Private Shared Function Open(ByVal text As String, Optional ByVal name As String = "v.txt") As String
        UI.StartProgram()
        Dim p = UI.WriteText(name, text)
        callFileNewOpen(p)
        UI.Pump()
        Return p
    End Function

    Private Shared Function Text200() As String
        Return String.Concat(Enumerable.Range(1, 200).Select(Function(i) "　吾輩は猫である。名前はまだ無い。第" & i & "段。" & vbCrLf))
    End Function

    ' Answers the program's modal windows while they wait, as a user would; each answer gets the window.
    Private Shared Sub WhileModal(ByVal answer As Action(Of Form), ByVal body As Action)
        Dim busy As New HashSet(Of Form)
        Dim h As EventHandler = Sub(s, e)
                                    For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                        If f.Modal AndAlso f.Visible AndAlso busy.Add(f) Then answer(f)
                                    Next
                                End Sub
        AddHandler Application.Idle, h
        Try
            body()
        Finally
            RemoveHandler Application.Idle, h
        End Try
    End Sub

    ' A file dialog answered with a path, or a message box / colour dialog answered with its accept button.
    Private Shared Sub Accept(ByVal f As Form, Optional ByVal path As String = Nothing)
        If path IsNot Nothing Then f.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
        CType(If(f.AcceptButton, f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK")), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub ScreenModesBarsLoupeAndTray()
        UI.Run(Sub()
                   Open(Text200())
                   Dim f1 = UI.StartProgram(), size0 = f1.ClientSize, ls = lineSize
                   changeFullScreenMode()
                   Assert.True(_bScreenMode) : Assert.Equal(FormBorderStyle.None, f1.FormBorderStyle)
                   changeFullScreenMode()
                   Assert.False(_bScreenMode) : Assert.Equal(FormBorderStyle.Sizable, f1.FormBorderStyle)
                   Assert.Equal(size0.Width, f1.ClientSize.Width)
                   doChangeWpageMode()
                   Assert.Equal(-1, CInt(wPageMode))
                   doChangeWpageMode()
                   Assert.Equal(0, CInt(wPageMode)) : Assert.Equal(ls, lineSize)
                   f1.showMenuBar() : f1.showTrackBar() : UI.Pump()
                   Assert.True(f1.MenuStrip1.Visible) : Assert.True(f1.TrackBar1.Visible)
                   f1.hideMenuBar() : f1.hideTrackBar()
                   ' ルーペ: the user's OK to the question turns it on; a click magnifies the page
                   changeLupeMode()
                   Assert.True(lupeMode)
                   Dim before = New Bitmap(f1.PictureBox1.Image)
                   magnifyPicture(100, 100, 2)
                   Dim after = CType(f1.PictureBox1.Image, Bitmap)
                   Assert.NotEqual(Enumerable.Range(0, 50).Select(Function(i) before.GetPixel(i * 7 Mod before.Width, i * 11 Mod before.Height)).ToList(),
                                   Enumerable.Range(0, 50).Select(Function(i) after.GetPixel(i * 7 Mod after.Width, i * 11 Mod after.Height)).ToList())
                   changeLupeMode()
                   Assert.False(lupeMode)
                   ' tray: in, and back by clicking the tray icon at the page left
                   moveToNextPage()
                   Dim s = startLine
                   taskTrayIn()
                   Assert.False(f1.Visible) : Assert.True(f1.NotifyIcon1.Visible)
                   f1.GetType().GetMethod("NotifyIcon1_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f1, {f1.NotifyIcon1, EventArgs.Empty})
                   UI.Pump()
                   Assert.True(f1.Visible) : Assert.False(f1.NotifyIcon1.Visible) : Assert.Equal(s, startLine)
               End Sub)
    End Sub

    <Fact>
    Public Sub PageDesignAndResizingKeepThePlace()
        UI.Run(Sub()
                   Open(Text200())
                   Dim f1 = UI.StartProgram()
                   For i = 1 To 3 : moveToNextPage() : Next
                   Dim here = line(startLine).orgLineNum
                   pageDesign() : UI.Pump()
                   Assert.True(cForm5.Visible)
                   Dim fs = mainFontSize, lm = leftMarginPercentage
                   cForm5.doFontSizeUp()
                   Assert.Equal(fs + 1, mainFontSize)
                   cForm5.btnLeftMarginUp.PerformClick()
                   Assert.Equal(lm + 50, leftMarginPercentage)
                   mainFontColor_R = 9
                   WhileModal(Sub(d) Accept(d), Sub() cForm5.btnMainFontColor.PerformClick())
                   Assert.Equal(0, CInt(mainFontColor_R))
                   Dim font = cForm5.cmbMainFontName.Items.Cast(Of String)().First(Function(n) Mid(n, 3) <> mainFontName)
                   cForm5.cmbMainFontName.Text = font
                   Assert.Equal(Mid(font, 3), mainFontName)
                   cForm5.btnEnd.PerformClick()
                   Assert.False(cForm5.Visible)
                   Dim onPage = Function() line(startLine).orgLineNum <= here AndAlso here <= line(Math.Min(lastLine, startLine + lineSize - 1)).orgLineNum
                   Assert.True(onPage())
                   ' F7 / F8 / F9 and window resizing re-lay out at the same place
                   For Each k In {Keys.F7, Keys.F8, Keys.F9}
                       f1.GetType().GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f1, {New KeyEventArgs(k)})
                       Assert.True(onPage())
                   Next
                   Dim ls = lineSize
                   f1.Width -= 100 : UI.Pump()
                   f1.GetType().GetMethod("OnResizeEnd", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f1, {EventArgs.Empty})
                   Assert.True(lineSize < ls) : Assert.True(onPage())
               End Sub)
    End Sub
End Class
