' Draws a light gray vertical rule down the full screenSizeY height on the shared surface g, at x
' = 2 when side is 1 and at Form1.PictureBox7's width for any other side.
Partial Module Module4

    '-------------------------------------------------------------------------------
    '	指定された側の横罫線描写
    '
    '　input		side		罫線を引くページの側（1:左ページ 2:右ページ）
    '-------------------------------------------------------------------------------
    Public Sub hashiraLine(side As Integer)
        Dim p As New Pen(Color.DimGray)

        If side = 1 Then
            g.DrawLine(Pens.LightGray, 2, 0, 2, screenSizeY)
        Else
            g.DrawLine(Pens.LightGray, Form1.PictureBox7.Width, 0,
                                       Form1.PictureBox7.Width, screenSizeY)
        End If

        p.Dispose()

    End Sub

End Module
