' 004_world through the web host: open, update and close an account.
Public Class AccountTests
    ''' <summary>
    ''' A random six-digit prefix shared by the whole class. Each test appends its own digit, so the
    ''' tests in one run use different account numbers.
    ''' </summary>
    Private Shared ReadOnly Number As String = New Random().Next(100000, 999999).ToString()

    ''' <summary>
    ''' Posts every field of the new-account form with the submit button. Only the account number
    ''' varies between calls.
    ''' </summary>
    Private Shared Function OpenAccount(acno As String) As WebForm
        Return WebForm.Open("world/newaccount.aspx").Post("btnsub", "txtuid=Ann", "txtpwd=pw1", "txtacno=" & acno,
                                                           "txtaod=12/16/2026", "ddlactype=Current", "txtobal=500")
    End Function

    Private Shared Function Search(acno As String) As WebForm
        Return WebForm.Open("world/updateaccount.aspx").Post("btnsrc", "txtacno=" & acno)
    End Function

    <Fact>
    Public Sub OpenInsertsTheAccountAndSubmitStaysOffUntilCancel()
        ' With a prefix of 123456 this opens account 1234561.
        Dim page = OpenAccount(Number & "1")
        Assert.Equal("record inserted", page.Text("Label7"))
        Assert.True(page.Disabled("btnsub"))
        ' Cancel is posted with boxes filled in, so the check shows that it empties them and does
        ' not just leave them empty.
        Dim cancelled = page.Post("btncan", "txtacno=1", "txtuid=Ann", "txtobal=5")
        Assert.False(cancelled.Disabled("btnsub"))
        Assert.Equal("", cancelled.Text("txtacno") & cancelled.Text("txtuid") & cancelled.Text("txtobal"))
        ' A refused entry leaves no connection open.
        Dim open = WebForm.StandInConnections()
        ' The number "none" makes each post fail with a server error, which HttpWebRequest raises
        ' as WebException. After five failures the open-connection count may be at most one above
        ' its starting value, so a failing insert does not leave its connection open.
        For i = 1 To 5
            Assert.Throws(Of Net.WebException)(Function() OpenAccount("none"))
        Next
        Assert.InRange(WebForm.StandInConnections(), 0, open + 1)
    End Sub

    <Fact>
    Public Sub SearchFillsTheFieldsOrSaysTheRecordDoesNotExist()
        OpenAccount(Number & "2")
        Dim found = Search(Number & "2")
        ' Search reads the stored row back into the update form. The opening date is checked only
        ' by its start because more text may follow it.
        Assert.Equal({"Ann", "pw1", "Current", "500"}, {found.Text("txtacname"), found.Text("txtacpwd"), found.Text("ddlactype"), found.Text("txtod")})
        Assert.StartsWith("12/16/2026", found.Text("txtacod"))
        ' "1" has one digit and every generated number has seven, so this account is assumed not
        ' to exist.
        Assert.Equal("Record Doen't Exist", Search("1").Text("Label8"))
    End Sub

    <Fact>
    Public Sub UpdateWritesTheFieldsBackAndCancelClears()
        OpenAccount(Number & "3")
        Dim found = Search(Number & "3")
        ' The opening date is posted back exactly as the search returned it, so only name,
        ' password, type and balance change.
        Dim updated = found.Post("btnup", "txtacno=" & Number & "3", "txtacname=Bob", "txtacpwd=pw2", "txtacod=" & found.Text("txtacod"),
                                 "ddlactype=Savings", "txtod=750")
        Assert.Equal("ACCOUNT UPDATED...", updated.Text("Label8"))
        Dim again = Search(Number & "3")
        Assert.Equal({"Bob", "pw2", "Savings", "750"}, {again.Text("txtacname"), again.Text("txtacpwd"), again.Text("ddlactype"), again.Text("txtod")})
        Dim cancelled = again.Post("btncan", "txtacno=" & Number & "3", "txtacname=Bob")
        Assert.Equal("", cancelled.Text("txtacno") & cancelled.Text("txtacname") & cancelled.Text("Label8"))
        Assert.False(cancelled.Disabled("btnsrc") Or cancelled.Disabled("btnup"))
    End Sub

    <Fact>
    Public Sub CloseNeedsTheRightPasswordAndDeletesAndCancelClears()
        OpenAccount(Number & "4")
        Dim close = WebForm.Open("world/closeaccount.aspx")
        ' Both posts start from the same GET of the close page, so the right password is tried on
        ' a page that holds no trace of the refusal.
        Assert.Equal("Account No or Password is wrong", close.Post("btnsub", "txtacno=" & Number & "4", "txtpwd=bad").Text("Label3"))
        Dim closed = close.Post("btnsub", "txtacno=" & Number & "4", "txtpwd=pw1")
        Assert.Equal("Account Deleted...", closed.Text("Label3"))
        Assert.Equal("Record Doen't Exist", Search(Number & "4").Text("Label8"))
        Dim cancelled = closed.Post("btncan", "txtacno=" & Number & "4")
        Assert.Equal("", cancelled.Text("txtacno"))
        Assert.False(cancelled.Disabled("btnsub"))
    End Sub
End Class
