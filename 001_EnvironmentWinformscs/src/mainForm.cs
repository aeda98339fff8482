/*
 * Shows facts about the running machine in a window with a two-column list. Each of the three
 * buttons clears the shared list and refills it with name/value rows: environment properties,
 * logical drive roots, or a few special folder paths. The handlers run on the UI thread and show a
 * wait cursor while they refill the list. Main starts the message loop with a single instance of
 * the form.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace Environment_Winforms_cs
{
	public class mainForm : System.Windows.Forms.Form
	{
		private System.Windows.Forms.Button getEnvironment;
		private System.Windows.Forms.Button getDrives;
		private System.Windows.Forms.Button getSpecialFolders;
		/// <summary>
		/// Shared output for all three handlers; each one clears it before adding rows, so results
		/// never pile up across clicks.
		/// </summary>
		private System.Windows.Forms.ListView EnvironmentListView;
		private System.Windows.Forms.ColumnHeader columnHeader1;
		private System.Windows.Forms.ColumnHeader columnHeader2;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public mainForm()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// disposing is true only on an explicit Dispose call, not from the finalizer, so the
			// managed components are released only in that case.
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.getEnvironment = new System.Windows.Forms.Button();
			this.getDrives = new System.Windows.Forms.Button();
			this.getSpecialFolders = new System.Windows.Forms.Button();
			this.EnvironmentListView = new System.Windows.Forms.ListView();
			this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
			this.SuspendLayout();
			// 
			// getEnvironment
			// 
			this.getEnvironment.Location = new System.Drawing.Point(16, 12);
			this.getEnvironment.Name = "getEnvironment";
			this.getEnvironment.Size = new System.Drawing.Size(160, 23);
			this.getEnvironment.TabIndex = 0;
			this.getEnvironment.Text = "Get My Environment";
			this.getEnvironment.Click += new System.EventHandler(this.getEnvironment_Click);
			// 
			// getDrives
			// 
			this.getDrives.Location = new System.Drawing.Point(16, 48);
			this.getDrives.Name = "getDrives";
			this.getDrives.Size = new System.Drawing.Size(160, 23);
			this.getDrives.TabIndex = 1;
			this.getDrives.Text = "Get Logical Drives";
			this.getDrives.Click += new System.EventHandler(this.getDrives_Click);
			// 
			// getSpecialFolders
			// 
			this.getSpecialFolders.Location = new System.Drawing.Point(16, 88);
			this.getSpecialFolders.Name = "getSpecialFolders";
			this.getSpecialFolders.Size = new System.Drawing.Size(160, 23);
			this.getSpecialFolders.TabIndex = 2;
			this.getSpecialFolders.Text = "Get Special Folders";
			this.getSpecialFolders.Click += new System.EventHandler(this.getSpecialFolders_Click);
			// 
			// EnvironmentListView
			// 
			this.EnvironmentListView.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right));
			this.EnvironmentListView.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
																									this.columnHeader1,
																									this.columnHeader2});
			this.EnvironmentListView.Location = new System.Drawing.Point(192, 8);
			this.EnvironmentListView.Name = "EnvironmentListView";
			this.EnvironmentListView.Size = new System.Drawing.Size(356, 284);
			this.EnvironmentListView.TabIndex = 3;
			this.EnvironmentListView.View = System.Windows.Forms.View.Details;
			// 
			// columnHeader1
			// 
			this.columnHeader1.Text = "Name";
			this.columnHeader1.Width = 150;
			// 
			// columnHeader2
			// 
			this.columnHeader2.Text = "Description";
			this.columnHeader2.Width = 200;
			// 
			// mainForm
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(6, 16);
			this.ClientSize = new System.Drawing.Size(560, 301);
			this.Controls.AddRange(new System.Windows.Forms.Control[] {this.EnvironmentListView,
																		  this.getSpecialFolders,
																		  this.getDrives,
																		  this.getEnvironment});
			this.Font = new System.Drawing.Font("Tahoma", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.Name = "mainForm";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Environment Settings";
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// The main entry point for the application.
		/// </summary>
		[STAThread]
		static void Main() 
		{
			// Run blocks until the form closes; Windows Forms needs the STAThread attribute on
			// this thread.
			Application.Run(new mainForm());
		}

		#region Event Handlers

		private void getEnvironment_Click(object sender, System.EventArgs e)
		{
			Cursor = Cursors.WaitCursor;
			EnvironmentListView.Items.Clear();
			// Text fills the first column ("Name"), and the added subitem fills the second
			// ("Description").
			ListViewItem lv = new ListViewItem();
			lv.Text = "Current Directory";
			lv.SubItems.Add(System.Environment.CurrentDirectory);
			EnvironmentListView.Items.Add(lv);
			lv = new ListViewItem();
			lv.Text = "Machine Name";
			lv.SubItems.Add(System.Environment.MachineName);
			EnvironmentListView.Items.Add(lv);
			lv = new ListViewItem();
			lv.Text = "OS Version";
			lv.SubItems.Add(System.Environment.OSVersion.ToString());
			EnvironmentListView.Items.Add(lv);
			lv = new ListViewItem();
			lv.Text = "System Directory";
			lv.SubItems.Add(System.Environment.SystemDirectory);
			EnvironmentListView.Items.Add(lv);
			lv = new ListViewItem();
			lv.Text = "Ticks since last shutdown";
			// TickCount counts milliseconds since the system started; it is a 32-bit int, so it
			// wraps to a negative value after about 24.9 days.
			lv.SubItems.Add(System.Environment.TickCount.ToString());
			EnvironmentListView.Items.Add(lv);
			lv = new ListViewItem();
			lv.Text = "User Domain Name";
			lv.SubItems.Add(System.Environment.UserDomainName);
			EnvironmentListView.Items.Add(lv);
			lv = new ListViewItem();
			lv.Text = "User Name";
			lv.SubItems.Add(System.Environment.UserName);
			EnvironmentListView.Items.Add(lv);
			Cursor = Cursors.Default;
		
		}

		private void getDrives_Click(object sender, System.EventArgs e)
		{
			Cursor = Cursors.WaitCursor;
			EnvironmentListView.Items.Clear();
			ListViewItem lv;
			// Yields root names such as "C:\"; every row gets the same label, so only the second
			// column tells the drives apart.
			string[] DriveNames = System.Environment.GetLogicalDrives();
			foreach(string drive in DriveNames)
			{
				lv = new ListViewItem();
				lv.Text = "Drive Letter";
				lv.SubItems.Add(drive);
				EnvironmentListView.Items.Add(lv);
			}
			Cursor = Cursors.Default;
		}

		private void getSpecialFolders_Click(object sender, System.EventArgs e)
		{
			Cursor = Cursors.WaitCursor;
			EnvironmentListView.Items.Clear();
			// Items.Add(string) returns the new item, so chaining SubItems.Add puts the folder
			// path into the second column.
			EnvironmentListView.Items.Add("Program Files").SubItems.Add(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFiles));
			EnvironmentListView.Items.Add("Application Data").SubItems.Add(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData));
			EnvironmentListView.Items.Add("Personal Folder").SubItems.Add(System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal));
			EnvironmentListView.Items.Add("Local Application Data").SubItems.Add(System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData));
			Cursor = Cursors.Default;
		}

		#endregion

	}
}
