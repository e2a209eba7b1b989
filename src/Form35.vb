Public Class Form35

    ''' <summary>
    ''' Copies the current address into slot 1 and enables its clear button once the slot holds
    ''' something. Slots 2 to 4 below follow the same pattern, each with its own variable, label and
    ''' clear button.
    ''' </summary>
    Private Sub btnSetHome1_Click(sender As Object, e As EventArgs) Handles btnSetHome1.Click
        homePageUrl1 = thisUrl
        If homePageUrl1 = "" Then
            lblHome1.Text = "http://"
        Else
            lblHome1.Text = homePageUrl1
            btnClearHome1.Enabled = True
        End If
    End Sub

    Private Sub btnSetHome2_Click(sender As Object, e As EventArgs) Handles btnSetHome2.Click
        homePageUrl2 = thisUrl
        If homePageUrl2 = "" Then
            lblHome2.Text = "http://"
        Else
            lblHome2.Text = homePageUrl2
            btnClearHome2.Enabled = True
        End If
    End Sub

    Private Sub btnSetHome3_Click(sender As Object, e As EventArgs) Handles btnSetHome3.Click
        homePageUrl3 = thisUrl
        If homePageUrl3 = "" Then
            lblHome3.Text = "http://"
        Else
            lblHome3.Text = homePageUrl3
            btnClearHome3.Enabled = True
        End If
    End Sub

    Private Sub btnSetHome4_Click(sender As Object, e As EventArgs) Handles btnSetHome4.Click
        homePageUrl4 = thisUrl
        If homePageUrl4 = "" Then
            lblHome4.Text = "http://"
        Else
            lblHome4.Text = homePageUrl4
            btnClearHome4.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Empties slot 1 and disables its own button, since there is nothing left to clear. The other
    ''' three clear handlers mirror this one.
    ''' </summary>
    Private Sub btnClearHome1_Click(sender As Object, e As EventArgs) Handles btnClearHome1.Click
        homePageUrl1 = ""
        lblHome1.Text = "http://"
        btnClearHome1.Enabled = False
    End Sub

    Private Sub btnClearHome2_Click(sender As Object, e As EventArgs) Handles btnClearHome2.Click
        homePageUrl2 = ""
        lblHome2.Text = "http://"
        btnClearHome2.Enabled = False
    End Sub

    Private Sub btnClearHome3_Click(sender As Object, e As EventArgs) Handles btnClearHome3.Click
        homePageUrl3 = ""
        lblHome3.Text = "http://"
        btnClearHome3.Enabled = False
    End Sub

    Private Sub btnClearHome4_Click(sender As Object, e As EventArgs) Handles btnClearHome4.Click
        homePageUrl4 = ""
        lblHome4.Text = "http://"
        btnClearHome4.Enabled = False
    End Sub

    ''' <summary>
    ''' Each owner button is enabled only when its slot holds an address, so the owner never offers
    ''' an empty home page. This state reaches the owner only through this button.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        If homePageUrl1 = "" Then
            CType(Me.Owner, Form25).btnHomePage1.Enabled = False
        Else
            CType(Me.Owner, Form25).btnHomePage1.Enabled = True
        End If
        If homePageUrl2 = "" Then
            CType(Me.Owner, Form25).btnHomePage2.Enabled = False
        Else
            CType(Me.Owner, Form25).btnHomePage2.Enabled = True
        End If
        If homePageUrl3 = "" Then
            CType(Me.Owner, Form25).btnHomePage3.Enabled = False
        Else
            CType(Me.Owner, Form25).btnHomePage3.Enabled = True
        End If
        If homePageUrl4 = "" Then
            CType(Me.Owner, Form25).btnHomePage4.Enabled = False
        Else
            CType(Me.Owner, Form25).btnHomePage4.Enabled = True
        End If
        Me.Close()
    End Sub

    Private Sub Form35_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Places this form 30 pixels below and right of the owner. For example, an owner with Top
        ' 100 and Left 200 puts this form at Top 130 and Left 230. The CType cast fails if Owner
        ' is not a Form25.
        Me.Top = CType(Me.Owner, Form25).Top + 30
        Me.Left = CType(Me.Owner, Form25).Left + 30
        ' In Visual Basic, a string compared with "" is also True when it is Nothing, so an unset
        ' address counts as empty. With no current address, all four set buttons are disabled.
        If thisUrl = "" Then
            Me.lblThisUrl.Text = "http://"
            btnSetHome1.Enabled = False
            btnSetHome2.Enabled = False
            btnSetHome3.Enabled = False
            btnSetHome4.Enabled = False
        Else
            Me.lblThisUrl.Text = thisUrl
            btnSetHome1.Enabled = True
            btnSetHome2.Enabled = True
            btnSetHome3.Enabled = True
            btnSetHome4.Enabled = True
        End If
        ' Rebuilds every slot from its stored value so the labels and clear buttons match whatever
        ' an earlier visit left behind.
        If homePageUrl1 = "" Then
            lblHome1.Text = "http://"
            btnClearHome1.Enabled = False
        Else
            lblHome1.Text = homePageUrl1
            btnClearHome1.Enabled = True
        End If
        If homePageUrl2 = "" Then
            lblHome2.Text = "http://"
            btnClearHome2.Enabled = False
        Else
            lblHome2.Text = homePageUrl2
            btnClearHome2.Enabled = True
        End If
        If homePageUrl3 = "" Then
            lblHome3.Text = "http://"
            btnClearHome3.Enabled = False
        Else
            lblHome3.Text = homePageUrl3
            btnClearHome3.Enabled = True
        End If
        If homePageUrl4 = "" Then
            lblHome4.Text = "http://"
            btnClearHome4.Enabled = False
        Else
            lblHome4.Text = homePageUrl4
            btnClearHome4.Enabled = True
        End If
    End Sub

End Class
