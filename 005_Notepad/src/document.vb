Public Class document

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub document_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' Keeps the text box filling the client area below its top after each resize.
        Me.txtscr.Size = New Size(Me.ClientSize.Width, Me.ClientSize.Height - Me.txtscr.Top)

    End Sub

End Class
