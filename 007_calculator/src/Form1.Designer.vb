Partial Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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
	
	Friend WithEvents scr As System.Windows.Forms.Label
	Friend WithEvents n1 As System.Windows.Forms.Button
	Friend WithEvents n2 As System.Windows.Forms.Button
	Friend WithEvents n3 As System.Windows.Forms.Button
	Friend WithEvents n6 As System.Windows.Forms.Button
	Friend WithEvents n5 As System.Windows.Forms.Button
	Friend WithEvents n4 As System.Windows.Forms.Button
	Friend WithEvents n9 As System.Windows.Forms.Button
	Friend WithEvents n8 As System.Windows.Forms.Button
	Friend WithEvents n7 As System.Windows.Forms.Button
	Friend WithEvents op2 As System.Windows.Forms.Button
	Friend WithEvents op1 As System.Windows.Forms.Button
	Friend WithEvents n0 As System.Windows.Forms.Button
	Friend WithEvents eq As System.Windows.Forms.Button
	Friend WithEvents op4 As System.Windows.Forms.Button
	Friend WithEvents op3 As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents Menuplus As System.Windows.Forms.MenuItem
    Friend WithEvents Menumulti As System.Windows.Forms.MenuItem
    Friend WithEvents Menudiv As System.Windows.Forms.MenuItem
    Friend WithEvents Menuequ As System.Windows.Forms.MenuItem
    Friend WithEvents Menuexit As System.Windows.Forms.MenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents sb As System.Windows.Forms.StatusBar
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.scr = New System.Windows.Forms.Label
        Me.n1 = New System.Windows.Forms.Button
        Me.n2 = New System.Windows.Forms.Button
        Me.n3 = New System.Windows.Forms.Button
        Me.n6 = New System.Windows.Forms.Button
        Me.n5 = New System.Windows.Forms.Button
        Me.n4 = New System.Windows.Forms.Button
        Me.n9 = New System.Windows.Forms.Button
        Me.n8 = New System.Windows.Forms.Button
        Me.n7 = New System.Windows.Forms.Button
        Me.op2 = New System.Windows.Forms.Button
        Me.op1 = New System.Windows.Forms.Button
        Me.n0 = New System.Windows.Forms.Button
        Me.eq = New System.Windows.Forms.Button
        Me.op4 = New System.Windows.Forms.Button
        Me.op3 = New System.Windows.Forms.Button
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.Menuplus = New System.Windows.Forms.MenuItem
        Me.Menumulti = New System.Windows.Forms.MenuItem
        Me.Menudiv = New System.Windows.Forms.MenuItem
        Me.Menuequ = New System.Windows.Forms.MenuItem
        Me.Menuexit = New System.Windows.Forms.MenuItem
        Me.sb = New System.Windows.Forms.StatusBar
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'scr
        '
        Me.scr.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.scr.Location = New System.Drawing.Point(96, 8)
        Me.scr.Name = "scr"
        Me.scr.Size = New System.Drawing.Size(288, 32)
        Me.scr.TabIndex = 0
        Me.scr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'n1
        '
        Me.n1.Location = New System.Drawing.Point(104, 56)
        Me.n1.Name = "n1"
        Me.n1.TabIndex = 1
        Me.n1.Text = "1"
        '
        'n2
        '
        Me.n2.Location = New System.Drawing.Point(192, 56)
        Me.n2.Name = "n2"
        Me.n2.TabIndex = 2
        Me.n2.Text = "2"
        '
        'n3
        '
        Me.n3.Location = New System.Drawing.Point(288, 56)
        Me.n3.Name = "n3"
        Me.n3.TabIndex = 3
        Me.n3.Text = "3"
        '
        'n6
        '
        Me.n6.Location = New System.Drawing.Point(288, 88)
        Me.n6.Name = "n6"
        Me.n6.TabIndex = 6
        Me.n6.Text = "6"
        '
        'n5
        '
        Me.n5.Location = New System.Drawing.Point(192, 88)
        Me.n5.Name = "n5"
        Me.n5.TabIndex = 5
        Me.n5.Text = "5"
        '
        'n4
        '
        Me.n4.Location = New System.Drawing.Point(104, 88)
        Me.n4.Name = "n4"
        Me.n4.TabIndex = 4
        Me.n4.Text = "4"
        '
        'n9
        '
        Me.n9.Location = New System.Drawing.Point(288, 128)
        Me.n9.Name = "n9"
        Me.n9.TabIndex = 9
        Me.n9.Text = "9"
        '
        'n8
        '
        Me.n8.Location = New System.Drawing.Point(192, 128)
        Me.n8.Name = "n8"
        Me.n8.TabIndex = 8
        Me.n8.Text = "8"
        '
        'n7
        '
        Me.n7.Location = New System.Drawing.Point(104, 128)
        Me.n7.Name = "n7"
        Me.n7.TabIndex = 7
        Me.n7.Text = "7"
        '
        'op2
        '
        Me.op2.Location = New System.Drawing.Point(288, 168)
        Me.op2.Name = "op2"
        Me.op2.TabIndex = 12
        Me.op2.Text = "-"
        '
        'op1
        '
        Me.op1.Location = New System.Drawing.Point(192, 168)
        Me.op1.Name = "op1"
        Me.op1.TabIndex = 11
        Me.op1.Text = "+"
        '
        'n0
        '
        Me.n0.Location = New System.Drawing.Point(104, 168)
        Me.n0.Name = "n0"
        Me.n0.TabIndex = 10
        Me.n0.Text = "0"
        '
        'eq
        '
        Me.eq.Location = New System.Drawing.Point(288, 208)
        Me.eq.Name = "eq"
        Me.eq.TabIndex = 15
        Me.eq.Text = "="
        '
        'op4
        '
        Me.op4.Location = New System.Drawing.Point(192, 208)
        Me.op4.Name = "op4"
        Me.op4.TabIndex = 14
        Me.op4.Text = "/"
        '
        'op3
        '
        Me.op3.Location = New System.Drawing.Point(104, 208)
        Me.op3.Name = "op3"
        Me.op3.TabIndex = 13
        Me.op3.Text = "*"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menuplus, Me.Menumulti, Me.Menudiv, Me.Menuequ, Me.Menuexit})
        Me.MenuItem1.Text = "calculator"
        '
        'Menuplus
        '
        Me.Menuplus.Index = 0
        Me.Menuplus.Text = "+"
        '
        'Menumulti
        '
        Me.Menumulti.Index = 1
        Me.Menumulti.Text = "*"
        '
        'Menudiv
        '
        Me.Menudiv.Index = 2
        Me.Menudiv.Text = "/"
        '
        'Menuequ
        '
        Me.Menuequ.Index = 3
        Me.Menuequ.Text = "="
        '
        'Menuexit
        '
        Me.Menuexit.Index = 4
        Me.Menuexit.Text = "Exit"
        '
        'sb
        '
        Me.sb.Location = New System.Drawing.Point(0, 262)
        Me.sb.Name = "sb"
        Me.sb.Size = New System.Drawing.Size(472, 32)
        Me.sb.TabIndex = 16
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(472, 294)
        Me.Controls.Add(Me.sb)
        Me.Controls.Add(Me.eq)
        Me.Controls.Add(Me.op4)
        Me.Controls.Add(Me.op3)
        Me.Controls.Add(Me.op2)
        Me.Controls.Add(Me.op1)
        Me.Controls.Add(Me.n0)
        Me.Controls.Add(Me.n9)
        Me.Controls.Add(Me.n8)
        Me.Controls.Add(Me.n7)
        Me.Controls.Add(Me.n6)
        Me.Controls.Add(Me.n5)
        Me.Controls.Add(Me.n4)
        Me.Controls.Add(Me.n3)
        Me.Controls.Add(Me.n2)
        Me.Controls.Add(Me.n1)
        Me.Controls.Add(Me.scr)
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
