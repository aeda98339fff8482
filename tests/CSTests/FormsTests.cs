/*
 * Drives two programs in-process: a Windows Forms form, whose buttons are clicked through its
 * private fields and whose list view is read back as label and value pairs, and a console program
 * loaded by assembly name and run with redirected console input and output inside a temporary
 * current directory. Parallel test runs are turned off for the whole assembly, because the console
 * test changes process-wide state: the current directory and the console streams.
 */
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

public class EnvironmentWinformsTests
{
	/// <summary>
	/// Reads a private instance field by reflection; a name that matches no field gives a null
	/// FieldInfo, so the call throws instead of returning a default.
	/// </summary>
	static T Field<T>(object o, string name) =>
		(T)o.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(o);

	static string[][] Click(string button, int times = 1)
	{
		using (var form = new Environment_Winforms_cs.mainForm())
		{
			form.Show();
			for (int i = 0; i < times; i++) Field<Button>(form, button).PerformClick();
			var list = Field<ListView>(form, "EnvironmentListView");
			// Each row becomes its item text and the text of its second column.
			return list.Items.Cast<ListViewItem>().Select(it => new[] { it.Text, it.SubItems[1].Text }).ToArray();
		}
	}

	[Fact]
	public void GetMyEnvironmentFillsSevenRowsAndASecondClickReplacesThem()
	{
		// Clicking twice and still expecting exactly seven rows shows that the second click clears
		// the list before refilling it.
		var rows = Click("getEnvironment", 2);
		Assert.Equal(new[] { "Current Directory", "Machine Name", "OS Version", "System Directory",
			"Ticks since last shutdown", "User Domain Name", "User Name" }, rows.Select(r => r[0]));
		Assert.Equal(Environment.CurrentDirectory, rows[0][1]);
		Assert.Equal(Environment.UserName, rows[6][1]);
	}

	[Fact]
	public void GetLogicalDrivesGivesARowPerDrive()
	{
		var rows = Click("getDrives");
		Assert.Equal(Environment.GetLogicalDrives(), rows.Select(r => r[1]));
		Assert.All(rows, r => Assert.Equal("Drive Letter", r[0]));
	}

	[Fact]
	public void GetSpecialFoldersGivesFourRows()
	{
		var rows = Click("getSpecialFolders");
		Assert.Equal(new[] { "Program Files", "Application Data", "Personal Folder", "Local Application Data" }, rows.Select(r => r[0]));
		Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.Personal), rows[2][1]);
	}
}

public class FileAttributeListerTests
{
	[Fact]
	public void ListsEachFileOfCWithItsAttributesThenWaitsForEnter()
	{
		string old = Environment.CurrentDirectory, dir = Path.Combine(Path.GetTempPath(), "lister" + Guid.NewGuid().ToString("N"));
		TextWriter oldOut = Console.Out; TextReader oldIn = Console.In;
		// The program is expected to list a folder named C:\ found from the current directory, so
		// one is made under dir, with b.txt made read-only to give a second attribute.
		Directory.CreateDirectory(Path.Combine(dir, @"C:\"));
		File.WriteAllText(Path.Combine(dir, @"C:\", "a.txt"), "a");
		File.WriteAllText(Path.Combine(dir, @"C:\", "b.txt"), "b");
		File.SetAttributes(Path.Combine(dir, @"C:\", "b.txt"), FileAttributes.ReadOnly);
		var output = new StringWriter();
		var input = new StringReader("\n");
		try
		{
			Environment.CurrentDirectory = dir;
			Console.SetOut(output); Console.SetIn(input);
			Assembly.Load("Day9Exercise2VB").EntryPoint.Invoke(null, new object[] { new string[0] });
		}
		finally
		{
			Console.SetOut(oldOut); Console.SetIn(oldIn); Environment.CurrentDirectory = old;
			File.SetAttributes(Path.Combine(dir, @"C:\", "b.txt"), FileAttributes.Normal);
			Directory.Delete(dir, true);
		}
		// The lines are sorted, so the asserts below check only which lines appear, not their
		// order.
		var lines = output.ToString().Split(new[] { Environment.NewLine }, StringSplitOptions.None).OrderBy(l => l).ToArray();
		Assert.Contains(@"C:\/a.txt", lines);
		Assert.Contains(@"C:\/b.txt", lines);
		Assert.Contains("Normal", lines);
		Assert.Contains("ReadOnly", lines);
		Assert.Equal(2, lines.Count(l => l == "********************"));
		Assert.EndsWith("Press any key to continue", output.ToString());
		// Peek gives -1 once the single newline has been consumed, which shows the program read
		// its Enter.
		Assert.Equal(-1, input.Peek());
	}
}
