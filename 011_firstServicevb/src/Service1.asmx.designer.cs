namespace firstService_vb {

	public partial class Service1 {
		#region Component Designer generated code
		//Required by the Web Services Designer
		private System.ComponentModel.IContainer components = null;

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent() {
		}
		#endregion
	}
}
