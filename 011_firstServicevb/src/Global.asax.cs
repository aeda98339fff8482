/*
 * Wires up the ASP.NET application and session lifecycle events. Every handler body is empty, so
 * start-up, requests, authentication, errors and shutdown all keep the framework's default
 * behaviour.
 */
namespace firstService_vb {
	using System;
	using System.Web;
	using System.Web.SessionState;

	public partial class Global : System.Web.HttpApplication {
		public Global() {
			InitializeComponent();
		}
		
		public void Application_Start(Object sender, EventArgs e) {
		}
	
		public void Session_Start(Object sender, EventArgs e) {
		}

		public void Application_BeginRequest(Object sender, EventArgs e) {
		}

		public void Application_AuthenticateRequest(Object sender, EventArgs e) {
		}

		/// <summary>
		/// Unhandled request exceptions are raised here and left to the default error handling.
		/// </summary>
		public void Application_Error(Object sender, EventArgs e) {
		}

		public void Session_End(Object sender, EventArgs e) {
		}

		public void Application_End(Object sender, EventArgs e) {
		}
	}
}
