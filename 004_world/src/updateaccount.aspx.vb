Imports System.Data.SqlClient
''' <summary>
''' Looks up one row of the newaccount table by account number, shows its fields for editing, and
''' writes the edited values back. btnsrc_Click and btnup_Click each build their own connection from
''' the "evtera" connection string. Each runs a parameterized command keyed on the number in txtacno
''' and closes the connection in Finally. The update takes every value from the form controls, so
''' whatever the boxes hold when it runs is written, whether or not a search filled them. Each
''' button disables itself after running, and btncan_Click1 clears the fields and status label and
''' enables both again.
''' </summary>
Public Class updateaccount
    Inherits System.Web.UI.Page

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents Label2 As System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As System.Web.UI.WebControls.Label
    Protected WithEvents Label7 As System.Web.UI.WebControls.Label
    Protected WithEvents txtacno As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtacname As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtacpwd As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtacod As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtod As System.Web.UI.WebControls.TextBox
    Protected WithEvents ddlactype As System.Web.UI.WebControls.DropDownList
    Protected WithEvents btnsrc As System.Web.UI.WebControls.Button
    Protected WithEvents Label8 As System.Web.UI.WebControls.Label
    Protected WithEvents btnup As System.Web.UI.WebControls.Button
    Protected WithEvents btncan As System.Web.UI.WebControls.Button

    'NOTE: The following placeholder declaration is required by the Web Form Designer.
    'Do not delete or move it.
    Private designerPlaceholderDeclaration As System.Object

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub btnsrc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsrc.Click

        Dim constr As String
        Dim sqlstr As String
        constr = ConfigurationManager.ConnectionStrings("evtera").ConnectionString
        sqlstr = "select * from newaccount where acno=@acno"
        Dim con As SqlConnection = New SqlConnection(constr)
        Dim cmd As SqlCommand = New SqlCommand(sqlstr, con)
        con.Open()
        Try
            ' This Add overload infers the parameter type from the String value, so the server
            ' converts it when comparing with acno.
            cmd.Parameters.Add("@acno", txtacno.Text)
            Dim dr As SqlDataReader = cmd.ExecuteReader
            ' Read advances to the first matching row only; if several rows share the number, the
            ' rest are ignored.
            If Not dr.Read() Then
                Label8.Text = "Record Doen't Exist"
            Else
                ' Columns are read by position from select *, so this relies on the table's column
                ' order: 0 acname, 1 acpwd, 3 acdate, 4 actype, 5 obal. A NULL or differently
                ' typed column makes the Get call throw.
                txtacname.Text = dr.GetString(0)
                txtacpwd.Text = dr.GetString(1)
                ' The type is matched by item text, as newaccount stores it. If no item has that
                ' text, the previous selection is left unchanged.
                Dim typeItem As System.Web.UI.WebControls.ListItem = ddlactype.Items.FindByText(dr.GetString(4))
                If Not typeItem Is Nothing Then
                    ddlactype.ClearSelection()
                    typeItem.Selected = True
                End If
                ' ToString formats the date with the current culture, and btnup_Click later sends
                ' this same text back as @aod.
                txtacod.Text = dr.GetDateTime(3).ToString
                txtod.Text = dr.GetInt64(5).ToString
            End If
            ' The search button is disabled whether or not a record was found; only cancel enables
            ' it again.
            btnsrc.Enabled = False
        Finally
            con.Close()
        End Try
    End Sub

    Private Sub btnup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnup.Click
        Dim constr As String, sqlstr As String
        constr = ConfigurationManager.ConnectionStrings("evtera").ConnectionString
        sqlstr = "update newaccount set acname=@aname,acpwd=@pwd,acdate=@aod,actype=@atype,obal=@obal where acno=@acno"
        Dim con As SqlConnection = New SqlConnection(constr)
        Dim cmd As SqlCommand = New SqlCommand(sqlstr, con)
        con.Open()
        Try
            cmd.Parameters.Add("@acno", txtacno.Text)
            cmd.Parameters.Add("@aname", txtacname.Text)
            cmd.Parameters.Add("@pwd", txtacpwd.Text)
            cmd.Parameters.Add("@aod", txtacod.Text)
            cmd.Parameters.Add("@atype", ddlactype.SelectedItem.Value)
            cmd.Parameters.Add("@obal", txtod.Text)
            ' ExecuteNonQuery returns the number of rows changed. 0 means no row has that account
            ' number. Two rows with the same acno return 2 and are still reported as updated.
            If cmd.ExecuteNonQuery() < 1 Then
                Label8.Text = "Record Doen't Exist"
            Else
                Label8.Text = "ACCOUNT UPDATED..."
            End If
            ' Disabled after either outcome, so a second update needs cancel first.
            btnup.Enabled = False
        Finally
            con.Close()
        End Try
    End Sub

    Private Sub btncan_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncan.Click
        txtacno.Text = ""
        txtacname.Text = ""
        txtacpwd.Text = ""
        txtod.Text = ""
        txtacod.Text = ""
        Label8.Text = ""
        ' Both buttons are re-enabled for a new lookup; the account type selection is not reset
        ' here.
        btnsrc.Enabled = True
        btnup.Enabled = True
    End Sub
End Class
