/*
 * Runs a frmImgProc form as the main window until it closes.
 */
using System;
using System.Windows.Forms;

namespace FullImageTest_CF2
{
    static class Program
    {
        [MTAThread]
        static void Main()
        {
            // Blocks here until the form closes, then Main returns.
            Application.Run(new frmImgProc());
        }

    }
}
