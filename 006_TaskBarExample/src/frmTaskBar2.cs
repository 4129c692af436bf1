/*
 * The form hides the device taskbar as soon as it loads, then lets the user switch it between
 * shown and hidden with two buttons. Only the button for the opposite action is enabled. The
 * constructor builds the controls and then one TaskBar object. The Load, Click and Closing
 * handlers all share that object, and it is disposed when the form closes. Each handler shows any
 * exception in a message box instead of letting it escape.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Honeywell.DataCollection.WinCE.Common;

namespace TaskBarExample
{
	public class frmTaskBar2 : System.Windows.Forms.Form
	{
		#region Private Fields

		private Button btnShowTaskbar;		
		private Button btnHideTaskbar;		
		private Label lblStatus;
		/// <summary>
		/// Created in InitializeCustomComponents; if that creation throws, this stays null and each
		/// later handler's call fails into its own catch.
		/// </summary>
		private TaskBar oTaskBar;
		/// <summary>
		/// Set once at construction and shown whenever the taskbar is hidden.
		/// </summary>
		private string sHidden;

		// Required designer variable.
		private System.ComponentModel.IContainer components = null;

		#endregion Private Fields

		#region Constructors

		public frmTaskBar2()
		{
			// Required for Windows Form Designer support.
			InitializeComponent();

			// Call custom components initializion.
			InitializeCustomComponents();
		}

		#endregion

		#region Validation and Event Handling
		
		/// <summary>
		/// Disposes the TaskBar without first making the taskbar visible, which is what the status
		/// text warns about.
		/// </summary>
		private void frmTaskBar2_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			try
			{
				// Dispose of the taskbar object before the form closes.
				oTaskBar.Dispose();
			}
			catch(Exception ex)
			{
				MessageBox.Show(ex.ToString());
			}
		}		

		private void btnShowTaskbar_Click(object sender, System.EventArgs e)
		{
			try
			{
				// Show the taskbar.
				oTaskBar.SetTaskBarState(TaskBar.TaskBarStates.TaskBarVisible);

				// Clear the status message.
				lblStatus.Text = "";
				
				// Update the command button states.
				btnShowTaskbar.Enabled = false;
				btnHideTaskbar.Enabled = true;
			}
			catch(Exception ex)
			{
				MessageBox.Show(ex.ToString());
			}
		}

		private void btnHideTaskbar_Click(object sender, System.EventArgs e)
		{
			try
			{
				// Hide the taskbar.
				oTaskBar.SetTaskBarState(TaskBar.TaskBarStates.TaskBarHidden);

				// Display the status message.
				lblStatus.Text = sHidden;
				
				// Update the command button states.
				btnShowTaskbar.Enabled = true;
				btnHideTaskbar.Enabled = false;
			}
			catch(Exception ex)
			{
				MessageBox.Show(ex.ToString());
			}
		}

		#endregion

		#region Form Event Handlers

		/// <summary>
		/// Load runs after the constructor, so oTaskBar exists here. The designer already disabled
		/// the hide button, so the buttons already match the hidden state.
		/// </summary>
		private void frmTaskBar2_Load(object sender, System.EventArgs e)
		{
			try
			{
				// Hide the taskbar.
				oTaskBar.SetTaskBarState(TaskBar.TaskBarStates.TaskBarHidden);

				// Display the status message.
				lblStatus.Text = sHidden;
			}
			catch(Exception ex)
			{
				MessageBox.Show(ex.ToString());
			}
		}
		
		#endregion Form Event Handlers

		#region General Methods

		private void InitializeCustomComponents()
		{
			try
			{
				// Create the TaskBar object.
				oTaskBar = new TaskBar();

				// Status text.
				sHidden = "The taskbar will not be restored when the application terminates.";
			}
			catch(Exception ex)
			{
				MessageBox.Show(ex.ToString());
			}
		}

		protected override void Dispose(bool disposing )
		{
			if (disposing)
			{
				if (components != null) components.Dispose();
			}
			base.Dispose(disposing);
		}
		
		private void InitializeComponent()
		{
			this.btnShowTaskbar = new System.Windows.Forms.Button();
			this.btnHideTaskbar = new System.Windows.Forms.Button();
			this.lblStatus = new System.Windows.Forms.Label();
			this.SuspendLayout();
			// 
			// btnShowTaskbar
			// 
			this.btnShowTaskbar.Location = new System.Drawing.Point(63, 115);
			this.btnShowTaskbar.Name = "btnShowTaskbar";
			this.btnShowTaskbar.Size = new System.Drawing.Size(105, 20);
			this.btnShowTaskbar.TabIndex = 0;
			this.btnShowTaskbar.Text = "Show Taskbar";
			this.btnShowTaskbar.Click += new System.EventHandler(this.btnShowTaskbar_Click);
			// 
			// btnHideTaskbar
			// 
			this.btnHideTaskbar.Enabled = false;
			this.btnHideTaskbar.Location = new System.Drawing.Point(63, 168);
			this.btnHideTaskbar.Name = "btnHideTaskbar";
			this.btnHideTaskbar.Size = new System.Drawing.Size(105, 20);
			this.btnHideTaskbar.TabIndex = 1;
			this.btnHideTaskbar.Text = "Hide Taskbar";
			this.btnHideTaskbar.Click += new System.EventHandler(this.btnHideTaskbar_Click);
			// 
			// lblStatus
			// 
			this.lblStatus.Location = new System.Drawing.Point(0, 41);
			this.lblStatus.Name = "lblStatus";
			this.lblStatus.Size = new System.Drawing.Size(238, 57);
			this.lblStatus.TextAlign = System.Drawing.ContentAlignment.TopCenter;
			// 
			// frmTaskBar2
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
			this.AutoScroll = true;
			this.ClientSize = new System.Drawing.Size(638, 455);
			this.Controls.Add(this.lblStatus);
			this.Controls.Add(this.btnHideTaskbar);
			this.Controls.Add(this.btnShowTaskbar);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "frmTaskBar2";
			this.Text = "Show / Hide Taskbar";
			this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
			this.Closing += new System.ComponentModel.CancelEventHandler(this.frmTaskBar2_Closing);
			this.Load += new System.EventHandler(this.frmTaskBar2_Load);
			this.ResumeLayout(false);

		}

		#endregion General Methods
	}
}
