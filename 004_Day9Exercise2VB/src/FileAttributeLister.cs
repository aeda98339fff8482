using System;
using System.IO;


namespace Day_9_Exercise_2_VB
{
	class FileAttributeLister
	{
		[STAThread]
		public static void Main(string[] args)
		{
			
			string[] resource = System.IO.Directory.GetFiles(@"C:\");
			string[] array = resource;
			for (int i = 0; i < array.Length; i += 1)
			{
				string f = array[i];
				Console.WriteLine(f);

				// GetAttributes returns a flags enum, so combined attributes print as a
				// comma-separated list like "ReadOnly, Hidden".
				Console.WriteLine(File.GetAttributes(f));
				Console.WriteLine("********************");
			}
			Console.Write("Press any key to continue");
			// ReadLine waits for Enter, not any key, so the window stays open.
			Console.ReadLine();
		}
  }
}
