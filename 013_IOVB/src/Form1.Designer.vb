Partial Public Class Form1

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.Container

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Friend WithEvents WriteToFile As System.Windows.Forms.Button
	Friend WithEvents ListFiles As System.Windows.Forms.Button
	Friend WithEvents ListFolders As System.Windows.Forms.Button
	Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
	Private Sub InitializeComponent()
		Me.ListFolders = New System.Windows.Forms.Button
		Me.ListFiles = New System.Windows.Forms.Button
		Me.WriteToFile = New System.Windows.Forms.Button
		Me.ReadFromFile = New System.Windows.Forms.Button
		Me.ListBox1 = New System.Windows.Forms.ListBox
		Me.SuspendLayout()
		'
		'ListFolders
		'
		Me.ListFolders.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ListFolders.Location = New System.Drawing.Point(20, 12)
		Me.ListFolders.Name = "ListFolders"
		Me.ListFolders.Size = New System.Drawing.Size(132, 23)
		Me.ListFolders.TabIndex = 1
		Me.ListFolders.Text = "List Folders"
		'
		'ListFiles
		'
		Me.ListFiles.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ListFiles.Location = New System.Drawing.Point(20, 48)
		Me.ListFiles.Name = "ListFiles"
		Me.ListFiles.Size = New System.Drawing.Size(132, 23)
		Me.ListFiles.TabIndex = 2
		Me.ListFiles.Text = "List Files"
		'
		'WriteToFile
		'
		Me.WriteToFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.WriteToFile.Location = New System.Drawing.Point(20, 84)
		Me.WriteToFile.Name = "WriteToFile"
		Me.WriteToFile.Size = New System.Drawing.Size(132, 23)
		Me.WriteToFile.TabIndex = 3
		Me.WriteToFile.Text = "Write ListBox to File"
		'
		'ReadFromFile
		'
		Me.ReadFromFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ReadFromFile.Location = New System.Drawing.Point(20, 120)
		Me.ReadFromFile.Name = "ReadFromFile"
		Me.ReadFromFile.Size = New System.Drawing.Size(132, 23)
		Me.ReadFromFile.TabIndex = 4
		Me.ReadFromFile.Text = "Load ListBox from File"
		'
		'ListBox1
		'
		Me.ListBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
		   Or System.Windows.Forms.AnchorStyles.Left) _
		   Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ListBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ListBox1.Location = New System.Drawing.Point(168, 8)
		Me.ListBox1.Name = "ListBox1"
		Me.ListBox1.Size = New System.Drawing.Size(304, 197)
		Me.ListBox1.TabIndex = 5
		'
		'Form1
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(480, 217)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ListBox1, Me.ReadFromFile, Me.WriteToFile, Me.ListFiles, Me.ListFolders})
		Me.Name = "Form1"
		Me.Text = "Using System.IO Namespace"
		Me.ResumeLayout(False)

	End Sub

	Friend WithEvents ReadFromFile As System.Windows.Forms.Button
End Class
