/*
 * Starts the application by running the taskbar form until it closes.
 */
using System;
using System.Windows.Forms;

namespace TaskBarExample
{
	static class Program
	{
		#region Main Method

		[MTAThread]
		static void Main()
		{		
			//show the form
			Application.Run(new frmTaskBar2());
		}

		#endregion Main Method

	}
}
