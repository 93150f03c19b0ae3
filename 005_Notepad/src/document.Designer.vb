Partial Class document
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents txtscr As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtscr = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txtscr
        '
        Me.txtscr.Location = New System.Drawing.Point(0, 16)
        Me.txtscr.Multiline = True
        Me.txtscr.Name = "txtscr"
        Me.txtscr.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtscr.Size = New System.Drawing.Size(288, 256)
        Me.txtscr.TabIndex = 0
        Me.txtscr.Text = ""
        Me.txtscr.WordWrap = False
        '
        'document
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.txtscr)
        Me.Name = "document"
        Me.Text = "document"
        Me.ResumeLayout(False)

    End Sub

End Class
