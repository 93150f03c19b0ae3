' 001_solrazo through the web host: the login (WebForm1) and the Manager page.
Public Class LoginTests
    ''' <summary>
    ''' Each call opens the login page afresh with empty cookies, so the post carries that page's
    ''' own hidden fields. WebForm does not follow redirects, so a login that succeeds shows up only
    ''' as the Location header of the answer.
    ''' </summary>
    Private Shared Function LogIn(uid As String, pwd As String, cat As String) As WebForm
        Return WebForm.Open("solrazo/WebForm1.aspx").Post("btnlog", "txtuid=" & uid, "txtpwd=" & pwd, "ddlcat=" & cat)
    End Function

    <Fact>
    Public Sub ManagerLogsInToManagerPage()
        Assert.Equal("/solrazo/Manager.aspx", LogIn("manager1", "mpass", "Manager").Location)
    End Sub

    <Fact>
    Public Sub CashierLogsInToCashierPage()
        Assert.Equal("/solrazo/Cashier.aspx", LogIn("cashier1", "cpass", "Cashier").Location)
    End Sub

    <Fact>
    Public Sub WrongPasswordShowsInvalidDetails()
        Dim page = LogIn("manager1", "wrong", "Manager")
        ' A refused login answers with the login page itself, so there is no Location and the
        ' message is read from the page's label.
        Assert.Null(page.Location)
        Assert.Equal("Invalid Details", page.Text("Label5"))
    End Sub

    <Fact>
    Public Sub CancelClearsUserId()
        Assert.Equal("", WebForm.Open("solrazo/WebForm1.aspx").Post("btncan", "txtuid=manager1", "txtpwd=mpass").Text("txtuid"))
    End Sub

    <Fact>
    Public Sub RolePagesOpenOnlyAfterTheirLogin()
        ' Without session cookies the Manager page sends the browser back to the login. The
        ' cashier's cookies open the Cashier page but still not the Manager page, so each page
        ' checks for its own role.
        Assert.Equal("/solrazo/WebForm1.aspx", WebForm.Open("solrazo/Manager.aspx").Location)
        Dim cashier = LogIn("cashier1", "cpass", "Cashier").Cookies
        Assert.Null(WebForm.Open("solrazo/Cashier.aspx", cashier).Location)
        Assert.Equal("/solrazo/WebForm1.aspx", WebForm.Open("solrazo/Manager.aspx", cashier).Location)
    End Sub

    <Fact>
    Public Sub ManagerButtonsOpenTheVallavexAccountPages()
        ' The Manager page is opened with the cookies the manager's login set. Each button post
        ' then redirects to a page of the vallavex site, not of solrazo.
        Dim manager = WebForm.Open("solrazo/Manager.aspx", LogIn("manager1", "mpass", "Manager").Cookies)
        Assert.Equal("/vallavex/newaccount.aspx", manager.Post("btnca").Location)
        Assert.Equal("/vallavex/updateaccount.aspx", manager.Post("btnua").Location)
        Assert.Equal("/vallavex/closeaccount.aspx", manager.Post("btnde").Location)
    End Sub
End Class
