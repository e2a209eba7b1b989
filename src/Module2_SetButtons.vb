' Lays out the row of control buttons along the bottom of Form1 and picks their size and images
' from shared module state. setButtons first sets writeFaceMode from the form's client size. From
' that mode and the x1/x2/x3 checks it derives one buttonSize (20, 30, 40 or 60) and a matching
' font size. Every control is then positioned relative to the btnDummy control. Five buttons stack
' rightwards from the left edge, while btnExternal, the mark buttons and btnTop stack leftwards
' from the right, and the TrackBar and picture boxes fill the gap. Nothing here reacts to later
' changes in size, checks, searchType, lupeMode, touchPanelMode or shioriNumber, so the layout
' only updates when this method is called again.
Partial Module Module2


    Public Sub setButtons()

        ''''ボタンの配置、大きさ変更を行う

        Dim dummySize As Size
        ' Only an exact client area of 372 by 152 turns writeFaceMode on; any other size, even one
        ' pixel off, turns it off.
        dummySize = Form1.ClientSize

        If dummySize.Width = 372 And dummySize.Height = 152 Then

            writeFaceMode = True
            ' The background is set only when entering this mode; the Else branch leaves
            ' PictureBox1's current background image as it is.
            Form1.PictureBox1.BackgroundImage = My.Resources.faceTall

        Else

            writeFaceMode = False

        End If


        Dim x As Integer
        Dim y As Integer

        ' x and y are the reference corner for the whole layout. Every button's Top is y -
        ' buttonSize - 2, so all buttons share a bottom edge two pixels above y. The right-hand
        ' group is measured back from x.
        x = Form1.btnDummy.Left + 21
        y = Form1.btnDummy.Top + 22

        ' dummy is the font point size for the text buttons and stays paired with buttonSize: 9
        ' for 20, 14 for 30, 19 for 40 and 30 for 60.
        Dim dummy As Integer

        ' The 20-pixel size is forced whenever x1Checked is set or writeFaceMode is on, whatever
        ' x2 and x3 say. Otherwise x2Checked wins over x3Checked, and with neither set the size is
        ' 30.
        If x1Checked = False And writeFaceMode = False Then


            If x2Checked = True Then
                buttonSize = 40
                dummy = 19
            Else
                If x3Checked = True Then
                    buttonSize = 60
                    dummy = 30
                Else
                    buttonSize = 30
                    dummy = 14
                End If
            End If

            ' PictureBox5 is shown only at the 20-pixel size; it is still positioned at the end in
            ' every case.
            Form1.PictureBox5.Hide()

        Else

            buttonSize = 20
            dummy = 9
            Form1.PictureBox5.Show()

        End If

        ' Left-group buttons sit at a stride of buttonSize - 1, so neighbours overlap by one
        ' pixel. At size 30 their Left values are 2, 31, 60, 89 and 118.
        Form1.btnFullScreenMode.Width = buttonSize
        Form1.btnFullScreenMode.Height = buttonSize
        Form1.btnFullScreenMode.Left = 2
        Form1.btnFullScreenMode.Top = y - buttonSize - 2
        ' Every image chain follows the same mapping: 20 uses the plain name, 40 the _L name, 60
        ' the _L3 name, and anything else (in practice 30) falls through to _L15. A new size would
        ' need a branch in every chain, or it would get the _L15 images.
        If buttonSize = 20 Then
            ' touchPanelMode changes the image of this button only; its size and position are the
            ' same either way.
            If touchPanelMode = False Then
                Form1.btnFullScreenMode.BackgroundImage = My.Resources.button_full
            Else
                Form1.btnFullScreenMode.BackgroundImage = My.Resources.button_full_touch
            End If
        Else
            If buttonSize = 40 Then
                If touchPanelMode = False Then
                    Form1.btnFullScreenMode.BackgroundImage = My.Resources.button_full_L
                Else
                    Form1.btnFullScreenMode.BackgroundImage = My.Resources.button_full_touch_L
                End If
            Else
                If buttonSize = 60 Then
                    If touchPanelMode = False Then
                        Form1.btnFullScreenMode.BackgroundImage = My.Resources.button_full_L3
                    Else
                        Form1.btnFullScreenMode.BackgroundImage = My.Resources.button_full_touch_L3
                    End If
                Else
                    If touchPanelMode = False Then
                        Form1.btnFullScreenMode.BackgroundImage = My.Resources.button_full_L15
                    Else
                        Form1.btnFullScreenMode.BackgroundImage = My.Resources.button_full_touch_L15
                    End If
                End If
            End If
        End If

        Form1.btnWpage.Width = buttonSize
        Form1.btnWpage.Height = buttonSize
        Form1.btnWpage.Left = 2 + (buttonSize - 1) * 1
        Form1.btnWpage.Top = y - buttonSize - 2
        If buttonSize = 20 Then
            Form1.btnWpage.BackgroundImage = My.Resources.button_wpage
        Else
            If buttonSize = 40 Then
                Form1.btnWpage.BackgroundImage = My.Resources.button_wpage_L
            Else
                If buttonSize = 60 Then
                    Form1.btnWpage.BackgroundImage = My.Resources.button_wpage_L3
                Else
                    Form1.btnWpage.BackgroundImage = My.Resources.button_wpage_L15
                End If
            End If
        End If

        Form1.btnLupe.Width = buttonSize
        Form1.btnLupe.Height = buttonSize
        Form1.btnLupe.Left = 2 + (buttonSize - 1) * 2
        Form1.btnLupe.Top = y - buttonSize - 2
        ' lupeMode picks the on or off set, and buttonSize then picks one of four sizes, giving
        ' eight possible images.
        If lupeMode = False Then
            If buttonSize = 20 Then
                Form1.btnLupe.BackgroundImage = My.Resources.button_lupe_off
            Else
                If buttonSize = 40 Then
                    Form1.btnLupe.BackgroundImage = My.Resources.button_lupe_off_L
                Else
                    If buttonSize = 60 Then
                        Form1.btnLupe.BackgroundImage = My.Resources.button_lupe_off_L3
                    Else
                        Form1.btnLupe.BackgroundImage = My.Resources.button_lupe_off_L15
                    End If
                End If
            End If
        Else
            If buttonSize = 20 Then
                Form1.btnLupe.BackgroundImage = My.Resources.button_lupe_on
            Else
                If buttonSize = 40 Then
                    Form1.btnLupe.BackgroundImage = My.Resources.button_lupe_on_L
                Else
                    If buttonSize = 60 Then
                        Form1.btnLupe.BackgroundImage = My.Resources.button_lupe_on_L3
                    Else
                        Form1.btnLupe.BackgroundImage = My.Resources.button_lupe_on_L15
                    End If
                End If
            End If
        End If

        Form1.btnContinueFile.Width = buttonSize
        Form1.btnContinueFile.Height = buttonSize
        Form1.btnContinueFile.Left = 2 + (buttonSize - 1) * 3
        Form1.btnContinueFile.Top = y - buttonSize - 2
        If buttonSize = 20 Then
            Form1.btnContinueFile.BackgroundImage = My.Resources.button_continue
        Else
            If buttonSize = 40 Then
                Form1.btnContinueFile.BackgroundImage = My.Resources.button_continue_L
            Else
                If buttonSize = 60 Then
                    Form1.btnContinueFile.BackgroundImage = My.Resources.button_continue_L3
                Else
                    Form1.btnContinueFile.BackgroundImage = My.Resources.button_continue_L15
                End If
            End If
        End If

        Form1.btnEnd.Width = buttonSize
        Form1.btnEnd.Height = buttonSize
        Form1.btnEnd.Left = 2 + (buttonSize - 1) * 4
        Form1.btnEnd.Top = y - buttonSize - 2
        If buttonSize = 20 Then
            ' searchType 1 to 5 selects a colour variant of the image. Case 0, and any value
            ' outside 1 to 5, assigns nothing, so btnEnd keeps whatever background it already had.
            Select Case searchType
                Case 0
                Case 1
                    Form1.btnEnd.BackgroundImage = My.Resources.button_end_white
                Case 2
                    Form1.btnEnd.BackgroundImage = My.Resources.button_end_blue
                Case 3
                    Form1.btnEnd.BackgroundImage = My.Resources.button_end_yellow
                Case 4
                    Form1.btnEnd.BackgroundImage = My.Resources.button_end_red
                Case 5
                    Form1.btnEnd.BackgroundImage = My.Resources.button_end_green
            End Select
        Else
            If buttonSize = 40 Then
                Select Case searchType
                    Case 0
                    Case 1
                        Form1.btnEnd.BackgroundImage = My.Resources.button_end_white_L
                    Case 2
                        Form1.btnEnd.BackgroundImage = My.Resources.button_end_blue_L
                    Case 3
                        Form1.btnEnd.BackgroundImage = My.Resources.button_end_yellow_L
                    Case 4
                        Form1.btnEnd.BackgroundImage = My.Resources.button_end_red_L
                    Case 5
                        Form1.btnEnd.BackgroundImage = My.Resources.button_end_green_L
                End Select
            Else
                If buttonSize = 60 Then
                    Select Case searchType
                        Case 0
                        Case 1
                            Form1.btnEnd.BackgroundImage = My.Resources.button_end_white_L3
                        Case 2
                            Form1.btnEnd.BackgroundImage = My.Resources.button_end_blue_L3
                        Case 3
                            Form1.btnEnd.BackgroundImage = My.Resources.button_end_yellow_L3
                        Case 4
                            Form1.btnEnd.BackgroundImage = My.Resources.button_end_red_L3
                        Case 5
                            Form1.btnEnd.BackgroundImage = My.Resources.button_end_green_L3
                    End Select
                Else
                    Select Case searchType
                        Case 0
                        Case 1
                            Form1.btnEnd.BackgroundImage = My.Resources.button_end_white_L15
                        Case 2
                            Form1.btnEnd.BackgroundImage = My.Resources.button_end_blue_L15
                        Case 3
                            Form1.btnEnd.BackgroundImage = My.Resources.button_end_yellow_L15
                        Case 4
                            Form1.btnEnd.BackgroundImage = My.Resources.button_end_red_L15
                        Case 5
                            Form1.btnEnd.BackgroundImage = My.Resources.button_end_green_L15
                    End Select
                End If
            End If
        End If

        Form1.btnExternal.Width = buttonSize
        Form1.btnExternal.Height = buttonSize
        ' btnExternal is the rightmost button; its right edge is x - 1. At size 30 its Left is x -
        ' 31.
        Form1.btnExternal.Left = x - 2 - (buttonSize - 1)
        Form1.btnExternal.Top = y - buttonSize - 2
        ' A new Font is built from dummy on each call, so the caption scales with the button.
        Form1.btnExternal.Font = New Drawing.Font("MS UI Gothic", dummy, Drawing.FontStyle.Bold)

        ' The right group fills slots counted leftwards from x, where slot k has Left = x - 2 -
        ' (buttonSize - 1) * k. btnExternal is slot 1, and btnMark4 takes slot 2 only when
        ' shioriNumber is 4 or more.
        If shioriNumber >= 4 Then
            Form1.btnMark4.Width = buttonSize
            Form1.btnMark4.Height = buttonSize
            Form1.btnMark4.Left = x - 2 - (buttonSize - 1) * 2
            Form1.btnMark4.Top = y - buttonSize - 2
            Form1.btnMark4.Font = New Drawing.Font("MS UI Gothic", dummy, Drawing.FontStyle.Bold)
        Else
            ' An unused mark is moved to Top -100, above the client area. Its old width, left and
            ' font are left as they were.
            Form1.btnMark4.Top = -100
        End If

        If shioriNumber >= 3 Then
            Form1.btnMark3.Width = buttonSize
            Form1.btnMark3.Height = buttonSize
            ' The (1 - shioriNumber) factor packs the marks against btnExternal. With shioriNumber
            ' 4, btnMark3, btnMark2, btnMark1 and btnTop take slots 3, 4, 5 and 6. With 3 they
            ' take slots 2, 3, 4 and 5.
            Form1.btnMark3.Left = x - 2 + (buttonSize - 1) * (1 - shioriNumber)
            Form1.btnMark3.Top = y - buttonSize - 2
            Form1.btnMark3.Font = New Drawing.Font("MS UI Gothic", dummy, Drawing.FontStyle.Bold)
        Else
            Form1.btnMark3.Top = -100
        End If

        If shioriNumber >= 2 Then
            Form1.btnMark2.Width = buttonSize
            Form1.btnMark2.Height = buttonSize
            Form1.btnMark2.Left = x - 2 + (buttonSize - 1) * (0 - shioriNumber)
            Form1.btnMark2.Top = y - buttonSize - 2
            Form1.btnMark2.Font = New Drawing.Font("MS UI Gothic", dummy, Drawing.FontStyle.Bold)
        Else
            Form1.btnMark2.Top = -100
        End If

        ' btnMark1 is placed unconditionally, in slot shioriNumber + 1. With shioriNumber 1 that
        ' is slot 2, right next to btnExternal.
        Form1.btnMark1.Width = buttonSize
        Form1.btnMark1.Height = buttonSize
        Form1.btnMark1.Left = x - 2 + (buttonSize - 1) * (-1 - shioriNumber)
        Form1.btnMark1.Top = y - buttonSize - 2
        Form1.btnMark1.Font = New Drawing.Font("MS UI Gothic", dummy, Drawing.FontStyle.Bold)

        Form1.btnTop.Width = buttonSize
        Form1.btnTop.Height = buttonSize
        ' btnTop is always the leftmost of the right group, in slot shioriNumber + 2.
        Form1.btnTop.Left = x - 2 + (buttonSize - 1) * (-2 - shioriNumber)
        Form1.btnTop.Top = y - buttonSize - 2
        If buttonSize = 20 Then
            Select Case searchType
                Case 0
                Case 1
                    Form1.btnTop.BackgroundImage = My.Resources.button_top_white
                Case 2
                    Form1.btnTop.BackgroundImage = My.Resources.button_top_blue
                Case 3
                    Form1.btnTop.BackgroundImage = My.Resources.button_top_yellow
                Case 4
                    Form1.btnTop.BackgroundImage = My.Resources.button_top_red
                Case 5
                    Form1.btnTop.BackgroundImage = My.Resources.button_top_green
            End Select
        Else
            If buttonSize = 40 Then
                Select Case searchType
                    Case 0
                    Case 1
                        Form1.btnTop.BackgroundImage = My.Resources.button_top_white_L
                    Case 2
                        Form1.btnTop.BackgroundImage = My.Resources.button_top_blue_L
                    Case 3
                        Form1.btnTop.BackgroundImage = My.Resources.button_top_yellow_L
                    Case 4
                        Form1.btnTop.BackgroundImage = My.Resources.button_top_red_L
                    Case 5
                        Form1.btnTop.BackgroundImage = My.Resources.button_top_green_L
                End Select
            Else
                If buttonSize = 60 Then
                    Select Case searchType
                        Case 0
                        Case 1
                            Form1.btnTop.BackgroundImage = My.Resources.button_top_white_L3
                        Case 2
                            Form1.btnTop.BackgroundImage = My.Resources.button_top_blue_L3
                        Case 3
                            Form1.btnTop.BackgroundImage = My.Resources.button_top_yellow_L3
                        Case 4
                            Form1.btnTop.BackgroundImage = My.Resources.button_top_red_L3
                        Case 5
                            Form1.btnTop.BackgroundImage = My.Resources.button_top_green_L3
                    End Select
                Else
                    Select Case searchType
                        Case 0
                        Case 1
                            Form1.btnTop.BackgroundImage = My.Resources.button_top_white_L15
                        Case 2
                            Form1.btnTop.BackgroundImage = My.Resources.button_top_blue_L15
                        Case 3
                            Form1.btnTop.BackgroundImage = My.Resources.button_top_yellow_L15
                        Case 4
                            Form1.btnTop.BackgroundImage = My.Resources.button_top_red_L15
                        Case 5
                            Form1.btnTop.BackgroundImage = My.Resources.button_top_green_L15
                    End Select
                End If
            End If
        End If

        ' The TrackBar Top is raised less as the buttons grow. It ends up at y - 25, y - 29, y -
        ' 33 and y - 41 for sizes 20, 30, 40 and 60.
        If buttonSize = 20 Then
            Form1.TrackBar1.Top = y - buttonSize - 5
        Else
            If buttonSize = 40 Then
                Form1.TrackBar1.Top = y - buttonSize - 5 + 12
            Else
                If buttonSize = 60 Then
                    Form1.TrackBar1.Top = y - buttonSize - 5 + 12 + 12
                Else
                    Form1.TrackBar1.Top = y - buttonSize - 5 + 6
                End If
            End If
        End If
        ' btnEnd's right edge is 3 + (buttonSize - 1) * 5, so the TrackBar starts six pixels past
        ' it. At size 30 btnEnd ends at 148 and the TrackBar starts at 154.
        Form1.TrackBar1.Left = 2 + (buttonSize - 1) * 5 + 7
        ' The width makes the TrackBar's right end x - 9 - (buttonSize - 1) * (shioriNumber + 2),
        ' seven pixels left of btnTop. For example, at size 30 with shioriNumber 4 the bar ends at
        ' x - 183 while btnTop starts at x - 176.
        Form1.TrackBar1.Width = x - 4 - (buttonSize - 1) * 11 - 14 + (buttonSize - 1) * (4 - shioriNumber)

        Form1.PictureBox2.Top = y - buttonSize - 4
        Form1.PictureBox2.Left = 0
        ' PictureBox3 and PictureBox4 are 10-pixel strips that reach two pixels above and two
        ' below the buttons. They run from y - buttonSize - 4 down to y.
        Form1.PictureBox3.Height = buttonSize + 4
        Form1.PictureBox3.Width = 10
        Form1.PictureBox3.Top = y - buttonSize - 4
        ' This equals btnTop.Left - 10, so the strip ends flush against btnTop's left edge and
        ' follows it as shioriNumber changes.
        Form1.PictureBox3.Left = x - 2 - (buttonSize - 1) * 6 - 10 + (buttonSize - 1) * (4 - shioriNumber)
        Form1.PictureBox4.Height = buttonSize + 4
        Form1.PictureBox4.Width = 10
        Form1.PictureBox4.Top = y - buttonSize - 4
        ' This bar starts at btnEnd's right edge, 2 + (buttonSize - 1) * 4 + buttonSize.
        Form1.PictureBox4.Left = 2 + (buttonSize - 1) * 4 + buttonSize

        ' PictureBox2 becomes a four-pixel line three pixels above the TrackBar, with the same
        ' Left and Width. Because these values copy the TrackBar, the TrackBar must already be
        ' positioned.
        Form1.PictureBox2.Top = Form1.TrackBar1.Top - 3
        Form1.PictureBox2.Left = Form1.TrackBar1.Left
        Form1.PictureBox2.Width = Form1.TrackBar1.Width
        Form1.PictureBox2.Height = 4

        ' PictureBox5 is a six-pixel strip placed buttonSize + 4 below the TrackBar's Top and
        ' matched to its width. It is placed even when hidden, so it is already in position if the
        ' 20-pixel mode shows it later.
        Form1.PictureBox5.Top = Form1.TrackBar1.Top + buttonSize + 4
        Form1.PictureBox5.Left = Form1.TrackBar1.Left
        Form1.PictureBox5.Width = Form1.TrackBar1.Width
        Form1.PictureBox5.Height = 6

    End Sub

End Module
