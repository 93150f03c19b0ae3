/*
 * Web form page that opens a bank account. The save button reads six text boxes, inserts them as
 * one row in the account table through the connection string named n19, and then shows a
 * confirmation. The cancel button blanks every input and the message. Both handlers are attached
 * in InitializeComponent, which OnInit runs before calling the base class, so the buttons' Click
 * events reach them.
 */
namespace taldetra
{
	using System;
	using System.Web;
	using System.Web.UI.WebControls;
	using System.Web.UI.HtmlControls;
	using System.Configuration;
	using System.Data.SqlClient;
	/// <summary>
	/// Summary description for WebForm1.
	/// </summary>
	public class WebForm1 : System.Web.UI.Page
	{
		protected System.Web.UI.WebControls.HyperLink HyperLink1;
		protected System.Web.UI.WebControls.HyperLink HyperLink2;
		protected System.Web.UI.WebControls.HyperLink HyperLink3;
		protected System.Web.UI.WebControls.HyperLink HyperLink4;
		protected System.Web.UI.WebControls.Label Label2;
		protected System.Web.UI.WebControls.Label Label3;
		protected System.Web.UI.WebControls.TextBox txtno;
		protected System.Web.UI.WebControls.Label Label4;
		protected System.Web.UI.WebControls.TextBox txtnf;
		protected System.Web.UI.WebControls.Label Label5;
		protected System.Web.UI.WebControls.Label Label6;
		protected System.Web.UI.WebControls.TextBox txtad;
		protected System.Web.UI.WebControls.Button btnsav;
		protected System.Web.UI.WebControls.Button btncan;
		protected System.Web.UI.WebControls.Label message;
		protected System.Web.UI.WebControls.TextBox txtlf;
		protected System.Web.UI.WebControls.Label Label7;
		protected System.Web.UI.WebControls.TextBox txtba;
		protected System.Web.UI.WebControls.Label Label8;
		protected System.Web.UI.WebControls.TextBox txtdp;
		protected System.Web.UI.WebControls.Label Label1;
	
		#region Web Form Designer generated code
		override protected void OnInit(EventArgs e)
		{
			//
			// CODEGEN: This call is required by the ASP.NET Web Form Designer.
			//
			InitializeComponent();
			base.OnInit(e);
		}
		
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{    
			this.btnsav.Click+=new EventHandler(this.btnsav_Click);
			this.btncan.Click +=new EventHandler(this.btncan_Click);
			this.Load += new EventHandler(this.Page_Load);

		}
		#endregion

		private void Page_Load(object sender, System.EventArgs e)
		{
		}
		
		private void btnsav_Click(object sender,EventArgs e)
		{
			string conString=ConfigurationManager.ConnectionStrings["n19"].ConnectionString;

			// The insert names no columns, so the values bind by table position and the six
			// parameters must stay in the account table's column order.
			string sqlString="insert into account values(@no,@nf,@lf,@ad,@ba,@dp)";

			SqlConnection conn=new SqlConnection(conString);

			SqlCommand cmd=new SqlCommand(sqlString,conn);

			conn.Open();
			// The connection is opened before the try, and every parse and the insert run inside
			// it. A bad entry such as "abc" in the number box makes int.Parse throw, but the
			// finally still closes the connection before the exception leaves the handler.
			try
			{
				cmd.Parameters.Add("@no",int.Parse(txtno.Text));
				cmd.Parameters.Add("@nf",txtnf.Text);
				cmd.Parameters.Add("@lf",txtlf.Text);
				cmd.Parameters.Add("@ad",txtad.Text);
				cmd.Parameters.Add("@ba",int.Parse(txtba.Text));
				cmd.Parameters.Add("@dp",DateTime.Parse(txtdp.Text));
				cmd.ExecuteNonQuery();
			}
			finally
			{
				conn.Close();
			}
			// This line is reached only when the insert returned without an exception; a failure
			// leaves the earlier message text in place.
			message.Text="Account open";
		}
		private void btncan_Click(object sender,EventArgs e)
		{
			// Resetting the text boxes does not touch the database.
			txtno.Text="";
			txtnf.Text="";
			txtlf.Text="";
			txtad.Text="";
			txtba.Text="";
			txtdp.Text="";
			message.Text="";
		}
	}
}
