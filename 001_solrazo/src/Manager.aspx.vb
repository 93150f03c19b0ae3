Public Class Manager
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
        If Session("cat") <> "Manager" Then Response.Redirect("WebForm1.aspx")
    End Sub

    Private Sub btnca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnca.Click
        Response.Redirect("../vallavex/newaccount.aspx")
    End Sub

    Private Sub btnua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnua.Click
        Response.Redirect("../vallavex/updateaccount.aspx")
    End Sub

    Private Sub btnde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnde.Click
        Response.Redirect("../vallavex/closeaccount.aspx")
    End Sub
End Class
