using System;

namespace ClassLibrary1.Example
{
	/// <summary>
	/// Prints the library's About text; its lines end in a bare "\r", so they are written as lines.
	/// </summary>
	public class Program
	{
		public static void Main()
		{
			Console.WriteLine(new AboutInfo().About().Replace("\r", Environment.NewLine));
		}
	}
}
