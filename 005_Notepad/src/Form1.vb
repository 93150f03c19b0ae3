' Runs a multiple-document text editor where menu commands create child document windows, load a
' chosen file into a new child, write the active child's text to a chosen file, and close or
' arrange the children. Opening and saving each take two steps: the menu handler sets the filter
' and shows the dialog, and the dialog's FileOk handler then does the file work using the name the
' user picked.
Imports System.IO

Public Class Form1

    ''' <summary>
    ''' The message loop runs until this main form closes.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Form1())
    End Sub 'Main

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub mnunew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnunew.Click
        Dim d As New Notepad.document
        d.MdiParent = Me
        d.txtscr.Text = ""
        d.Show()
    End Sub

    Private Sub mnuopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuopen.Click

        ' Each filter entry is a label and a pattern separated by a bar, so this gives three
        ' choices in the file type list.
        ofd.Filter = "text files|*.txt|web pages|*.html|all files|*.*"
        ofd.ShowDialog()

    End Sub


    ''' <summary>
    ''' Raised only when the user confirms a file, so a cancelled dialog never creates a child
    ''' window.
    ''' </summary>
    Private Sub ofd_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ofd.FileOk

        Dim fileName As String
        Dim cdo As Notepad.document

        fileName = ofd.FileName

        cdo = New Notepad.document

        Dim sr As New StreamReader(fileName)

        cdo.txtscr.Text = sr.ReadToEnd()
        cdo.txtscr.SelectionLength = 0
        cdo.txtscr.Font = New Font("Arial", 16)

        cdo.MdiParent = Me
        cdo.Show()

        sr.Close()

    End Sub

    Private Sub mnusave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusave.Click

        sfd.Filter = "text files|*.txt|web pages|*.html|all files|*.*"
        sfd.ShowDialog()

    End Sub

    Private Sub sfd_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles sfd.FileOk

        Dim fileName As String
        Dim ddo As Notepad.document

        fileName = sfd.FileName

        ' Saves whichever child is active; with no child open, nothing is written.
        ddo = Me.ActiveMdiChild
        If ddo Is Nothing Then Exit Sub

        Dim sw As New StreamWriter(fileName)
        ' WriteLine adds a line terminator after the text, so the file ends with one more newline
        ' than the text box holds.
        sw.WriteLine(ddo.txtscr.Text)
        sw.Close()

    End Sub

    Private Sub mnuclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuclose.Click

        If Not Me.ActiveMdiChild Is Nothing Then
            Me.ActiveMdiChild.Close()
        End If

    End Sub

    Private Sub mnuexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuexit.Click

        ' Closing the main form also closes its child windows and ends the message loop started in
        ' Main.
        Me.Close()

    End Sub

    Private Sub wcas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wcas.Click

        Me.LayoutMdi(MdiLayout.Cascade)

    End Sub

    Private Sub thor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thor.Click

        Me.LayoutMdi(MdiLayout.TileHorizontal)

    End Sub

    Private Sub tver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tver.Click

        Me.LayoutMdi(MdiLayout.TileVertical)

    End Sub

End Class
