Partial Class Form1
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
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnunew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuopen As System.Windows.Forms.MenuItem
    Friend WithEvents mnusave As System.Windows.Forms.MenuItem
    Friend WithEvents mnuclose As System.Windows.Forms.MenuItem
    Friend WithEvents mnuexit As System.Windows.Forms.MenuItem
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents sfd As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents thor As System.Windows.Forms.MenuItem
    Friend WithEvents tver As System.Windows.Forms.MenuItem
    Friend WithEvents wcas As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnunew = New System.Windows.Forms.MenuItem
        Me.mnuopen = New System.Windows.Forms.MenuItem
        Me.mnusave = New System.Windows.Forms.MenuItem
        Me.mnuclose = New System.Windows.Forms.MenuItem
        Me.mnuexit = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.wcas = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.thor = New System.Windows.Forms.MenuItem
        Me.tver = New System.Windows.Forms.MenuItem
        Me.ofd = New System.Windows.Forms.OpenFileDialog
        Me.sfd = New System.Windows.Forms.SaveFileDialog
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnunew, Me.mnuopen, Me.mnusave, Me.mnuclose, Me.mnuexit})
        Me.MenuItem1.Text = "&file"
        '
        'mnunew
        '
        Me.mnunew.Index = 0
        Me.mnunew.Text = "&new"
        '
        'mnuopen
        '
        Me.mnuopen.Index = 1
        Me.mnuopen.Text = "&open"
        '
        'mnusave
        '
        Me.mnusave.Index = 2
        Me.mnusave.Text = "&save"
        '
        'mnuclose
        '
        Me.mnuclose.Index = 3
        Me.mnuclose.Text = "&close"
        '
        'mnuexit
        '
        Me.mnuexit.Index = 4
        Me.mnuexit.Text = "e&xit"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3, Me.MenuItem5})
        Me.MenuItem2.Text = "&window"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 0
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.wcas})
        Me.MenuItem3.Text = "casca&de"
        '
        'wcas
        '
        Me.wcas.Index = 0
        Me.wcas.Text = "wc&as"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.thor, Me.tver})
        Me.MenuItem5.Text = "&title"
        '
        'thor
        '
        Me.thor.Index = 0
        Me.thor.Text = "&horizontal"
        '
        'tver
        '
        Me.tver.Index = 1
        Me.tver.Text = "&vertical"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.IsMdiContainer = True
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

    End Sub

End Class
