using System;

namespace SecurePhoneList
{
    /// <summary>
    /// Application class whose handlers ASP.NET binds by name to site-wide startup, session,
    /// request, error and shutdown events.
    /// </summary>
    public class Global : System.Web.HttpApplication
    {
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// The component container is built once for each application instance, so its handlers
        /// always run with a non-null container.
        /// </summary>
        public Global()
        {
            InitializeComponent();
        }

        [System.Diagnostics.DebuggerStepThrough]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
        }

        public void Application_Start(
            Object sender,
            EventArgs e)
        {
            // Code that runs on application startup.
        }

        /// <summary>
        /// Fires once for each new session, before that session's first page handler.
        /// </summary>
        public void Session_Start(
            Object sender,
            EventArgs e)
        {
            // Code that runs when a new session is started.
        }

        public void Application_BeginRequest(
            Object sender,
            EventArgs e)
        {
            // Code that runs at the beginning of each request.
        }

        public void Application_AuthenticateRequest(
            Object sender,
            EventArgs e)
        {
            // Code that runs to authenticate users.
        }

        public void Application_Error(
            Object sender,
            EventArgs e)
        {
            // Code that runs when an error occurs.
        }

        /// <summary>
        /// Fires only where session state raises end events.
        /// </summary>
        public void Session_End(
            Object sender,
            EventArgs e)
        {
            // Code that runs when a session ends.
        }

        public void Application_End(
            Object sender,
            EventArgs e)
        {
            // Code that runs at application shutdown.
        }
    }
}
