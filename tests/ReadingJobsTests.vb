' Reading jobs from the main window: opening, quitting and resuming, the next file, page moves
' and bookmarks, driven through the program's own handlers as a user's keys and clicks reach them.
Public Class ReadingJobsTests

    ' UI.Answering with the program's forms answered by the next action of answers, in turn.
    Private Shared Sub Answering(ByVal answers As Action(Of Form)(), ByVal body As Action)
        Dim n = 0
        UI.Answering(Sub(f)
                         n += 1 : answers(n - 1)(f)
                     End Sub, body)
    End Sub

    Private Shared Sub Raise(ByVal c As Control, ByVal name As String, ByVal e As EventArgs)
        c.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
        UI.Pump()
    End Sub

    Private Shared Sub Key(ByVal k As Keys)
        Raise(DraroDor.My.MyProject.Forms.Form1, "OnKeyUp", New KeyEventArgs(k))
    End Sub

    ' A mouse button pressed on c with the pointer at its point (x, y).
    Private Shared Sub Press(ByVal c As Control, ByVal b As MouseButtons, Optional ByVal x As Integer = -1, Optional ByVal y As Integer = -1)
        Dim p As New Point(If(x < 0, c.Width \ 2, x), If(y < 0, c.Height \ 2, y))
        Cursor.Position = c.PointToScreen(p)
        Raise(c, "OnMouseDown", New MouseEventArgs(b, 1, p.X, p.Y, 0))
    End Sub

    ' Two books side by side in a fresh folder; the first is opened.
    Private Shared Function OpenBooks() As String()
        Dim f = UI.StartProgram()
        Cursor.Position = f.PictureBox1.PointToScreen(New Point(f.PictureBox1.Width \ 2, f.PictureBox1.Height \ 2)) ' the pointer rests on the page
        nonAozora = False : insertBlancPage = False : xchkWordWrap = False : previousErrorMessage = "" : autoContinue = False
        Dim a = UI.WriteText("a1.txt", String.Concat(Enumerable.Range(1, 300).Select(Function(i) "一の" & i & "行目。吾輩は猫である。名前はまだ無い。どこで生れたかとんと見当がつかぬ。" & vbCrLf)))
        Dim b = Path.Combine(Path.GetDirectoryName(a), "a2.txt")
        File.WriteAllText(b, "二の本" & vbCrLf)
        callFileNewOpen(a)
        UI.Pump()
        Return {a, b}
    End Function

    ' F1 with its file dialog answered, a drop on the page, the command line with /L, F12 and the
    ' automatic reload of a changed file.
    <Fact>
    Public Sub FileOpensFromF1DropCommandLineAndReloads()
        UI.Run(Sub()
                   Dim f = UI.StartProgram()
                   Dim books = OpenBooks()
                   callFileNewOpen(books(1))
                   Dim field = Function(n As String) GetType(FileDialog).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f.OpenFileDialog1)
                   Dim t As New Timer With {.Interval = 100}
                   AddHandler t.Tick, Sub()
                                          If Not CType(field("form"), Form).Visible Then Return
                                          t.Stop()
                                          CType(field("fileNameComboBox"), ComboBox).Text = books(0)
                                          CType(field("openSaveButton"), Button).PerformClick()
                                      End Sub
                   t.Start()
                   Key(Keys.F1)
                   t.Dispose()
                   Assert.Equal(books(0), currentFilePath)

                   Raise(f.PictureBox1, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {books(1)}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                   Assert.Equal("二の本", line(0).dataStr)

                   Dim plain = Path.Combine(Path.GetDirectoryName(books(0)), "README")
                   File.WriteAllText(plain, "一行目" & vbCrLf & "二行目" & vbCrLf)
                   Assert.Equal(0, UI.Answering(Sub(d) d.Close(), Sub() callFileNewOpen(plain)))
                   Assert.Equal(plain, currentFilePath)
                   Assert.Equal("二行目", line(1).dataStr)

                   fileCommandLineOpen(books(0), 119)
                   Assert.False(fileCommandLineOpenErrorFlag)
                   Assert.Equal(119, line(startLine).orgLineNum)

                   File.WriteAllText(books(0), "改訂版" & vbCrLf)
                   Key(Keys.F12)
                   Assert.Equal("改訂版", line(0).dataStr)

                   Dim keep = {checkUpdate, updateManual}
                   checkUpdate = True : updateManual = False
                   File.WriteAllText(books(0), "三訂版" & vbCrLf)
                   File.SetLastWriteTime(books(0), Now.AddMinutes(1))
                   Raise(f.PictureBox1, "OnMouseEnter", EventArgs.Empty)
                   checkUpdate = keep(0) : updateManual = keep(1)
                   Assert.Equal("三訂版", line(0).dataStr)
               End Sub)
    End Sub

    ' Quitting (the form's closing) keeps file, place and bookmarks in the ini; after a start, a left
    ' click on the start screen reopens the book there.
    <Fact>
    Public Sub QuitKeepsTheSessionAndTheStartScreenReopensIt()
        UI.Run(Sub()
                   Dim f = UI.StartProgram()
                   Dim books = OpenBooks()
                   Key(Keys.Left) : Key(Keys.Left)
                   Dim place = startLine
                   Key(Keys.D2 Or Keys.Shift)
                   Key(Keys.Left)
                   Dim at = startLine
                   Raise(f, "OnFormClosing", New FormClosingEventArgs(CloseReason.UserClosing, False))
                   Dim ini = Form1.GetAppPath() & "/DraroDor.ini"
                   Assert.Contains(books(0), File.ReadAllText(ini))

                   ' The next start: the start screen, settings read back from the ini.
                   writeFace() : currentFilePath = "" : lastFilePath = "" : shiori(1) = -1 : startLine = 0
                   Answering({}, Sub() load_ini_file(0, ini))
                   Press(f.PictureBox1, MouseButtons.Left)
                   Assert.Equal(books(0), currentFilePath)
                   Assert.Equal(at, startLine)
                   Assert.Equal(place, shiori(1))
                   Assert.Equal(books(0), Mid(history(0).filePath, 3))
               End Sub)
    End Sub

    ' The next/previous file of the folder: end-of-book Form37, File > 続きのファイル and the continue
    ' button (both keep showing Form37 until 閉じる).
    <Fact>
    Public Sub NextAndPreviousFileOfTheFolder()
        UI.Run(Sub()
                   Dim f = UI.StartProgram()
                   Dim books = OpenBooks()
                   Key(Keys.End) : Key(Keys.Left)
                   Dim ending = DraroDor.My.MyProject.Forms.Form37
                   Assert.True(ending.Visible)
                   Press(ending.btnFolderNext, MouseButtons.Left)
                   Assert.Equal(books(1), currentFilePath)

                   Dim back As Action(Of Form) = Sub(d) Press(CType(d, Form37).btnFolderBack, MouseButtons.Left)
                   Dim nxt As Action(Of Form) = Sub(d) Press(CType(d, Form37).btnFolderNext, MouseButtons.Left)
                   Dim close As Action(Of Form) = Sub(d) CType(d, Form37).btnCansel.PerformClick()
                   Answering({back, close}, Sub() f.続きのファイルNToolStripMenuItem.PerformClick())
                   Assert.Equal(books(0), currentFilePath)
                   Answering({nxt, close}, Sub() Press(f.btnContinueFile, MouseButtons.Left))
                   Assert.Equal(books(1), currentFilePath)
               End Sub)
    End Sub

    ' Page and line moves by keys, clicks, the wheel, the top/end buttons and the track bar; one-page
    ' steps in two-page view.
    <Fact>
    Public Sub PagesMoveByKeysClicksWheelButtonsAndTrackBar()
        UI.Run(Sub()
                   Dim f = UI.StartProgram()
                   OpenBooks()
                   Dim n = lineSize
                   Key(Keys.Left) : Assert.Equal(n, startLine)
                   Key(Keys.Down) : Assert.Equal(n + 1, startLine)
                   Key(Keys.Up) : Key(Keys.Right) : Assert.Equal(0, startLine)
                   Key(Keys.End) : Assert.InRange(lastLine - startLine, 0, n)
                   Key(Keys.Home) : Assert.Equal(0, startLine)
                   Press(f.PictureBox1, MouseButtons.Left) : Assert.Equal(n, startLine)
                   Press(f.PictureBox1, MouseButtons.Right) : Assert.Equal(0, startLine)

                   Dim keep = wheelFunctionLine
                   wheelFunctionLine = True
                   Raise(f, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120)) : Assert.Equal(1, startLine)
                   wheelFunctionLine = False
                   Raise(f, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120)) : Assert.Equal(n, startLine)
                   Raise(f, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)) : Assert.Equal(0, startLine)
                   wheelFunctionLine = keep

                   Press(f.btnEnd, MouseButtons.Middle) : Assert.Equal(Int(lastLine / n) * n, startLine)
                   Press(f.btnTop, MouseButtons.Middle) : Assert.Equal(0, startLine)
                   Cursor.Position = f.PointToScreen(New Point(f.ClientSize.Width \ 2, f.ClientSize.Height - 10))
                   Raise(f.TrackBar1, "OnScroll", EventArgs.Empty)
                   Assert.InRange(startLine, lastLine \ 4, lastLine * 3 \ 4)

                   Key(Keys.Home) : Key(Keys.Escape Or Keys.Shift)
                   Assert.Equal(-1, wPageMode)
                   n = lineSize
                   Key(Keys.Enter Or Keys.Shift) : Assert.Equal(n, startLine)
                   Key(Keys.Left) : Assert.Equal(2 * n, startLine)
                   Key(Keys.Back Or Keys.Shift) : Assert.Equal(n, startLine)
                   Key(Keys.Escape Or Keys.Shift)
                   Assert.Equal(0, wPageMode)
               End Sub)
    End Sub

    ' Bookmarks: Shift+D1 / right click set, D1 / left click go; on a set one Form11 moves or clears it.
    <Fact>
    Public Sub BookmarksSetGoMoveAndClear()
        UI.Run(Sub()
                   Dim f = UI.StartProgram()
                   OpenBooks()
                   Key(Keys.Left)
                   Key(Keys.D1 Or Keys.Shift)
                   Key(Keys.Left) : Press(f.btnMark2, MouseButtons.Right)
                   Key(Keys.Home) : Key(Keys.D1) : Assert.Equal(lineSize, startLine)
                   Key(Keys.Home) : Press(f.btnMark2, MouseButtons.Left) : Assert.Equal(2 * lineSize, startLine)

                   Dim setIt As Action(Of Form) = Sub(d) CType(d, Form11).btnSetShiori.PerformClick()
                   Dim clearIt As Action(Of Form) = Sub(d) CType(d, Form11).btnDeleteShiori.PerformClick()
                   Answering({setIt}, Sub() Key(Keys.D1 Or Keys.Shift))
                   Assert.Equal(2 * lineSize, shiori(0))
                   Answering({clearIt}, Sub() Press(f.btnMark2, MouseButtons.Right))
                   Assert.Equal(-1, shiori(1))
               End Sub)
    End Sub
End Class
