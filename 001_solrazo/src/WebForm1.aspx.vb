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

    ''' <summary>
    ''' On a users row matching user id, password and category, stores the category in session and
    ''' redirects to that category's page.
    ''' </summary>
    Private Sub btnlog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlog.Click
        Dim str, strsql As String
        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        str = ConfigurationManager.ConnectionStrings("obtero").ConnectionString
        ' All three values go in as parameters; a row matches only when every one agrees.
        strsql = "Select * from users where uid =@log and pwd=@pas and cat=@cat"
        conn = New SqlClient.SqlConnection(str)
        cmd = New SqlClient.SqlCommand(strsql, conn)
        conn.Open()
        Try
            cmd.Parameters.Add("@log", txtuid.Text)
            cmd.Parameters.Add("@pas", txtpwd.Text)
            cmd.Parameters.Add("@cat", ddlcat.SelectedItem.Value)
            Dim dr As SqlClient.SqlDataReader
            dr = cmd.ExecuteReader()
            ' Only whether a first row exists matters; no column of it is read.
            If dr.Read = False Then
                Label5.Text = "Invalid Details"
            Else
                ' Set before redirecting so the target page can read it; a matched category other
                ' than the three below stays here with no message.
                Session("cat") = ddlcat.SelectedItem.Value
                If ddlcat.SelectedItem.Value = "Manager" Then
                    Response.Redirect("Manager.aspx")
                ElseIf ddlcat.SelectedItem.Value = "Cashier" Then
                    Response.Redirect("Cashier.aspx")
                ElseIf ddlcat.SelectedItem.Value = "Customer" Then
                    Response.Redirect("Customer.aspx")
                End If
            End If
        Finally
            ' Response.Redirect ends the response by throwing, so this still closes the connection
            ' on each redirect.
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Clears only the two text boxes; the chosen category and any message stay.
    ''' </summary>
    Private Sub btncan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncan.Click
        txtuid.Text = ""
        txtpwd.Text = ""
    End Sub
End Class
