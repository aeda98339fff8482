Partial Class mainForm

#Region " Windows Form Generated Code "

	' ****  Window/Form Controls  ****
	Friend WithEvents GetEnvironment As System.Windows.Forms.Button
	Friend WithEvents EnvironmentListView As System.Windows.Forms.ListView
	Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
	Friend WithEvents GetDrives As System.Windows.Forms.Button
	Friend WithEvents GetSpecialFolders As System.Windows.Forms.Button

	' ****  Required designer variable  ****
	Private components As System.ComponentModel.IContainer

	'-------------------------------------------------------------------
	' Dispose
	'    Overridden method that Cleans up the resources used
	'    by the Form.
	'-------------------------------------------------------------------
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)

	End Sub		 'Dispose

	'-------------------------------------------------------------------
	' InitializeComponent
	'    This routine establishes the initial state of the GUI 
	'    (Window) for WinForms.  It also sets property values for the
	'    Form and adds the Form's controls.
	'-------------------------------------------------------------------
	Private Sub InitializeComponent()

		' ****  Initialize all the Window/Form controls  ****
		Me.GetEnvironment = New System.Windows.Forms.Button()
		Me.EnvironmentListView = New System.Windows.Forms.ListView()
		Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
		Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
		Me.GetDrives = New System.Windows.Forms.Button()
		Me.GetSpecialFolders = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		'
		' GetEnvironment
		'
		Me.GetEnvironment.Location = New System.Drawing.Point(8, 20)
		Me.GetEnvironment.Name = "GetEnvironment"
		Me.GetEnvironment.Size = New System.Drawing.Size(172, 32)
		Me.GetEnvironment.TabIndex = 0
		Me.GetEnvironment.Text = "Get My Environment"
		'
		' EnvironmentListView
		'
		Me.EnvironmentListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
							Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.EnvironmentListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
		Me.EnvironmentListView.Location = New System.Drawing.Point(192, 20)
		Me.EnvironmentListView.Name = "EnvironmentListView"
		Me.EnvironmentListView.Size = New System.Drawing.Size(396, 284)
		Me.EnvironmentListView.TabIndex = 1
		Me.EnvironmentListView.View = System.Windows.Forms.View.Details
		'
		' ColumnHeader1
		'
		Me.ColumnHeader1.Text = "Name"
		Me.ColumnHeader1.Width = 150
		'
		' ColumnHeader2
		'
		Me.ColumnHeader2.Text = "Description"
		Me.ColumnHeader2.Width = 200
		'
		' GetDrives
		'
		Me.GetDrives.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, _
			System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GetDrives.Location = New System.Drawing.Point(8, 68)
		Me.GetDrives.Name = "GetDrives"
		Me.GetDrives.Size = New System.Drawing.Size(172, 32)
		Me.GetDrives.TabIndex = 2
		Me.GetDrives.Text = "Get Logical Drives"
		'
		' GetSpecialFolders
		'
		Me.GetSpecialFolders.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, _
			System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GetSpecialFolders.Location = New System.Drawing.Point(8, 116)
		Me.GetSpecialFolders.Name = "GetSpecialFolders"
		Me.GetSpecialFolders.Size = New System.Drawing.Size(172, 32)
		Me.GetSpecialFolders.TabIndex = 3
		Me.GetSpecialFolders.Text = "Get Special Folders"
		'
		' mainForm
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
		Me.ClientSize = New System.Drawing.Size(600, 321)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GetSpecialFolders, Me.GetDrives, Me.EnvironmentListView, Me.GetEnvironment})
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, _
			CType(0, Byte))
		Me.Name = "mainForm"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Environment Application"
		Me.ResumeLayout(False)

	End Sub			 'InitializeComponent

#End Region

End Class	' mainForm
