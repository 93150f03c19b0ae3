Imports System.Data.SqlClient
Public Class closeaccount
    Inherits System.Web.UI.Page

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected WithEvents lblmgs As System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents Label2 As System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As System.Web.UI.WebControls.Label
    Protected WithEvents txtacno As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label4 As System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As System.Web.UI.WebControls.Label
    Protected WithEvents txtpwd As System.Web.UI.WebControls.TextBox
    Protected WithEvents btnsub As System.Web.UI.WebControls.Button
    Protected WithEvents btncan As System.Web.UI.WebControls.Button
    Protected WithEvents lblmsg As System.Web.UI.WebControls.Label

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

    Private Sub btnsub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsub.Click
        Dim cn As SqlConnection
        Dim cm As SqlCommand
        Dim cs As String
        Dim sql As String
        cs = ConfigurationManager.ConnectionStrings("vallavex").ConnectionString
        sql = "delete newaccount where acno=@acno and pwd=@pwd"
        cn = New SqlConnection(cs)
        cm = New SqlCommand(sql, cn)
        cn.Open()
        Try
            cm.Parameters.Add("@acno", txtacno.Text)
            cm.Parameters.Add("@pwd", txtpwd.Text)
            If cm.ExecuteNonQuery() < 1 Then
                lblmsg.Text = "Wrong Account No or Password..."
            Else
                lblmsg.Text = "Account Closed..."
                btnsub.Enabled = False
            End If
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub btncan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncan.Click
        txtacno.Text = ""
        txtpwd.Text = ""
        btnsub.Enabled = True
    End Sub
End Class
