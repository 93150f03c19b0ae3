Imports System.Data.SqlClient
''' <summary>
''' Collects a new account's name, password, number, opening date, type and opening balance and
''' inserts them as one row into the newaccount table. Page_Init runs InitializeComponent, which
''' points every command at one connection built from the "evtera" connection string and declares
''' SqlCommand1's six named parameters. btnsub_Click fills those parameters from the form controls
''' and runs the insert. After a successful insert the submit button is disabled. The cancel handler
''' clears the inputs and enables it again.
''' </summary>
Public Class newaccount
    Inherits System.Web.UI.Page

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.SqlDataAdapter1 = New System.Data.SqlClient.SqlDataAdapter
        Me.SqlInsertCommand1 = New System.Data.SqlClient.SqlCommand
        Me.SqlConnection1 = New System.Data.SqlClient.SqlConnection
        Me.SqlSelectCommand1 = New System.Data.SqlClient.SqlCommand
        Me.SqlCommand1 = New System.Data.SqlClient.SqlCommand
        '
        'SqlDataAdapter1
        '
        Me.SqlDataAdapter1.InsertCommand = Me.SqlInsertCommand1
        Me.SqlDataAdapter1.SelectCommand = Me.SqlSelectCommand1
        Me.SqlDataAdapter1.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "newaccount", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("acname", "acname"), New System.Data.Common.DataColumnMapping("acpwd", "acpwd"), New System.Data.Common.DataColumnMapping("acno", "acno"), New System.Data.Common.DataColumnMapping("acdate", "acdate"), New System.Data.Common.DataColumnMapping("actype", "actype")})})
        '
        'SqlInsertCommand1
        '
        Me.SqlInsertCommand1.CommandText = "INSERT INTO newaccount(acname, acpwd, acno, acdate, actype) VALUES (@acname, @ac" & _
        "pwd, @acno, @acdate, @actype); SELECT acname, acpwd, acno, acdate, actype FROM ne" & _
        "waccount"
        Me.SqlInsertCommand1.Connection = Me.SqlConnection1
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@acname", System.Data.SqlDbType.VarChar, 20, "acname"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@acpwd", System.Data.SqlDbType.VarChar, 20, "acpwd"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@acno", System.Data.SqlDbType.VarChar, 20, "acno"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@acdate", System.Data.SqlDbType.DateTime, 8, "acdate"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@actype", System.Data.SqlDbType.VarChar, 1, "actype"))
        '
        'SqlConnection1
        '
        Me.SqlConnection1.ConnectionString = ConfigurationManager.ConnectionStrings("evtera").ConnectionString
        '
        'SqlSelectCommand1
        '
        Me.SqlSelectCommand1.CommandText = "SELECT acname, acpwd, acno, acdate, actype FROM newaccount"
        Me.SqlSelectCommand1.Connection = Me.SqlConnection1
        '
        'SqlCommand1
        '
        Me.SqlCommand1.CommandText = "INSERT INTO newaccount (acname, acpwd, acno, acdate, actype, obal) VALUES (@unam" & _
        "e, @pwd, @acno, @aod, @atype, @obal)"
        Me.SqlCommand1.Connection = Me.SqlConnection1
        Me.SqlCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@uname", System.Data.SqlDbType.VarChar, 20, "acname"))
        Me.SqlCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@pwd", System.Data.SqlDbType.VarChar, 20, "acpwd"))
        Me.SqlCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@acno", System.Data.SqlDbType.BigInt, 8, "acno"))
        Me.SqlCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@aod", System.Data.SqlDbType.DateTime, 8, "acdate"))
        Me.SqlCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@atype", System.Data.SqlDbType.VarChar, 40, "actype"))
        Me.SqlCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@obal", System.Data.SqlDbType.BigInt, 8, "obal"))

    End Sub

    Protected WithEvents btnsub As System.Web.UI.WebControls.Button
    Protected WithEvents txtuid As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents Label2 As System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As System.Web.UI.WebControls.Label
    Protected WithEvents txtpwd As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtacno As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtaod As System.Web.UI.WebControls.TextBox
    Protected WithEvents btncan As System.Web.UI.WebControls.Button
    Protected WithEvents ddlactype As System.Web.UI.WebControls.DropDownList
    Protected WithEvents SqlDataAdapter1 As System.Data.SqlClient.SqlDataAdapter
    Protected WithEvents SqlSelectCommand1 As System.Data.SqlClient.SqlCommand
    Protected WithEvents SqlInsertCommand1 As System.Data.SqlClient.SqlCommand
    Protected WithEvents SqlConnection1 As System.Data.SqlClient.SqlConnection
    Protected WithEvents SqlCommand1 As System.Data.SqlClient.SqlCommand
    Protected WithEvents Label8 As System.Web.UI.WebControls.Label
    Protected WithEvents txtobal As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label7 As System.Web.UI.WebControls.Label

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

    Private Sub btnsub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsub.Click
        ' The connection is opened before the Try, so Finally only ever closes an open connection;
        ' if Open throws, no parameter is set.
        SqlConnection1.Open()
        Try
            ' All values are assigned as strings and converted to the declared BigInt and DateTime
            ' types only when the command runs. A non-numeric number or balance, or an unparsable
            ' date, makes ExecuteNonQuery throw. The label and button then stay as they were,
            ' while Finally still closes the connection.
            SqlCommand1.Parameters("@acno").Value = txtacno.Text
            SqlCommand1.Parameters("@uname").Value = txtuid.Text
            SqlCommand1.Parameters("@pwd").Value = txtpwd.Text
            ' The item's display text, not its Value, is what gets stored in actype; updateaccount
            ' looks the type up by this same text.
            SqlCommand1.Parameters("@atype").Value = ddlactype.SelectedItem.Text
            SqlCommand1.Parameters("@aod").Value = txtaod.Text
            SqlCommand1.Parameters("@obal").Value = txtobal.Text
            SqlCommand1.ExecuteNonQuery()
            Label7.Text = "record inserted"
            ' Disabling submit after a successful insert stops a postback from inserting the same
            ' row twice until cancel re-enables it.
            btnsub.Enabled = False
        Finally
            SqlConnection1.Close()
        End Try
    End Sub

    Private Sub SqlDataAdapter1_RowUpdated(ByVal sender As Object, ByVal e As System.Data.SqlClient.SqlRowUpdatedEventArgs)

    End Sub

    Private Sub SqlConnection1_InfoMessage(ByVal sender As Object, ByVal e As System.Data.SqlClient.SqlInfoMessageEventArgs)

    End Sub

    Private Sub btncan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncan.Click
        txtacno.Text = ""
        txtpwd.Text = ""
        txtaod.Text = ""
        txtuid.Text = ""
        txtobal.Text = ""
        ' With no item marked selected, a DropDownList renders its first item as selected, so the
        ' type returns to the list's first entry.
        ddlactype.ClearSelection()
        btnsub.Enabled = True

    End Sub
End Class
