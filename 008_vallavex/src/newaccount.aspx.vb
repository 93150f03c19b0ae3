''' <summary>
''' Account-opening form that inserts one row into `newaccount` from the entered fields, after
''' checking that the password and its confirmation match. A successful insert disables submit, so
''' the same form cannot be submitted twice. Cancel clears every text box and the message, and
''' re-enables submit for a new entry. The account type list keeps its selection.
''' </summary>
Public Class newaccount
    Inherits System.Web.UI.Page

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Put user code to initialize the page here
    End Sub

    Private Sub btnsub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsub.Click
        ' On a mismatch the handler returns before any connection is opened.
        If txtpwd.Text <> txtcpwd.Text Then
            lblmsg.Text = "Password and Confirm Password differ..."
            Exit Sub
        End If

        Dim str As String = ConfigurationManager.ConnectionStrings("vallavex").ConnectionString
        ' The insert has no column list, so values map to table columns by position. The eight
        ' parameters must stay in the table's column order.
        Dim sql As String = "insert into newaccount values(@acno,@aname,@uname,@pwd,@cpwd,@atype,@aod,@obal)"

        Dim con As New System.Data.SqlClient.SqlConnection(str)
        Dim cmd As New System.Data.SqlClient.SqlCommand(sql, con)

        con.Open()
        ' `Finally` closes the connection whether the insert succeeds or throws. On a throw the
        ' exception still propagates, and the success message and disabling are skipped.
        Try

            cmd.Parameters.Add("@acno", txtacno.Text)
            cmd.Parameters.Add("@aname", txtaname.Text)
            cmd.Parameters.Add("@uname", txtuname.Text)
            cmd.Parameters.Add("@pwd", txtpwd.Text)
            cmd.Parameters.Add("@cpwd", txtcpwd.Text)
            cmd.Parameters.Add("@atype", ddlatype.SelectedItem.Text)
            ' The date and balance are passed as strings, so any conversion to the column types
            ' happens at the database.
            cmd.Parameters.Add("@aod", txtaod.Text)
            cmd.Parameters.Add("@obal", txtobal.Text)

            cmd.ExecuteNonQuery()
            lblmsg.Text = "Account Opened..."
            btnsub.Enabled = False
        Finally
            con.Close()
        End Try

    End Sub

    Private Sub btncan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncan.Click
        txtacno.text = ""
        txtaname.Text = ""
        txtuname.Text = ""
        txtpwd.Text = ""
        txtcpwd.Text = ""
        txtaod.Text = ""
        txtobal.Text = ""
        lblmsg.Text = ""

        btnsub.Enabled = True
    End Sub
End Class
