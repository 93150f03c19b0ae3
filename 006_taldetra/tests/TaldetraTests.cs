// 006_taldetra through the web host: open an account, then deposit and withdraw.
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.IO;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;
using Xunit;

namespace taldetra.Tests
{
	public class TaldetraTests
	{
		/// <summary>
		/// Next(100000, 999999) * 10 gives a multiple of 10 from 1,000,000 to 9,999,980, so the
		/// offsets 1 to 5 used below stay inside this run's own block of ten numbers.
		/// </summary>
		static readonly int Number = new Random().Next(100000, 999999) * 10;

		// Posts the page's form as a browser does, with its view state and event validation fields.
		static string Post(string page, string button, params string[] fields)
		{
			// The page is fetched with a GET first so that the POST can send back the hidden
			// fields the server issued for it.
			string url = "http://127.0.0.1:8080/taldetra/" + page;
			string html = new WebClient().DownloadString(url);
			// The button is posted under its own name, which is how the page knows which button
			// was clicked.
			var body = new List<string> { button + "=" + button };
			// Matches only hidden fields whose name starts with two underscores and whose id
			// follows the name directly, as in __VIEWSTATE, and does not find fields laid out any
			// other way.
			foreach (Match m in Regex.Matches(html, "name=\"(__\\w+)\" id=\"__\\w+\" value=\"([^\"]*)\""))
				body.Add(m.Groups[1].Value + "=" + Uri.EscapeDataString(m.Groups[2].Value));
			// Each field is written as "name=value" and split at the first '=', so a value may
			// itself contain '='. Only the value is escaped.
			foreach (string f in fields)
				body.Add(f.Substring(0, f.IndexOf('=')) + "=" + Uri.EscapeDataString(f.Substring(f.IndexOf('=') + 1)));
			var client = new WebClient();
			client.Headers[HttpRequestHeader.ContentType] = "application/x-www-form-urlencoded";
			return client.UploadString(url, string.Join("&", body));
		}

		/// <summary>
		/// Gives the text of the span with id message up to its first tag, or an empty string if
		/// there is no such span.
		/// </summary>
		static string Message(string html)
		{
			return Regex.Match(html, "<span id=\"message\">([^<]*)<").Groups[1].Value;
		}

		static object Query(string sql, int ano)
		{
			using (var cn = new SqlConnection("server=server;uid=sa;pwd=;database=n19"))
			{
				cn.Open();
				var cmd = new SqlCommand(sql, cn);
				cmd.Parameters.Add("@ano", ano);
				// ExecuteScalar gives the first column of the first row, or null if there are no
				// rows.
				return cmd.ExecuteScalar();
			}
		}

		static void OpenAccount(int ano, int balance)
		{
			// Fails the calling test unless the page answers Account open, so later steps can rely
			// on the account existing.
			Assert.Equal("Account open", Message(Post("WebForm1.aspx", "btnsav", "txtno=" + ano, "txtnf=Ann", "txtlf=Lee",
				"txtad=12 Hill Road", "txtba=" + balance, "txtdp=12/16/2026")));
		}

		static string Transact(int ano, int type, int amount)
		{
			// In these tests, type 1 is a deposit and type 2 is a withdrawal.
			return Message(Post("trans.aspx", "btnok", "txtno=" + ano, "ddltyp=" + type, "txtam=" + amount));
		}

		[Fact]
		public void OpenAccountStoresTheTypedAddress()
		{
			OpenAccount(Number + 1, 100);
			Assert.Equal("12 Hill Road", Query("select address from account where ano=@ano", Number + 1));
			// Cancel is posted with fields filled in. The reply must still show the Address label
			// but must not echo the typed value x.
			string cancelled = Post("WebForm1.aspx", "btncan", "txtno=1", "txtad=x");
			Assert.Contains("id=\"Label6\">Address<", cancelled);
			Assert.DoesNotContain("value=\"x\"", cancelled);
		}

		[Fact]
		public void DepositAddsAPositiveAmountAndLogsEveryTry()
		{
			OpenAccount(Number + 2, 100);
			Assert.Equal("Successfully Deposited", Transact(Number + 2, 1, 50));
			// A zero amount is refused but still logged as rejected, and the ordered status list
			// below checks this.
			Assert.Equal("Invalid amount", Transact(Number + 2, 1, 0));
			Assert.Equal(150, Query("select balance from account where ano=@ano", Number + 2));
			// The statuses are joined in tdate order, so this expects one accepted try followed by
			// one rejected try.
			Assert.Equal("accepted,rejected", Query("select string_agg(status, ',' order by tdate) from trans where ano=@ano", Number + 2));
			// Number + 4 was never opened, yet the refused try is still logged under it.
			Assert.Equal("Invalid account number", Transact(Number + 4, 1, 50));
			Assert.Equal("rejected", Query("select string_agg(status, ',' order by tdate) from trans where ano=@ano", Number + 4));
		}

		[Fact]
		public void WithdrawTakesOnlyLessThanTheBalance()
		{
			OpenAccount(Number + 3, 100);
			Assert.Equal("Successfully Withdrawn", Transact(Number + 3, 2, 30));
			// After the first withdrawal the balance is 100 - 30 = 70. A withdrawal of 70 is
			// refused, so only amounts strictly below the balance go through.
			Assert.Equal("Sorry insufficent Balance", Transact(Number + 3, 2, 70));
			Assert.Equal("Invalid amount", Transact(Number + 3, 2, -5));
			// Both refused withdrawals leave the balance at 70.
			Assert.Equal(70, Query("select balance from account where ano=@ano", Number + 3));
			Assert.Equal("accepted,rejected,rejected", Query("select string_agg(status, ',' order by tdate) from trans where ano=@ano", Number + 3));
			// For an account that was never opened, a withdrawal gets the insufficient balance
			// message, not Invalid account number.
			Assert.Equal("Sorry insufficent Balance", Transact(Number + 5, 2, 50));
		}

		[Fact]
		public void CancelClearsTheTransactionForm()
		{
			// No account is opened here, and the reply must not echo the posted 5 or 9.
			string html = Post("trans.aspx", "btncan", "txtno=5", "txtam=9");
			Assert.DoesNotContain("value=\"5\"", html);
			Assert.DoesNotContain("value=\"9\"", html);
		}
	}
}
