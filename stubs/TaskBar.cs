// Stand-in for the handheld shell's taskbar (no handheld shell here; see README). It acts on the
// program's own windows, keeps the taskbar's state, and writes one line to standard output for
// each thing it tells the shell.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Honeywell.DataCollection.WinCE.Common
{
    public class TaskBar : IDisposable
    {
        public enum WindowZOrder { HWND_TOPMOST, HWND_NOTOPMOST }

        public enum TaskBarStates { TaskBarVisible, TaskBarHidden }

        private static TaskBarStates state = TaskBarStates.TaskBarVisible;
        private bool disposed;

        /// <summary>Sizes the window from the screen's corner; topmost, it covers the taskbar.</summary>
        public void SetApplicationState(IntPtr window, WindowZOrder order, int width, int height)
        {
            CheckNotDisposed();
            Form form = Control.FromHandle(window) as Form;
            if (form == null)
                throw new ArgumentException("No window has the handle " + window);
            form.TopMost = order == WindowZOrder.HWND_TOPMOST;
            form.WindowState = FormWindowState.Normal;
            form.Bounds = new Rectangle(0, 0, width, height);
            Console.WriteLine("TaskBar: window \"{0}\" {1}, {2} x {3}", form.Text,
                form.TopMost ? "topmost over the taskbar" : "not topmost", width, height);
        }

        public void SetTaskBarState(TaskBarStates newState)
        {
            CheckNotDisposed();
            state = newState;
            Console.WriteLine("TaskBar: taskbar {0}", state == TaskBarStates.TaskBarHidden ? "hidden" : "shown");
        }

        public void Dispose()
        {
            if (!disposed)
                Console.WriteLine("TaskBar: released");
            disposed = true;
        }

        private void CheckNotDisposed()
        {
            if (disposed)
                throw new ObjectDisposedException("TaskBar");
        }
    }
}
