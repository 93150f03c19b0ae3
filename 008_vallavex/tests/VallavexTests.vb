' 008_vallavex through the web host: the login, the manager page and the account pages.
Public Class VallavexTests
    ''' <summary>
    ''' A random six-digit prefix for the whole class. Each test appends its own digit, so the
    ''' accounts the tests open in one run never clash.
    ''' </summary>
    Private Shared ReadOnly Number As String = New Random().Next(100000, 999999).ToString()

    ''' <summary>
    ''' Unlike solrazo's login, this site's category value is lower-case.
    ''' </summary>
    Private Shared Function LogIn(uid As String, pwd As String, cat As String) As WebForm
        Return WebForm.Open("vallavex/WebForm1.aspx").Post("btnlog", "txtuid=" & uid, "txtpwd=" & pwd, "ddlcat=" & cat)
    End Function

    Private Shared Function OpenAccount(acno As String) As WebForm
        ' The password and its confirmation are given the same value, and the balance is fixed, as
        ' the search test below expects.
        Return WebForm.Open("vallavex/newaccount.aspx").Post("btnsub", "txtacno=" & acno, "txtaname=Ann", "txtuname=ann",
            "txtpwd=pw1", "txtcpwd=pw1", "ddlatype=Current", "txtaod=12/16/2026", "txtobal=700")
    End Function

    Private Shared Function Search(acno As String) As WebForm
        Return WebForm.Open("vallavex/updateaccount.aspx").Post("btnser", "txtacno=" & acno)
    End Function

    <Fact>
    Public Sub ManagerLogsInToManagerPage()
        ' Five good logins in a row, then the count of open connections may be at most one above
        ' where it started. So each login's database connection is released and does not pile up.
        Dim open = WebForm.StandInConnections()
        For i = 1 To 5
            Assert.Equal("/vallavex/manager.aspx", LogIn("manager1", "mpass", "manager").Location)
        Next
        Assert.InRange(WebForm.StandInConnections(), 0, open + 1)
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefusedAndCancelClears()
        Dim page = LogIn("manager1", "wrong", "manager")
        ' A refused login stays on the same page, with no redirect and the message in lblmsg.
        Assert.Null(page.Location)
        Assert.Equal("Uid or pwd or cat is wrong", page.Text("lblmsg"))
        ' Cancel is posted with the boxes filled in, so an empty user id shows that Cancel clears
        ' it.
        Assert.Equal("", page.Post("btncan", "txtuid=manager1", "txtpwd=mpass").Text("txtuid"))
    End Sub

    <Fact>
    Public Sub ManagerButtonsOpenTheAccountPages()
        ' Without a session the manager page redirects to the login page. With the manager's
        ' cookies it opens, and its three buttons have names different from solrazo's.
        Assert.Equal("/vallavex/WebForm1.aspx", WebForm.Open("vallavex/manager.aspx").Location)
        Dim manager = WebForm.Open("vallavex/manager.aspx", LogIn("manager1", "mpass", "manager").Cookies)
        Assert.Equal("/vallavex/newaccount.aspx", manager.Post("btnnew").Location)
        Assert.Equal("/vallavex/updateaccount.aspx", manager.Post("btnupd").Location)
        Assert.Equal("/vallavex/closeaccount.aspx", manager.Post("btnclose").Location)
    End Sub

    <Fact>
    Public Sub OpenAccountIsSavedAndCancelClears()
        Dim page = OpenAccount(Number & "1")
        Assert.Equal("Account Opened...", page.Text("lblmsg"))
        ' Cancel must empty the boxes and the message, and leave submit enabled.
        Dim cancelled = page.Post("btncan", "txtacno=1", "txtaname=Ann")
        Assert.Equal("", cancelled.Text("txtacno") & cancelled.Text("txtaname") & cancelled.Text("lblmsg"))
        Assert.False(cancelled.Disabled("btnsub"))
    End Sub

    <Fact>
    Public Sub SearchFillsTheFieldsOrSaysWrongAccountNo()
        OpenAccount(Number & "2")
        Dim found = Search(Number & "2")
        ' Search fills both the password box and the confirmation box with the stored password.
        Assert.Equal({"Ann", "ann", "pw1", "pw1", "Current", "700"}, {found.Text("txtaname"), found.Text("txtuname"),
            found.Text("txtpwd"), found.Text("txtcpwd"), found.Text("ddlatype"), found.Text("txtobal")})
        ' Only the start of the opening date is compared, since the field may carry more text
        ' after it.
        Assert.StartsWith("12/16/2026", found.Text("txtaod"))
        ' A one-digit number can never match a generated seven-digit one, so the search reports it
        ' as wrong.
        Assert.Equal("Wrong Account No...", Search("1").Text("lblmsg"))
    End Sub

    <Fact>
    Public Sub SubmitUpdatesTheAccountAndCancelClears()
        OpenAccount(Number & "3")
        Dim found = Search(Number & "3")
        ' The update form uses the same submit button name as the new-account form. The opening
        ' date is posted back as the search returned it.
        Dim updated = found.Post("btnsub", "txtacno=" & Number & "3", "txtaname=Bob", "txtuname=bob", "txtpwd=pw1", "txtcpwd=pw1",
            "ddlatype=Savings", "txtaod=" & found.Text("txtaod"), "txtobal=900")
        Assert.Equal("Account Updated...", updated.Text("lblmsg"))
        Dim again = Search(Number & "3")
        Assert.Equal({"Bob", "bob", "Savings", "900"}, {again.Text("txtaname"), again.Text("txtuname"), again.Text("ddlatype"), again.Text("txtobal")})
        ' Cancel is posted on the page that the update returned, not on a fresh search, and must
        ' empty the boxes and the message.
        Dim cancelled = updated.Post("btncan", "txtacno=" & Number & "3", "txtaname=Bob")
        Assert.Equal("", cancelled.Text("txtacno") & cancelled.Text("txtaname") & cancelled.Text("lblmsg"))
        Assert.False(cancelled.Disabled("btnser") Or cancelled.Disabled("btnsub"))
    End Sub

    <Fact>
    Public Sub CloseDeletesTheAccountAndCancelClears()
        OpenAccount(Number & "4")
        Dim close = WebForm.Open("vallavex/closeaccount.aspx")
        ' A wrong password is refused and leaves submit enabled. The same GET of the close page is
        ' then posted again with the right password.
        Dim refused = close.Post("btnsub", "txtacno=" & Number & "4", "txtpwd=bad")
        Assert.Equal("Wrong Account No or Password...", refused.Text("lblmsg"))
        Assert.False(refused.Disabled("btnsub"))
        Dim closed = close.Post("btnsub", "txtacno=" & Number & "4", "txtpwd=pw1")
        Assert.Equal("Account Closed...", closed.Text("lblmsg"))
        ' After the close, a search for the same number reports it as wrong, so the row is gone.
        Assert.Equal("Wrong Account No...", Search(Number & "4").Text("lblmsg"))
        ' Cancel is posted from the page that the close returned. It must empty the account box
        ' and leave submit enabled.
        Dim cancelled = closed.Post("btncan", "txtacno=" & Number & "4")
        Assert.Equal("", cancelled.Text("txtacno"))
        Assert.False(cancelled.Disabled("btnsub"))
    End Sub
End Class
