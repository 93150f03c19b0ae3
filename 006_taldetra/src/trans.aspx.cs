/*
 * Web form page that records a deposit or a withdrawal against an account. The OK handler branches
 * on the drop-down's value: 1 adds to the balance, and 2 first reads the balance and then
 * subtracts from it. Each branch sets a status of accepted or rejected and a message. Then, on the
 * same command and open connection, it inserts a row into the trans table describing the attempt.
 * Cancel clears the account number, the amount and the message.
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
	/// Summary description for trans.
	/// </summary>
	public class trans : System.Web.UI.Page
	{
		protected System.Web.UI.WebControls.HyperLink HyperLink1;
		protected System.Web.UI.WebControls.HyperLink HyperLink2;
		protected System.Web.UI.WebControls.HyperLink HyperLink3;
		protected System.Web.UI.WebControls.HyperLink HyperLink4;
		protected System.Web.UI.WebControls.Label Label2;
		protected System.Web.UI.WebControls.Label Label3;
		protected System.Web.UI.WebControls.TextBox txtno;
		protected System.Web.UI.WebControls.Label Label4;
		protected System.Web.UI.WebControls.Label Label5;
		protected System.Web.UI.WebControls.Button btncan;
		protected System.Web.UI.WebControls.Label message;
		protected System.Web.UI.WebControls.TextBox txtam;
		protected System.Web.UI.WebControls.Button btnok;
		protected System.Web.UI.WebControls.DropDownList ddltyp;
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
			this.btnok.Click +=new EventHandler(this.btnok_Click);
			this.btncan.Click +=new EventHandler(this.btncan_Click);
			this.Load += new EventHandler(this.Page_Load);
		}
		#endregion
		
		private void Page_Load(object sender, System.EventArgs e)
		{
		}
		private void btnok_Click(object sender,EventArgs e)
		{
			string sqlString,status;
			status="";
			string conString=ConfigurationManager.ConnectionStrings["n19"].ConnectionString;
			SqlConnection con=new SqlConnection(conString);
			SqlCommand cmd=new SqlCommand();
			cmd.Connection=con;
			try
			{
				// The drop-down's value selects the operation, while its display text is what gets
				// stored as the type in the log row.
				if(int.Parse(ddltyp.SelectedValue)==1)
				{
					int am=int.Parse(txtam.Text);
					con.Open();
					if(am>0)
					{
						status="accepted";
						sqlString="update account set balance=balance + @am where ano=@ano";
						cmd.CommandText=sqlString;
						cmd.Parameters.Add("@am",am);
						cmd.Parameters.Add("@ano",int.Parse(txtno.Text));
						// ExecuteNonQuery returns the number of updated rows, so 0 means no
						// account has that number, and the status already set to accepted is
						// overwritten.
						if(cmd.ExecuteNonQuery()>0)
							message.Text="Successfully Deposited";
						else
						{
							status="rejected";
							message.Text="Invalid account number";
						}
					}
					else
					{
						status="rejected";
						message.Text="Invalid amount";
					}
				}
				else if(int.Parse(ddltyp.SelectedValue)==2)
				{
					sqlString="select balance from account where ano=@ano";
					cmd.CommandText=sqlString;
					cmd.Parameters.Add("@ano",int.Parse(txtno.Text));
					con.Open();
					// ExecuteScalar yields null when no account matches, and Convert.ToInt32 turns
					// that into 0, so an unknown account falls into the insufficient-balance
					// branch.
					int bal=Convert.ToInt32(cmd.ExecuteScalar());
					int am=int.Parse(txtam.Text);
					if(am<=0)
					{
						status="rejected";
						message.Text="Invalid amount";
					}
					else if(bal>am)
					{
						// The balance check is strict: with a balance of 500, withdrawing 500 is
						// rejected and withdrawing 499 is accepted.
						status="accepted";
						sqlString="update account set balance=balance - @am where ano=@ano";
								// Clearing first drops the @ano parameter left from the balance
								// query, so it is not added a second time.
								cmd.Parameters.Clear();
						cmd.CommandText=sqlString;
						cmd.Parameters.Add("@am",int.Parse(txtam.Text));
						cmd.Parameters.Add("@ano",int.Parse(txtno.Text));
						cmd.ExecuteNonQuery();

						message.Text="Successfully Withdrawn";
					}
					else
					{
						status="rejected";
						message.Text="Sorry insufficent Balance";

					}
				}

				sqlString="insert into trans values(@no,@ty,@td,@ta,@st)";
				// This runs after both branches, so rejected attempts are logged too, with status
				// holding the outcome. The earlier parameters are cleared so the five log
				// parameters start fresh, and the amount is parsed again from its text box.
				cmd.Parameters.Clear();
				cmd.CommandText=sqlString;
				cmd.Parameters.Add("@no",int.Parse(txtno.Text));
				cmd.Parameters.Add("@ty",ddltyp.SelectedItem.Text);
				cmd.Parameters.Add("@td",DateTime.Now);
				cmd.Parameters.Add("@ta",int.Parse(txtam.Text));
				cmd.Parameters.Add("@st",status);
				cmd.ExecuteNonQuery();
			}
			finally
			{
				con.Close();
			}

		} 
		
		private void btncan_Click(object sender,EventArgs e)
		{
			// Clearing the form does not touch the database.
			txtno.Text="";
			txtam.Text="";
			message.Text="";
		}
	}
}
