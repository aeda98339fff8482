/*
 * Prints each file in the C drive root with its attributes, then pauses for console input.
 */
using System;
using System.IO;


namespace Day_9_Exercise_2_VB
{
	class FileAttributeLister
	{
		[STAThread]
		public static void Main(string[] args)
		{
			
			foreach (string f in System.IO.Directory.GetFiles(@"C:\"))
			{
				Console.WriteLine(f);

				// Attributes form a flags enum, so several combined print as comma-separated
				// names.
				Console.WriteLine(File.GetAttributes(f));
				Console.WriteLine("********************");
			}
			Console.Write("Press any key to continue");
			Console.ReadLine();
		}
  }
}
