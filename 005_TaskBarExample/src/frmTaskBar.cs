using System;
using System.Windows.Forms;
using System.Drawing;
using Honeywell.DataCollection.WinCE.Common;

namespace TaskBarExample
{
    /// <summary>
    /// Single window that hides the taskbar on its first paint and offers two buttons to toggle it,
    /// with only one enabled at a time.
    /// </summary>
    public class frmTaskBar : Form
    {
        /// <summary>
        /// Dispose unmanaged resources before disposing automatically
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Managed components are released only on an explicit dispose, never from the
            // finalizer path.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }



        #region Windows Form Designer generated code
        /// <summary>
        /// Required component Declarations
        /// </summary>
        private System.ComponentModel.IContainer components;
        private Button btnShowTaskbar;
        private Button btnHideTaskbar;
        private Label lblStatus;
        private TaskBar oTaskBar = null;
        private string sHidden;



        /// <summary>
        /// Standard program call InitializeComponent, Which when used with HPD applications,
        /// is Software for Initializing and Instantiating Object variables.
        /// Normally this code is handled for you when you create a Windows Form,
        /// but when compiling from the command line, you need to explicitly Create it.
        /// </summary>
        private void InitializeComponent()
        {
            this.btnShowTaskbar = new System.Windows.Forms.Button();
            this.btnHideTaskbar = new System.Windows.Forms.Button();
            this.lblStatus = new System.Windows.Forms.Label();
            this.SuspendLayout();

            // Setup specific control properties
            this.btnShowTaskbar.Location = new System.Drawing.Point(63, 94);
            this.btnShowTaskbar.Name = "btnShowTaskbar";
            this.btnShowTaskbar.Size = new System.Drawing.Size(105, 20);
            this.btnShowTaskbar.TabIndex = 0;
            this.btnShowTaskbar.Text = "Show Taskbar";
            this.btnShowTaskbar.Click += new System.EventHandler(btnShowTaskbar_Click);

            this.btnHideTaskbar.Enabled = false;
            this.btnHideTaskbar.Location = new System.Drawing.Point(63, 151);
            this.btnHideTaskbar.Name = "btnHideTaskbar";
            this.btnHideTaskbar.Size = new System.Drawing.Size(105, 20);
            this.btnHideTaskbar.TabIndex = 1;
            this.btnHideTaskbar.Text = "Hide Taskbar";
            this.btnHideTaskbar.Click += new System.EventHandler(btnHideTaskbar_Click);

            this.lblStatus.Location = new System.Drawing.Point(0, 26);
            this.lblStatus.Name = "lblStatus";
            this.lblStatus.Size = new System.Drawing.Size(238, 46);
            this.lblStatus.TextAlign = System.Drawing.ContentAlignment.TopCenter;

            // Setup Form and its properties
            this.AutoScaleMode = AutoScaleMode.Dpi;
            this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
            this.AutoScroll = true;
            this.ClientSize = new System.Drawing.Size(638, 455);
            this.Controls.Add(this.lblStatus);
            this.Controls.Add(this.btnHideTaskbar);
            this.Controls.Add(this.btnShowTaskbar);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Name = "frmTaskBar";
            this.Text = "Show / Hide Taskbar";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;

            this.Paint += new System.Windows.Forms.PaintEventHandler(this.frmTaskBar_Paint);
            this.Closing += new System.ComponentModel.CancelEventHandler(frmTaskBar_Closing);
            this.ResumeLayout(false);
        }
        #endregion

        /// <summary>
        /// Form class constructor of the module having all main Components
        /// as Objects and variables being Initialized and defined.
        /// "InitializeComponent()" is a procedural call which defines
        /// Form-specific component parameters.
        /// </summary>
        public frmTaskBar()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
            InitializeCustomComponents();
        }

        /// <summary>
        /// Errors are shown in a message box, so a failed release does not stop the window from
        /// closing.
        /// </summary>
        private void frmTaskBar_Closing(object sender, System.ComponentModel.CancelEventArgs e)
        {
            try
            {
                // Release memory
                this.oTaskBar.Dispose();
            }
            catch (Exception exp)
            {
                MessageBox.Show(exp.ToString());
            }
        }

        /// <summary>
        /// Hides on the first paint, when the window handle exists; later repaints must not undo a
        /// Show click.
        /// </summary>
        private void frmTaskBar_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
        {
            try
            {
                // Release hook so paint event is not duplicated
                this.Paint -= new System.Windows.Forms.PaintEventHandler(this.frmTaskBar_Paint);

                // Hide taskbar
                this.oTaskBar.SetApplicationState(this.Handle, TaskBar.WindowZOrder.HWND_TOPMOST, 240, 320);
                this.lblStatus.Text = sHidden;
            }
            catch (Exception exp)
            {
                MessageBox.Show(exp.ToString());
            }
        }

        private void btnShowTaskbar_Click(object sender, EventArgs e)
        {
            try
            {
                // With topmost dropped the taskbar is visible, so the restore notice no longer
                // applies and is cleared.
                this.oTaskBar.SetApplicationState(this.Handle, TaskBar.WindowZOrder.HWND_NOTOPMOST, 240, 320);
                this.lblStatus.Text = "";
                // Only the opposite action stays enabled. Hide starts disabled because the first
                // paint already hid the taskbar.
                this.btnShowTaskbar.Enabled = false;
                this.btnHideTaskbar.Enabled = true;
            }
            catch (Exception exp)
            {
                MessageBox.Show(exp.ToString());
            }
        }

        private void btnHideTaskbar_Click(object sender, EventArgs e)
        {
            try
            {
                this.oTaskBar.SetApplicationState(this.Handle, TaskBar.WindowZOrder.HWND_TOPMOST, 240, 320);
                this.lblStatus.Text = sHidden;
                this.btnShowTaskbar.Enabled = true;
                this.btnHideTaskbar.Enabled = false;
            }
            catch (Exception exp)
            {
                MessageBox.Show(exp.ToString());
            }
        }

        /// <summary>
        /// Program called by class constructor which is in the component template
        /// in which it is used to initialize variables (Objects, numbers or string)
        /// </summary>
        private void InitializeCustomComponents()
        {
            try
            {
                // Must exist before the first paint, which calls it.
                this.oTaskBar = new TaskBar();

                // Shared by the first paint and the Hide click, so both show the same notice.
                this.sHidden = "The taskbar will be restored when the application terminates.";
            }
            catch (Exception exp)
            {
                MessageBox.Show(exp.ToString());
            }
        }
    }
}
