' Draws a grid of square cells in the ruled-line colour onto the shared graphics object g, with
' lineSize columns of lineLength cells each.
Partial Module Module4
    Sub ruledLine()
        Dim spaceNo As Integer
        Dim varNo As Integer
        Dim pen1 As New Pen(Color.FromArgb(255, ruledLineColor_R, ruledLineColor_G, ruledLineColor_B))

        For spaceNo = 0 To lineSize - 1
            For varNo = 0 To lineLength - 1
                ' Columns step by mainFontSize+lineSpace and rows by mainFontSize+characterSpace;
                ' with size 10 and lineSpace 5, column 2 starts at leftMargin+30.
                g.DrawRectangle(pen1,
                                CSng(leftMargin + (spaceNo * (mainFontSize + lineSpace))),
                                CSng(topMargin + (varNo * (mainFontSize + characterSpace))),
                                CSng(mainFontSize),
                                CSng(mainFontSize))
            Next
        Next
        pen1.Dispose()
    End Sub

End Module
