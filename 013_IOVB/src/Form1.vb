Imports System.IO

Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	Private Sub ListFolders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListFolders.Click
		' This application lists the directories in your Program Files folder
		ListBox1.Items.Clear()
		Dim MyFolders() As String = IO.Directory.GetDirectories(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles))
		For Each SomeFolder As String In MyFolders
			ListBox1.Items.Add(SomeFolder)
		Next
	End Sub

	Private Sub ListFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListFiles.Click
		' This application lists your files from the My Documents Folder
		' Set first to zero (clean up list box)
		ListBox1.Items.Clear()
		' Only files directly in the folder are listed, not those in subfolders.
		Dim MyFiles() As String = IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.Personal))
		For Each SomeFile As String In MyFiles
			ListBox1.Items.Add(SomeFile)
		Next
	End Sub

	Private Sub WriteToFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WriteToFile.Click
		' This takes the items in your listboxes and writes them to a file
		Dim newfile As New IO.StreamWriter("C:\List.txt")
		Dim Temp As String
		For Each Temp In ListBox1.Items
			newfile.WriteLine(Temp)
		Next
		' Close flushes the buffered lines; without it the file can be left empty.
		newfile.Close()
	End Sub

	Private Sub ReadFromFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReadFromFile.Click
		ListBox1.Items.Clear()
		' Before the first Write there is no file, and so nothing to load.
		If Not IO.File.Exists("C:\List.txt") Then Exit Sub
		Dim newfile As New IO.StreamReader("C:\List.txt")
		' Peek returns -1 only at end of stream, so every remaining line, including blank
		' ones, becomes an item.
		While newfile.Peek <> -1
			ListBox1.Items.Add(newfile.ReadLine)
		End While
		newfile.Close()
	End Sub

End Class
