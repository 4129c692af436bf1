using System;
using System.Windows.Forms;

namespace TaskBarExample
{
    static class Program
    {
        /// <summary>
        /// The main entry point for the application.
        /// </summary>
        [MTAThread]
        static void Main()
        {
            // Run blocks until the form closes, after its Closing handler runs.
            Application.Run(new frmTaskBar());
        }
    }
}
