' 005_Notepad on the real Form1 in a window (run under Xvfb): the file and window menus. The open and
' save dialogs are not shown: the test sets their FileName and raises FileOk, as a dialog does on OK.
Public Class NotepadTests
    ''' <summary>
    ''' The form is shown so that its menu items and MDI children behave as they do in a running
    ''' application.
    ''' </summary>
    Private Shared Function Shown() As Notepad.Form1
        Dim form As New Notepad.Form1()
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' OnFileOk is protected, so reflection calls it with a new CancelEventArgs. That raises FileOk
    ''' and runs the form's handler as pressing OK would, but no modal dialog blocks the test.
    ''' </summary>
    Private Shared Sub Confirm(dialog As FileDialog, fileName As String)
        dialog.FileName = fileName
        GetType(FileDialog).GetMethod("OnFileOk", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(dialog, {New ComponentModel.CancelEventArgs()})
    End Sub

    ''' <summary>
    ''' The active MDI child as a document. It is Nothing when no child is open, and the cast throws
    ''' if the child is of another type.
    ''' </summary>
    Private Shared Function Document(form As Notepad.Form1) As Notepad.document
        Return CType(form.ActiveMdiChild, Notepad.document)
    End Function

    <Fact>
    Public Sub NewOpensAnEmptyDocumentInsideTheWindow()
        Using form = Shown()
            form.mnunew.PerformClick()
            Assert.Single(form.MdiChildren)
            Assert.Equal("", Document(form).txtscr.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OpenShowsTheFileInArial16()
        ' GetTempFileName creates an empty file, and WriteAllText then overwrites it with two
        ' lines joined by CRLF.
        Dim file = Path.GetTempFileName()
        IO.File.WriteAllText(file, "first line" & vbCrLf & "second line")
        Using form = Shown()
            ' New is not clicked first, so the document found next is one that confirming the open
            ' dialog created.
            Confirm(form.ofd, file)
            Dim opened = Document(form)
            Assert.Equal("first line" & vbCrLf & "second line", opened.txtscr.Text)
            Assert.Equal("Arial", opened.txtscr.Font.OriginalFontName)
            Assert.Equal(16.0F, opened.txtscr.Font.Size)
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesTheActiveDocumentWithALineBreak()
        ' A new, unused name, so whatever the file holds afterwards came from this save.
        Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        Using form = Shown()
            form.mnunew.PerformClick()
            Document(form).txtscr.Text = "abc"
            Confirm(form.sfd, file)
        End Using
        ' The file is read after the form is disposed. Saving "abc" must give exactly "abc"
        ' followed by Environment.NewLine.
        Assert.Equal("abc" & Environment.NewLine, IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub SaveWithNoDocumentWritesNothing()
        Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        Using form = Shown()
            Confirm(form.sfd, file)
        End Using
        ' With no document open, confirming the save dialog must not even create the file.
        Assert.False(IO.File.Exists(file))
    End Sub

    <Fact>
    Public Sub CloseClosesTheActiveDocumentAndExitTheWindow()
        Using form = Shown()
            form.mnunew.PerformClick()
            form.mnunew.PerformClick()
            ' With two documents open, Close removes only the active one, and Exit then disposes
            ' the main form itself.
            form.mnuclose.PerformClick()
            Assert.Single(form.MdiChildren)
            form.mnuexit.PerformClick()
            Assert.True(form.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub WindowMenuArrangesTheDocuments()
        Using form = Shown()
            form.mnunew.PerformClick()
            form.mnunew.PerformClick()
            Dim a = form.MdiChildren(0), b = form.MdiChildren(1)
            ' Tile vertical places the two children side by side (same Top), tile horizontal
            ' stacks them (same Left), and cascade offsets them both ways.
            form.tver.PerformClick()
            Assert.True(a.Top = b.Top AndAlso a.Left <> b.Left)
            form.thor.PerformClick()
            Assert.True(a.Left = b.Left AndAlso a.Top <> b.Top)
            form.wcas.PerformClick()
            Assert.True(a.Left <> b.Left AndAlso a.Top <> b.Top)
        End Using
    End Sub
End Class
