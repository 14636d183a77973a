/*
 * Starts the application by running Form1 as its main window on this thread.
 */
namespace WindowsApplication1
{
	static class Program
	{
		static void Main()
		{
			System.Windows.Forms.Application.Run(new Form1());
		}
	}
}
