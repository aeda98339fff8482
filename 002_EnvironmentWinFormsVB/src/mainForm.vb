Imports System
Imports System.Diagnostics
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
'''		This Windows Form shows the wealth of information the
'''		Environment Class provides. In particular, the
'''		Environment Class provides information describing the
'''		current state of Common Language Runtime (CLR), and the
'''		environment in which it is running.  This includes
'''		information regarding the current machine, operating
'''		system, Runtime version, and other items.
''' </summary>
Public Class mainForm
	Inherits System.Windows.Forms.Form

	'-------------------------------------------------------------------
	' DefaultConstructor
	'	Instructs the system to execute the routine InitializeComponent
	'	that the system has established for generating Windows Forms.
	'-------------------------------------------------------------------
	Public Sub New()
		' InitializeComponent assigns the WithEvents fields, and only then do the Handles
		' clauses attach the button click handlers, so it must run here before the form is
		' shown.
		MyBase.New()
		InitializeComponent()
	End Sub

	'-------------------------------------------------------------------
	' Main
	'	Entry point into the Windows Application that instructs the
	'	system to provide management to allow the Windows Form
	'	window to receive and process user interaction.
	'-------------------------------------------------------------------
	Shared Sub Main()

		' ****  Execute the application for the window  ****
		System.Windows.Forms.Application.Run(New mainForm())

	End Sub			 'Main

#Region " Window/Form control event handlers "

	'-------------------------------------------------------------------
	' GetEnvironment_Click
	'	Triggered by the Click event of the GetEnvironment
	'	control.
	'
	' SYNTAX:	Private Sub GetEnvironment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
	'
	' PARAMETERS: 
	'		sender - Identifies which particular object that fired the event.
	'		e - Provides the event handler with the event data.
	'------------------------------------------------------------------
	Private Sub GetEnvironment_Click(ByVal sender As System.Object, _
											   ByVal e As System.EventArgs) Handles GetEnvironment.Click

		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

		' Clearing first makes each click replace the rows instead of appending to those from
		' an earlier click.
		With EnvironmentListView
			' ****  Clear previous contents  ****
			.Items.Clear()

			Dim item As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
			With item
				.Text = "Current Directory"
				' SubItems(0) is the item's own Text, so the first added subitem fills the
				' second column, "Description".
				.SubItems.Add(System.Environment.CurrentDirectory)
			End With
			.Items.Add(item)

			' Each row needs a new ListViewItem, because adding an item that already belongs
			' to a ListView throws. That is why the variable gets a fresh instance instead of
			' being reused.
			item = New System.Windows.Forms.ListViewItem
			With item
				.Text = "Machine Name"
				.SubItems.Add(System.Environment.MachineName)
			End With
			.Items.Add(item)


			item = New System.Windows.Forms.ListViewItem
			With item
				.Text = "OS Version"
				.SubItems.Add(System.Environment.OSVersion.ToString())
			End With
			.Items.Add(item)

			item = New System.Windows.Forms.ListViewItem
			With item
				.Text = "System Directory"
				.SubItems.Add(System.Environment.SystemDirectory)
			End With
			.Items.Add(item)

			item = New System.Windows.Forms.ListViewItem
			With item
				.Text = "Ticks since last shutdown"
				' TickCount counts milliseconds since the system started and is held in a
				' signed 32-bit Integer, so after about 24.9 days it turns negative. Passing
				' it to SubItems.Add relies on implicit Integer-to-String conversion, which
				' Option Strict On would reject.
				.SubItems.Add(System.Environment.TickCount)
			End With
			.Items.Add(item)

			item = New System.Windows.Forms.ListViewItem
			With item
				.Text = "User Domain Name"
				.SubItems.Add(System.Environment.UserDomainName)
			End With
			.Items.Add(item)

			item = New System.Windows.Forms.ListViewItem
			With item
				.Text = "User Name"
				.SubItems.Add(System.Environment.UserName)
			End With
			.Items.Add(item)

			item = New System.Windows.Forms.ListViewItem
			With item
				.Text = "CLR Version"
				.SubItems.Add(System.Environment.Version.ToString())
			End With
			.Items.Add(item)

		End With

		Me.Cursor = System.Windows.Forms.Cursors.Default

	End Sub		 'GetEnvironment_Click

	'-------------------------------------------------------------------
	' GetDrives_Click
	'	Triggered by the Click event of the GetDrives Button.
	'
	' SYNTAX:	Private Sub GetDrives_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
	'
	' PARAMETERS: 
	'		sender - Identifies which particular object that fired the event.
	'		e - Provides the event handler with the event data.
	'------------------------------------------------------------------
	Private Sub GetDrives_Click(ByVal sender As System.Object, _
												  ByVal e As System.EventArgs) Handles GetDrives.Click

		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

		' ****  Clear the previous contents  ****
		EnvironmentListView.Items.Clear()

		' Each entry is a drive root such as "C:\", giving one row per drive. With no drives
		' the list stays empty after the clear above.
		Dim drives As String() = System.Environment.GetLogicalDrives()
		Dim strLetter As String
		For Each strLetter In drives
			' ****  Make static reference to EnvironmentListView  ****
			With EnvironmentListView

				Dim item As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
				With item
					.Text = "Drive Letter"
					.SubItems.Add(strLetter)
				End With
				.Items.Add(item)

			End With	' EnvironmentListView
		Next

		Me.Cursor = System.Windows.Forms.Cursors.Default

	End Sub		 'GetDrives_Click

	'-------------------------------------------------------------------
	' GetSpecialFolders_Click
	'	Triggered by the Click event of the GetSpecialFolders Button.
	'
	' SYNTAX:	Private Sub GetSpecialFolders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
	'
	' PARAMETERS: 
	'		sender - Identifies which particular object that fired the event.
	'		e - Provides the event handler with the event data.
	'------------------------------------------------------------------
	Private Sub GetSpecialFolders_Click(ByVal sender As System.Object, _
														 ByVal e As System.EventArgs) Handles GetSpecialFolders.Click

		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

		With EnvironmentListView.Items
			Dim item As System.Windows.Forms.ListViewItem
			.Clear()

			' Items.Add with a string returns the new item with that text in the first column,
			' and its SubItems.Add then fills the second column.
			item = .Add("Program Files Folder")
			item.SubItems.Add(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFiles))

			item = .Add("Application Data")
			item.SubItems.Add(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData))

			item = .Add("Personal Folder")
			item.SubItems.Add(System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal))

			item = .Add("Local Application Data Folder")
			item.SubItems.Add(System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData))

		End With

		Me.Cursor = System.Windows.Forms.Cursors.Default

	End Sub		 'GetSpecialFolders_Click

#End Region

End Class	' mainForm
