Imports System.Data.SqlClient
''' <summary>
''' Web page that loads one account row, chosen by account number, into editable fields and writes
''' the edited fields back to the same row. Search fills the fields from the database and then
''' disables itself. Submit first checks that the two password boxes match, then runs the update and
''' disables itself only on success. Cancel clears the fields and enables both buttons again, so a
''' new search or update needs it after one has run.
''' </summary>
Public Class updateaccount
    Inherits System.Web.UI.Page

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As System.Web.UI.WebControls.Label
    Protected WithEvents txtcpwd As System.Web.UI.WebControls.TextBox
    Protected WithEvents btncan As System.Web.UI.WebControls.Button
    Protected WithEvents txtpwd As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label5 As System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As System.Web.UI.WebControls.Label
    Protected WithEvents Label2 As System.Web.UI.WebControls.Label
    Protected WithEvents btnsub As System.Web.UI.WebControls.Button
    Protected WithEvents Label6 As System.Web.UI.WebControls.Label
    Protected WithEvents Label7 As System.Web.UI.WebControls.Label
    Protected WithEvents Label8 As System.Web.UI.WebControls.Label
    Protected WithEvents txtobal As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtuname As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtaod As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtacno As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtaname As System.Web.UI.WebControls.TextBox
    Protected WithEvents ddlatype As System.Web.UI.WebControls.DropDownList
    Protected WithEvents lblmsg As System.Web.UI.WebControls.Label
    Protected WithEvents btnser As System.Web.UI.WebControls.Button

    'NOTE: The following procedure is required by the Web Form Designer
    'Do not modify it using the code editor.
    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Put user code to initialize the page here
    End Sub

    Private Sub btnser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnser.Click
        Dim cn As SqlConnection
        Dim cm As SqlCommand
        Dim cs As String
        Dim sql As String
        cs = ConfigurationManager.ConnectionStrings("vallavex").ConnectionString
        ' The fields below are read by column position, so the table's column order must match
        ' ordinals 1 to 7.
        sql = "select * from newaccount where acno=@acno"
        cn = New SqlConnection(cs)
        cm = New SqlCommand(sql, cn)
        cn.Open()
        Try
            cm.Parameters.Add("@acno", txtacno.Text)
            Dim dr As SqlDataReader
            dr = cm.ExecuteReader
            ' If no row has this number, only the message is set and the fields keep their earlier
            ' values.
            If dr.Read = False Then
                lblmsg.Text = "Wrong Account No..."
            Else
                txtaname.Text = dr.GetString(1)
                txtuname.Text = dr.GetString(2)
                txtpwd.Text = dr.GetString(3)
                txtcpwd.Text = dr.GetString(4)
                ' If the stored type text is not in the list, FindByText gives Nothing and IndexOf
                ' then gives -1.
                ddlatype.SelectedIndex = ddlatype.Items.IndexOf(ddlatype.Items.FindByText(dr.GetString(5)))
                ' The date and the Int64 balance become text through implicit conversion, using
                ' the server's culture formatting.
                txtaod.Text = dr.GetDateTime(6)
                txtobal.Text = dr.GetInt64(7)
            End If
            ' Search is disabled whether or not the account was found, so after a wrong number
            ' only Cancel allows another search.
            btnser.Enabled = False
        Finally
            ' Runs even if reading throws, and closing the connection also ends the reader left
            ' open above.
            cn.Close()
        End Try
    End Sub

    Private Sub btnsub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsub.Click
        Dim cn As SqlConnection
        Dim cm As SqlCommand
        Dim cs As String
        Dim sql As String
        ' The check runs before any connection is opened, so a mismatch never reaches the
        ' database.
        If txtpwd.Text <> txtcpwd.Text Then
            lblmsg.Text = "Password and Confirm Password differ..."
            Exit Sub
        End If
        cs = ConfigurationManager.ConnectionStrings("vallavex").ConnectionString
        ' @acno appears in both SET and WHERE, so the number itself never changes, and the row
        ' updated is whichever number is in the box now, not necessarily the one searched.
        sql = "update newaccount set acno=@acno,aname=@aname,uname=@uname,pwd=@pwd,cpwd=@cpwd,atype=@atype,aod=@aod,obal=@obal where acno=@acno"
        cn = New SqlConnection(cs)
        cm = New SqlCommand(sql, cn)
        cn.Open()
        Try
            cm.Parameters.Add("@acno", txtacno.Text)
            cm.Parameters.Add("@aname", txtaname.Text)
            cm.Parameters.Add("@uname", txtuname.Text)
            cm.Parameters.Add("@pwd", txtpwd.Text)
            cm.Parameters.Add("@cpwd", txtcpwd.Text)
            cm.Parameters.Add("@atype", ddlatype.SelectedItem.Text)
            ' Date and balance go in as text, and the server converts them to the column types; a
            ' failed conversion throws, and Finally still closes the connection.
            cm.Parameters.Add("@aod", txtaod.Text)
            cm.Parameters.Add("@obal", txtobal.Text)
            ' Zero rows affected means no account has this number.
            If cm.ExecuteNonQuery() < 1 Then
                lblmsg.Text = "Wrong Account No..."
            Else
                lblmsg.Text = "Account Updated..."
                btnsub.Enabled = False
            End If
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The account type list keeps its current selection; every text field and the message are
    ''' emptied.
    ''' </summary>
    Private Sub btncan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncan.Click
        txtacno.Text = ""
        txtaname.Text = ""
        txtuname.Text = ""
        txtpwd.Text = ""
        txtcpwd.Text = ""
        txtaod.Text = ""
        txtobal.Text = ""
        lblmsg.Text = ""
        btnser.Enabled = True
        btnsub.Enabled = True
    End Sub

End Class
