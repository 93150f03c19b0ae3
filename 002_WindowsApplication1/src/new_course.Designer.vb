<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class new_course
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txttitle As System.Windows.Forms.TextBox
    Friend WithEvents txtdur As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtfee As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtcid As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnsav As System.Windows.Forms.Button
    Friend WithEvents btncan As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txttitle = New System.Windows.Forms.TextBox
        Me.txtdur = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtfee = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtcid = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnsav = New System.Windows.Forms.Button
        Me.btncan = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Title"
        '
        'txttitle
        '
        Me.txttitle.Location = New System.Drawing.Point(96, 16)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.Size = New System.Drawing.Size(136, 32)
        Me.txttitle.TabIndex = 1
        Me.txttitle.Text = ""
        '
        'txtdur
        '
        Me.txtdur.Location = New System.Drawing.Point(96, 64)
        Me.txtdur.Name = "txtdur"
        Me.txtdur.Size = New System.Drawing.Size(136, 32)
        Me.txtdur.TabIndex = 3
        Me.txtdur.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Duration"
        '
        'txtfee
        '
        Me.txtfee.Location = New System.Drawing.Point(96, 112)
        Me.txtfee.Name = "txtfee"
        Me.txtfee.Size = New System.Drawing.Size(136, 32)
        Me.txtfee.TabIndex = 5
        Me.txtfee.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 23)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Fee"
        '
        'txtcid
        '
        Me.txtcid.Enabled = False
        Me.txtcid.Location = New System.Drawing.Point(96, 160)
        Me.txtcid.Name = "txtcid"
        Me.txtcid.Size = New System.Drawing.Size(136, 32)
        Me.txtcid.TabIndex = 7
        Me.txtcid.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 168)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 23)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "CID"
        '
        'btnsav
        '
        Me.btnsav.Location = New System.Drawing.Point(32, 216)
        Me.btnsav.Name = "btnsav"
        Me.btnsav.Size = New System.Drawing.Size(75, 32)
        Me.btnsav.TabIndex = 8
        Me.btnsav.Text = "Save"
        '
        'btncan
        '
        Me.btncan.Location = New System.Drawing.Point(128, 216)
        Me.btncan.Name = "btncan"
        Me.btncan.Size = New System.Drawing.Size(128, 32)
        Me.btncan.TabIndex = 9
        Me.btncan.Text = "Cancel/New"
        '
        'new_course
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(10, 25)
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.btncan)
        Me.Controls.Add(Me.btnsav)
        Me.Controls.Add(Me.txtcid)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtfee)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtdur)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txttitle)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Times New Roman", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "new_course"
        Me.Text = "new_course"
        Me.ResumeLayout(False)

    End Sub

End Class
