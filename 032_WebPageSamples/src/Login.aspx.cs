using System;
using System.Web.UI.WebControls;

namespace WebPageSamples {
	/// <summary>
	/// Log-in page: keeps the member ID and password in the session, where the members page
	/// checks them, and goes on to that page.
	/// </summary>
	public class Login : System.Web.UI.Page {
		protected TextBox MemberID;
		protected TextBox Password;
		protected Button LogIn;

		public Login() {
			Init += new EventHandler(Page_Init);
		}

		private void Page_Init(object sender, EventArgs e) {
			LogIn.Click += new EventHandler(LogIn_Click);
		}

		private void LogIn_Click(object sender, EventArgs e) {
			Session["MemberID"] = MemberID.Text;
			Session["Password"] = Password.Text;
			Response.Redirect("ASPNETMenu.aspx");
		}
	}
}
