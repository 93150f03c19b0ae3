' Saves a course's title, duration and fee through the stored procedure cins, shows the id it
' returns, and blocks further saves until cancel clears the fields.
Imports System.Data
Imports System.Data.SqlClient

Public Class new_course
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#End Region

    Private Sub btnsav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsav.Click
        Dim cn As New SqlConnection(ConfigurationManager.ConnectionStrings("torrevik").ConnectionString)
        Dim cmd As New SqlCommand
        cmd.Connection = cn
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "cins"
        cmd.Parameters.Add("@ct", Me.txttitle.Text)
        cmd.Parameters.Add("@cd", Me.txtdur.Text)
        cmd.Parameters.Add("@cf", Me.txtfee.Text)
        Dim p As SqlParameter
        ' @cid is an output parameter, so its value can be read only after ExecuteNonQuery
        ' returns; if the call fails, txtcid keeps its old text.
        p = cmd.Parameters.Add("@cid", SqlDbType.Int)
        p.Direction = ParameterDirection.Output
        cn.Open()
        Try
            cmd.ExecuteNonQuery()
            txtcid.Text = CStr(CInt(p.Value))
        Finally
            cn.Close()
        End Try
        ' This line comes after the Try block, so an exception from the procedure leaves the
        ' button enabled for another attempt.
        btnsav.Enabled = False
    End Sub

    Private Sub btncan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncan.Click
        txttitle.Text = ""
        txtdur.Text = ""
        txtfee.Text = ""
        txtcid.Text = ""
        btnsav.Enabled = True
    End Sub
End Class
