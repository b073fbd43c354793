/*
 * Application class that only builds an empty component container when constructed; every
 * application and session event handler is empty, so nothing here reads or alters request or
 * session state.
 */
using System;
using System.ComponentModel;
using System.Web;
using System.Web.SessionState;

namespace WebPageSamples {
	public class Global : System.Web.HttpApplication {
		private System.ComponentModel.IContainer components;

		/// <summary>
		/// InitializeComponent runs in the constructor, so components is set before any event
		/// handler can fire.
		/// </summary>
		public Global() => InitializeComponent();

		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent() {
			this.components = new System.ComponentModel.Container();
		}

		public void Application_Start(Object sender, EventArgs e) { }

		public void Session_Start(Object sender, EventArgs e) { }

		public void Application_BeginRequest(Object sender, EventArgs e) { }

		public void Application_AuthenticateRequest(Object sender, EventArgs e) { }

		public void Application_Error(Object sender, EventArgs e) { }

		public void Session_End(Object sender, EventArgs e) { }

		public void Application_End(Object sender, EventArgs e) { }
	}
}
