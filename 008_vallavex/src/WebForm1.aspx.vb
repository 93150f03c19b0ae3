''' <summary>
''' Login page that looks up a `users` row matching the entered user id, password and selected
''' category. On a match it stores the category's value in session state and redirects to the page
''' for that category; with no match it shows an error message. Cancel clears the two text boxes but
''' leaves the category selection as it is.
''' </summary>
Public Class WebForm1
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

    Private Sub btnlog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlog.Click
        Dim str As String = ConfigurationManager.ConnectionStrings("vallavex").ConnectionString
        ' The category is compared using the selected item's `Text`, while the session and the
        ' redirect below use its `Value`, so the two must agree for a login to succeed and route
        ' correctly.
        Dim sql As String = "select * from users where uid=@uid and pass=@pwd and cat=@cat"

        Dim con As New System.Data.SqlClient.SqlConnection(str)
        Dim cmd As New System.Data.SqlClient.SqlCommand(sql, con)

        con.Open()

        cmd.Parameters.Add("@uid", txtuid.Text)
        cmd.Parameters.Add("@pwd", txtpwd.Text)
        cmd.Parameters.Add("@cat", ddlcat.SelectedItem.Text)

        Dim dr As System.Data.SqlClient.SqlDataReader

        dr = cmd.ExecuteReader()

        ' Only whether a first row exists matters. `Read` returns False when no row matched all
        ' three parameters.
        If Not dr.Read() Then
            lblmsg.Text = "Uid or pwd or cat is wrong"
        Else

            Session("cat") = ddlcat.SelectedItem.Value
            ' If the value is none of the three names, the session is still set but the user stays
            ' on this page with no message.
            If ddlcat.SelectedItem.Value = "manager" Then
                ' Passing False lets the handler keep running, so `con.Close` below is still
                ' reached after the redirect.
                Response.Redirect("manager.aspx", False)
            ElseIf ddlcat.SelectedItem.Value = "cashier" Then
                Response.Redirect("cashier.aspx", False)
            ElseIf ddlcat.SelectedItem.Value = "customer" Then
                Response.Redirect("customer.aspx", False)
            End If

        End If

        con.Close()

    End Sub

    Private Sub btncan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncan.Click
        txtuid.Text = ""
        txtpwd.Text = ""
    End Sub
End Class
