Imports System.Data.SqlClient
Public Class closeaccount
    Inherits System.Web.UI.Page

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents Label2 As System.Web.UI.WebControls.Label
    Protected WithEvents txtpwd As System.Web.UI.WebControls.TextBox
    Protected WithEvents btncan As System.Web.UI.WebControls.Button
    Protected WithEvents btnsub As System.Web.UI.WebControls.Button
    Protected WithEvents txtacno As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label3 As System.Web.UI.WebControls.Label

    'The following placeholder declaration is required by the Web Form Designer.
    Private designerPlaceholderDeclaration As System.Object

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
        Dim constr As String = ConfigurationManager.ConnectionStrings("evtera").ConnectionString
        Dim strsql As String = "delete newaccount where acno=@acno and acpwd=@pwd"
        Dim objcon As SqlConnection = New SqlConnection(constr)
        Dim objcmd As SqlCommand = New SqlCommand(strsql, objcon)
        Dim n As Integer
        objcon.Open()
        Try
            objcmd.Parameters.Add("@acno", txtacno.Text)
            objcmd.Parameters.Add("@pwd", txtpwd.Text)
            n = objcmd.ExecuteNonQuery()
            If n < 1 Then
                Label3.Text = "Account No or Password is wrong"
            Else
                Label3.Text = "Account Deleted..."
            End If
            btnsub.Enabled = False
        Finally
            objcon.Close()
        End Try

    End Sub
    Private Sub btncan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncan.Click
        txtacno.Text = ""
        txtpwd.Text = ""
        btnsub.Enabled = True
    End Sub
End Class
