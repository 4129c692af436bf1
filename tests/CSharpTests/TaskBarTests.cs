/*
 * Opens the two taskbar forms and checks window placement, status text and button states as the
 * show and hide buttons are clicked. Standard output goes to a StringWriter before each form is
 * built, so the lines TaskBar writes for each action can be matched. Another test disposes the
 * form's TaskBar before a click, so the failure it reports in a message box can be seen.
 */
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using TaskBarExample;
using Xunit;

namespace CSharpTests
{
    public class TaskBarTests
    {
        [Fact]
        public void TaskBar005CoversTheTaskbarAndTheButtonsToggleIt()
        {
            StringWriter shell = new StringWriter();
            Console.SetOut(shell);
            frmTaskBar form = new frmTaskBar();
            form.Show();
            // Refresh and a 200 ms pump let the form handle its waiting messages before its size
            // and topmost state are read.
            form.Refresh();
            Ui.Pump(200);
            Label status = Ui.Get<Label>(form, "lblStatus");
            Button show = Ui.Get<Button>(form, "btnShowTaskbar"), hide = Ui.Get<Button>(form, "btnHideTaskbar");
            Assert.True(form.TopMost);
            // TaskBar.SetApplicationState sets the form's bounds and TopMost, so these show what
            // the form asked of it.
            Assert.Equal(new Size(240, 320), form.Size);
            Assert.Equal("The taskbar will be restored when the application terminates.", status.Text);

            show.PerformClick();
            Assert.False(form.TopMost);
            Assert.Equal("", status.Text);
            Assert.False(show.Enabled);
            Assert.True(hide.Enabled);

            hide.PerformClick();
            Assert.True(form.TopMost);
            Assert.Equal("The taskbar will be restored when the application terminates.", status.Text);
            Assert.True(show.Enabled);
            Assert.False(hide.Enabled);

            form.Close();
            // Closing the form must release its TaskBar, and that is the last line written.
            Assert.EndsWith("TaskBar: released" + Environment.NewLine, shell.ToString());
        }
    
        [Fact]
        public void TaskBar005ShowsAFailedCallInAMessageBox()
        {
            frmTaskBar form = new frmTaskBar();
            form.Show();
            form.Refresh();
            // Disposing the form's TaskBar makes its next call throw ObjectDisposedException.
            Ui.Get<Honeywell.DataCollection.WinCE.Common.TaskBar>(form, "oTaskBar").Dispose();
            string shown = null;
            // The answer is queued before the click because the click returns only once the modal
            // box has closed.
            Ui.Answer(box => { shown = Ui.Message(box); box.Close(); });
            Ui.Get<Button>(form, "btnShowTaskbar").PerformClick();
            form.Close();
            Assert.Contains("ObjectDisposedException", shown);
        }

        [Fact]
        public void TaskBar006HidesTheTaskbarOnLoadAndTheButtonsToggleIt()
        {
            StringWriter shell = new StringWriter();
            Console.SetOut(shell);
            frmTaskBar2 form = new frmTaskBar2();
            form.Show();
            Label status = Ui.Get<Label>(form, "lblStatus");
            Button show = Ui.Get<Button>(form, "btnShowTaskbar"), hide = Ui.Get<Button>(form, "btnHideTaskbar");
            // Trim drops the trailing newline, and on load the hidden line must be the only thing
            // written.
            Assert.Equal("TaskBar: taskbar hidden", shell.ToString().Trim());
            Assert.Equal("The taskbar will not be restored when the application terminates.", status.Text);

            show.PerformClick();
            Assert.EndsWith("TaskBar: taskbar shown", shell.ToString().Trim());
            Assert.Equal("", status.Text);
            Assert.False(show.Enabled);
            Assert.True(hide.Enabled);

            hide.PerformClick();
            Assert.EndsWith("TaskBar: taskbar hidden", shell.ToString().Trim());
            Assert.Equal("The taskbar will not be restored when the application terminates.", status.Text);
            Assert.True(show.Enabled);
            Assert.False(hide.Enabled);

            form.Close();
            Assert.EndsWith("TaskBar: released", shell.ToString().Trim());
        }
    }
}
