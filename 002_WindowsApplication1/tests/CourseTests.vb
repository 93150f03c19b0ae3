' 002_WindowsApplication1 on the real new_course form in a window (run under Xvfb), saving into torrevik
' through cins.
Public Class CourseTests
    ''' <summary>
    ''' Fills every box except the course number, which the form fills in itself when it saves.
    ''' </summary>
    Private Shared Sub Fill(form As WindowsApplication1.new_course, title As String)
        form.txttitle.Text = title
        form.txtdur.Text = "3 months"
        form.txtfee.Text = "500"
    End Sub

    ''' <summary>
    ''' Reads the title straight from the course table, so an assertion checks what was stored and
    ''' not only what the form shows.
    ''' </summary>
    Private Shared Function TitleOf(cid As Integer) As String
        Using cn As New SqlConnection("server=server;uid=sa;pwd=;database=torrevik")
            cn.Open()
            Dim cmd As New SqlCommand("select title from course where cid=@cid", cn)
            cmd.Parameters.AddWithValue("@cid", cid)
            Return CStr(cmd.ExecuteScalar())
        End Using
    End Function

    <Fact>
    Public Sub SaveStoresTheCourseAndShowsItsNumber()
        Using form As New WindowsApplication1.new_course()
            form.Show()
            Fill(form, "Visual Basic")
            form.btnsav.PerformClick()
            ' The number the form shows after saving is the key that TitleOf looks up.
            Dim cid = Integer.Parse(form.txtcid.Text)
            Assert.Equal("Visual Basic", TitleOf(cid))
            Assert.False(form.btnsav.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub CancelClearsTheFormAndTheNextSaveGivesTheNextNumber()
        Using form As New WindowsApplication1.new_course()
            form.Show()
            Fill(form, "SQL")
            form.btnsav.PerformClick()
            Dim first = Integer.Parse(form.txtcid.Text)
            ' Cancel empties all four boxes and turns Save back on. The next save is expected to
            ' get the first number plus one, which holds only if no other course row is inserted
            ' between the two saves.
            form.btncan.PerformClick()
            Assert.Equal("", form.txttitle.Text & form.txtdur.Text & form.txtfee.Text & form.txtcid.Text)
            Assert.True(form.btnsav.Enabled)
            Fill(form, "Networks")
            form.btnsav.PerformClick()
            Assert.Equal(first + 1, Integer.Parse(form.txtcid.Text))
            Assert.Equal("Networks", TitleOf(first + 1))
        End Using
    End Sub
End Class
