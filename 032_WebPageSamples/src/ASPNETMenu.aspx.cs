/*
 * Guards a members page by checking the member ID and password in session state on each load. The
 * request goes on only when they match one of two known IDs and that ID's password in appSettings.
 * Otherwise the response redirects: an empty value leads to one page, a mismatch to another.
 */
using System;
using System.Web;
using System.Web.Configuration;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;

namespace WebPageSamples {
	/// <summary>
	/// Members page.  It checks to see if they have logged in.
	/// </summary>
	public class ASPNETMenu : System.Web.UI.Page {
		public ASPNETMenu() {
			Init += new EventHandler(Page_Init);
			Load += new EventHandler(Page_Load);
		}

		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent() {
		}

		private void Page_Init(object sender, EventArgs e) {
			InitializeComponent();

		}

		private void Page_Load(object sender, System.EventArgs e) {
			// Convert.ToString turns a missing session entry (null) into an empty string, so the
			// empty check below also catches a session that never logged in.
			string memberID = Convert.ToString(Session["MemberID"]);
			string password = Convert.ToString(Session["Password"]);
			if (memberID == "" || password == "") {
				Response.Redirect("NotLoggedIn.htm");
			} else if (memberID == "jdoe" && password == WebConfigurationManager.AppSettings["jdoe"]) {
				// Normal processing
			} else if (memberID == "msmith" && password == WebConfigurationManager.AppSettings["msmith"]) {
				// Normal processing
			} else {
				Response.Redirect("BadMemberIDPassword.htm");
			}
		}
	}
}
