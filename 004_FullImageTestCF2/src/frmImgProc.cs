/*
 * Runs a Windows Forms screen around the imaging library's ImageControl. The screen connects to
 * the capture hardware on Load and disconnects on Closing. In between, the user captures, opens,
 * edits, displays and saves an image through menus and single-key shortcuts. Most edit commands
 * exist both as a menu Click handler and as a case in the KeyDown switch, and both paths pass the
 * same arguments and then play an embedded beep sound. The field hdibOriginal is the one piece of
 * shared image state: releasing the capture key copies the current image into it, and Undo copies
 * it back into the control.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using System.IO;
using Honeywell.DataCollection.Imaging;
using Honeywell.DataCollection.WinCE.Imaging;
using ColorDepth = Honeywell.DataCollection.Imaging.ColorDepth;

namespace FullImageTest_CF2
{
	/// <summary>
	/// The form's only visible control is ctlImage. InitializeComponent sets KeyPreview, so
	/// frmImgProc_KeyDown and frmImgProc_KeyUp see key presses before the control does.
	/// </summary>
	public class frmImgProc : System.Windows.Forms.Form
	{
        /// <summary>
        /// Declares the Windows CE kernel debug-output function exported by coredll.dll.
        /// </summary>
        [DllImport("coredll.dll")]
        public static extern void NKDbgPrintfW(string lpszFmt);

        private System.Windows.Forms.MenuItem menuItem8;
        private System.Windows.Forms.MenuItem mnuEditAverage;
        private System.Windows.Forms.MenuItem mnuEditReflectLake;
        private System.Windows.Forms.MenuItem mnuEditReflectMirror;
        private System.Windows.Forms.MenuItem mnuEditInvert;
        private System.Windows.Forms.MenuItem mnuEditClear;
        private System.Windows.Forms.MenuItem menuItem6;
        private System.Windows.Forms.MenuItem menuItem7;
        private System.Windows.Forms.MenuItem mnuFile;
        private System.Windows.Forms.MenuItem mnuFileExit;
        private System.Windows.Forms.MenuItem mnuEdit;
        private System.Windows.Forms.MenuItem mnuEditReflect;
        private System.Windows.Forms.MenuItem mnuOptions;
        private System.Windows.Forms.MenuItem mnuMode;
        private System.Windows.Forms.MenuItem mnuOptionsModeNormal;
        private System.Windows.Forms.MenuItem mnuOptionsModeCenter;
        private System.Windows.Forms.MenuItem mnuOptionsModeStretch;
        private System.Windows.Forms.MenuItem menuItem9;
        private System.Windows.Forms.MenuItem mnuOptionsZoom50;
        private System.Windows.Forms.MenuItem mnuOptionsZoom100;
        private System.Windows.Forms.MenuItem mnuOptionsZoom200;
        private System.Windows.Forms.MenuItem mnuOptionsZoomIncrease;
        private System.Windows.Forms.MenuItem mnuOptionsZoomDecrease;
        private System.Windows.Forms.MenuItem mnuOptionsZoom25;
        private System.Windows.Forms.MenuItem mnuEditBrightness;
        private System.Windows.Forms.MenuItem mnuEditContrast;
        private System.Windows.Forms.MenuItem mnuEditBrightnessIncrease;
        private System.Windows.Forms.MenuItem mnuEditBrightnessDecrease;
        private System.Windows.Forms.MenuItem mnuEditContrastIncrease;
        private System.Windows.Forms.MenuItem mnuEditContrastDecrease;
        private System.Windows.Forms.MenuItem mnuEditSharpen;
        private System.Windows.Forms.MenuItem mnuEditSharpenLess;
        private System.Windows.Forms.MenuItem mnuEditSharpenNormal;
        private System.Windows.Forms.MenuItem mnuEditSharpenMore;
        private System.Windows.Forms.MenuItem mnuEditThreshold;
        private System.Windows.Forms.MenuItem mnuEditColorReduction16;
        private System.Windows.Forms.MenuItem mnuEditColorReduction256;
        private System.Windows.Forms.MenuItem mnuEditColorReduction;
        private System.Windows.Forms.MenuItem mnuEditColorReduction2;
        private System.Windows.Forms.MenuItem mnuEditDespeckle;
        private System.Windows.Forms.MenuItem mnuEditDespeckleLess;
        private System.Windows.Forms.MenuItem mnuEditDespeckleNormal;
        private System.Windows.Forms.MenuItem mnuEditDespeckleMore;
        private System.Windows.Forms.MenuItem mnuEditDither;
        private System.Windows.Forms.MenuItem mnuEditDither2;
        private System.Windows.Forms.MenuItem mnuEditDither16;
        private System.Windows.Forms.MenuItem mnuEditRank;
        private System.Windows.Forms.MenuItem mnuEditFilterMin;
        private System.Windows.Forms.MenuItem mnuEditFilterMax;
        private System.Windows.Forms.MenuItem mnuEditFilterMedian;
        private System.Windows.Forms.MenuItem mnuEditHistogramStretch;
        private System.Windows.Forms.MenuItem mnuOptionsIllumination;
        private System.Windows.Forms.MenuItem mnuEditScale;
        private System.Windows.Forms.MenuItem mnuEditScale25;
        private System.Windows.Forms.MenuItem mnuEditScale50;
        private System.Windows.Forms.MenuItem mnuEditScale100;
        private System.Windows.Forms.MenuItem mnuOptionsZoom;
        private System.Windows.Forms.MenuItem mnuEditCrop;
        private System.Windows.Forms.MenuItem mnuEditUndo;
        private System.Windows.Forms.MenuItem menuItem2;
        private System.Windows.Forms.MenuItem mnuFileSave;
        private System.Windows.Forms.SaveFileDialog saveFileDialog1;
        private System.Windows.Forms.MenuItem mnuFileOpen;
        private System.Windows.Forms.MenuItem menuItem1;
        private System.Windows.Forms.OpenFileDialog openFileDialog1;
        private System.Windows.Forms.MenuItem mnuOptionsAimer;
        private System.Windows.Forms.MenuItem mnuOptionsBorder;
        private System.Windows.Forms.MenuItem mnuOptionsFilename;
        private System.Windows.Forms.MenuItem mnuOptionsTrace;
        private System.Windows.Forms.MenuItem mnuOptionsConnected;
        private System.Windows.Forms.MenuItem mnuOptionsAimerHold;
        private System.Windows.Forms.MenuItem mnuOptionsBorderNone;
        private System.Windows.Forms.MenuItem mnuOptionsBorderSingle;
        private System.Windows.Forms.MenuItem mnuOptionsBorder3D;
        private System.Windows.Forms.MenuItem mnuEditFilterInfinity;
        private System.Windows.Forms.MenuItem menuOverlay;
        private System.Windows.Forms.MenuItem mnuEditOverlayDate;
        private System.Windows.Forms.MenuItem mnuEditOverlayBuffer;
        
		private System.ComponentModel.IContainer components;
        private MainMenu mainMenu1;
        /// <summary>
        /// The imaging control that every handler drives. InitializeComponent gives it a profile
        /// file path, the starting profile "Normal", ZOOM size mode and AUTO scroll bars.
        /// </summary>
        private ImageControl ctlImage;
    
        /// <summary>
        /// Handle to the saved copy of the image that Undo restores. It stays IntPtr.Zero until the
        /// capture key is released after more than 500 ms; CopyImage then fills it through its ref
        /// parameter.
        /// </summary>
        private IntPtr hdibOriginal = IntPtr.Zero;
        private System.Windows.Forms.MenuItem mnuOptionsScrollBars;
        private System.Windows.Forms.MenuItem mnuOptionsScrollBarsNone;
        private System.Windows.Forms.MenuItem mnuOptionsScrollBarsAuto;
        private System.Windows.Forms.MenuItem mnuOptionsScrollBarsHorizontal;
        private System.Windows.Forms.MenuItem mnuOptionsScrollBarsVertical;
        private System.Windows.Forms.MenuItem mnuOptionsScrollBarsBoth;
        private System.Windows.Forms.MenuItem mnuOptionsModeAutoSize;
        private System.Windows.Forms.MenuItem mnuOptionsModeZoom;
        private System.Windows.Forms.MenuItem mnuProfile;

        /// <summary>
        /// Environment.TickCount in milliseconds, taken when capture was turned on. KeyUp subtracts
        /// it from the current count, and that int subtraction still gives the elapsed time after
        /// TickCount wraps to negative, because C# arithmetic is unchecked by default.
        /// </summary>
        private int keyDownTickCount = 0;
        /// <summary>
        /// Profile menu items, one per entry of ctlImage.ProfileList and in the same order.
        /// mnuProfile_Popup walks this array to set the check marks.
        /// </summary>
        private MenuItem[] profileList;

		public frmImgProc()
		{
			// This call must come first. It creates ctlImage and mnuProfile, and it sets
			// ConfigFilePath before ProfileList is read below.
			InitializeComponent();
 
            // Populate Profile link menu
            string[] profiles = ctlImage.ProfileList;
            // An empty ProfileList gives a zero-length array: GetUpperBound(0) is then -1, the
            // loop never runs, and the Profile menu has no children.
            profileList = new MenuItem[profiles.Length];
            for (int i = 0; i <= profiles.GetUpperBound(0); i++)
            {
                profileList[i] = new MenuItem();
                profileList[i].Text = profiles[i];
                // Every profile item shares one handler, which tells the items apart only by the
                // sender's Text.
                profileList[i].Click += new EventHandler(mnuProfileChild_Click);
                mnuProfile.MenuItems.Add(profileList[i]);
            }
		}

        #region Events

        private void frmImgProc_KeyDown(object sender, KeyEventArgs e)
        {
            // Handled starts as true, and each case that leaves the key alone resets it to false.
            // This lets D, E, F, G and any unlisted key reach the rest of the form as usual.
            e.Handled = true;
            try
            {
                switch (e.KeyCode)
                {
                    case Keys.A:
                        ctlImage.AverageImage();
                        Beep();
                        break;

                    // Shift+B sends 45 and plain B sends 55, the same values as the Brightness
                    // Decrease and Increase menu items. C below uses the same pair for contrast.
                    case Keys.B:
                        if (e.Shift)
                            ctlImage.AdjustBrightness(45);
                        else
                            ctlImage.AdjustBrightness(55);
                        Beep();
                        break;

                    case Keys.C:
                        if (e.Shift)
                            ctlImage.AdjustContrast(45);
                        else
                            ctlImage.AdjustContrast(55);
                        Beep();
                        break;

                    case Keys.D:
                        e.Handled = false;
                        break;

                    case Keys.E:
                        e.Handled = false;
                        break;

                    case Keys.F:
                        e.Handled = false;
                        break;

                    case Keys.G:
                        e.Handled = false;
                        break;

                    case Keys.H:
                        ctlImage.StretchHistogram();
                        Beep();
                        break;

                    case Keys.I:
                        ctlImage.InvertImage();
                        Beep();
                        break;

                    // Matches the combined key code formed by ORing Keys.A with Keys.F17, not
                    // either key alone.
                    case Keys.A | Keys.F17:
                        // The guard means only the first KeyDown while capture is off records the
                        // start time. Auto-repeated KeyDowns that arrive while the key is held do
                        // not restart the 500 ms timer that KeyUp checks.
                        if (!ctlImage.EnableCapture)
                        {
                            ctlImage.EnableCapture = true;
                            this.keyDownTickCount = Environment.TickCount;
                        }
                        break;

                    // Down adds to the vertical scroll position and Up subtracts from it; Left and
                    // Right do the same horizontally. Shift uses the large-change step instead of
                    // the small one.
                    case Keys.Down:
                        if (e.Shift)
                            ctlImage.ScrollBarVert += ctlImage.ScrollBarVertLargeChange;
                        else
                            ctlImage.ScrollBarVert += ctlImage.ScrollBarVertSmallChange;
                        break;

                    case Keys.Left:
                        if (e.Shift)
                            ctlImage.ScrollBarHorz -= ctlImage.ScrollBarHorzLargeChange;
                        else
                            ctlImage.ScrollBarHorz -= ctlImage.ScrollBarHorzSmallChange;
                        break;

                    case Keys.Right:
                        if (e.Shift)
                            ctlImage.ScrollBarHorz += ctlImage.ScrollBarHorzLargeChange;
                        else
                            ctlImage.ScrollBarHorz += ctlImage.ScrollBarHorzSmallChange;
                        break;

                    case Keys.Up:
                        if (e.Shift)
                            ctlImage.ScrollBarVert -= ctlImage.ScrollBarVertLargeChange;
                        else
                            ctlImage.ScrollBarVert -= ctlImage.ScrollBarVertSmallChange;
                        break;

                    case Keys.T:
                        ctlImage.AdjustThreshold(4);
                        Beep();
                        break;

                    case Keys.U:
                        // Copies the saved image back into the control and repaints it. This is
                        // the same restore that the Undo menu item does.
                        ctlImage.CopyImage(hdibOriginal);
                        this.ctlImage.Refresh();
                        Beep();
                        break;

                    // ZoomValue is a double, so the step keeps any fraction. For example, the
                    // designer value 36.40625 becomes 31.40625 after Shift+Z.
                    case Keys.Z:
                        if (e.Shift)
                            ctlImage.ZoomValue -= 5;
                        else
                            ctlImage.ZoomValue += 5;
                        break;

                    case Keys.Escape:
                        // The whole application ends here, rather than only this form being
                        // closed.
                        Application.Exit();
                        break;

                    default:
                        e.Handled = false;
                        break;

                }
            }
            catch (SystemException ex)
            {
                // Errors are shown and then swallowed, so the form keeps running. Beep is skipped
                // for the command that failed.
                MessageBox.Show(ex.Message, "System Error");
            }
            catch (ImageException ex)
            {
                MessageBox.Show(ex.Message, "Imaging Error");
            }
        }

        private void frmImgProc_KeyUp(object sender, KeyEventArgs e)
        {
            e.Handled = true;
            switch (e.KeyCode)
            {
                case Keys.A | Keys.F17:
                    // The 500 ms test separates a held key from a short tap. A press at tick 10000
                    // released at 10700 gives 700: capture stops and the current image becomes the
                    // Undo copy. Release at 10300 gives 300: nothing happens, capture stays on and
                    // hdibOriginal keeps its old value.
                    if (Environment.TickCount - this.keyDownTickCount > 500)
                    {
                        this.ctlImage.EnableCapture = false;
                        // The ref parameter lets CopyImage replace the handle that is stored in
                        // hdibOriginal.
                        this.ctlImage.CopyImage(ref hdibOriginal, ctlImage.ImageHandle);
                    }
                    break;

                default:
                    // Any other key is not handled here and goes on to normal processing.
                    e.Handled = false;
                    break;
            }
        }

        private void frmImgProc_Load(object sender, EventArgs e)
        {
            // Connect to the capture hardware
            try
            {
                // If Connect throws, the form closes, and the Closing handler still runs
                // Disconnect. The close waits until Load is over: a form closed inside its
                // Load fails as its window is set up.
                ctlImage.Connect();
            }
            catch (ImageException ex)
            {
                // The warning appears before the close is queued, so it explains why the form then
                // goes away.
                MessageBox.Show(ex.Message, "Connect failed", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1);
                BeginInvoke(new MethodInvoker(Close));
            }
        }

        /// <summary>
        /// This handler runs on every close path, including File &gt; Exit and the close queued
        /// after a failed Connect.
        /// </summary>
        private void frmImgProc_Closing(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // Disconnect from the image driver
            ctlImage.Disconnect();
        }

		#endregion
		
		#region Helper functions

        private void Beep()
        {
            // The resource name is the assembly's default namespace followed by the file name.
            // Each call builds a new Sound from a new stream.
            Sound sound = new Sound(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("FullImageTest_CF2.beep.wav"));
            sound.Play();
        }

        private void Buzz()
        {
            // Buzz is the sound the toggle handlers play when they switch an option off; Beep is
            // played when they switch it on.
            Sound sound = new Sound(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("FullImageTest_CF2.buzz.wav"));
            sound.Play();
        }
		
		#endregion

		#region Events

        private void mnuFileSave_Click(object sender, System.EventArgs e)
        {
            // Cancel writes nothing: the dialog still holds the last name and type chosen.
            if (saveFileDialog1.ShowDialog() != DialogResult.OK)
                return;

            // IndexOf returns 0 only when the name starts with a dot, so only such names are
            // skipped. A name with no dot at all gives -1 and still goes on to the save.
            if (saveFileDialog1.FileName.IndexOf(".") != 0)
            {
                try
                {
                    // FilterIndex counts from 1, in the order of the Filter string: 2 is Bitmap, 3
                    // is JPEG and 4 is PNG. Index 1, "All Files", matches no case, so nothing is
                    // written and no message is shown.
                    switch (saveFileDialog1.FilterIndex)
                    {
                        case 2:
                            {
                                ctlImage.SaveFile(saveFileDialog1.FileName, SaveFormat.BMP, 0);
                                break;
                            }
                        case 3:
                            {
                                ctlImage.SaveFile(saveFileDialog1.FileName, SaveFormat.JPG, 0);
                                break;
                            }
                        case 4:
                            {
                                ctlImage.SaveFile(saveFileDialog1.FileName, SaveFormat.PNG, 0);
                                break;
                            }
                    }
                }
                catch (ImageException ex)
                {
                    MessageBox.Show(ex.Message, "File load error", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1);
                }
            }
        }

        private void mnuFileOpen_Click(object sender, System.EventArgs e)
        {
            // Cancel keeps the image shown: the dialog still holds the last file chosen.
            if (openFileDialog1.ShowDialog() != DialogResult.OK)
                return;
            try
            {
                // The tests are ordered and case-sensitive substring checks, and the first match
                // wins. "scan.png.jpg" loads as JPG. "SCAN.JPG" matches none of them, so nothing
                // is loaded and no message is shown.
                if (openFileDialog1.FileName.IndexOf(".jpg") != -1)
                    ctlImage.LoadFile(openFileDialog1.FileName, SaveFormat.JPG);
                else if (openFileDialog1.FileName.IndexOf(".bmp") != -1)
                    ctlImage.LoadFile(openFileDialog1.FileName, SaveFormat.BMP);
                else if (openFileDialog1.FileName.IndexOf(".png") != -1)
                    ctlImage.LoadFile(openFileDialog1.FileName, SaveFormat.PNG);

            }
            catch (ImageException ex)
            {
                MessageBox.Show(ex.Message, "File load error", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1);

            }

        }

        private void mnuFileExit_Click(object sender, System.EventArgs e)
        {
            // Close raises Closing, whose handler disconnects the hardware.
            Close();
        }

        private void mnuEditAverage_Click(object sender, System.EventArgs e)
        {
            ctlImage.AverageImage();
            Beep();

        }

        private void mnuEditBrightnessIncrease_Click(object sender, System.EventArgs e)
        {
            ctlImage.AdjustBrightness(55);
            Beep();

        }

        private void mnuEditBrightnessDecrease_Click(object sender, System.EventArgs e)
        {
            ctlImage.AdjustBrightness(45);
            Beep();

        }

        private void mnuEditColorReduction2_Click(object sender, System.EventArgs e)
        {
            ctlImage.SetColorDepth(ColorDepth.COLOR_2);
            Beep();

        }

        private void mnuEditColorReduction16_Click(object sender, System.EventArgs e)
        {
            ctlImage.SetColorDepth(ColorDepth.COLOR_16);
            Beep();

        }

        private void mnuEditColorReduction256_Click(object sender, System.EventArgs e)
        {
            // Convert to a color depth
            ctlImage.SetColorDepth(ColorDepth.COLOR_256);
            Beep();

        }

        private void mnuEditContrastIncrease_Click(object sender, System.EventArgs e)
        {
            ctlImage.AdjustContrast(55);
            Beep();
        }

        private void mnuEditContrastDecrease_Click(object sender, System.EventArgs e)
        {
            ctlImage.AdjustContrast(45);
            Beep();
        }

        private void mnuEditCrop_Click(object sender, System.EventArgs e)
        {
            try
            {
                // Keeps the central half of the image by passing quarter offsets and half sizes. A
                // 640×480 image gives 160, 120, 320 and 240. Odd sizes round down: a width of 639
                // gives 159 and 319.
                ctlImage.CropImage(ctlImage.ImageWidth / 4, ctlImage.ImageHeight / 4, ctlImage.ImageWidth / 2, ctlImage.ImageHeight / 2);
                Beep();
            }
            catch (ImageException ex)
            {
                MessageBox.Show(ex.Message, "Error cropping image", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1);

            }

        }

        private void mnuEditDespeckleLess_Click(object sender, System.EventArgs e)
        {
            // The Less, Normal and More items pass 1, 2 and 3, each with white as the color
            // argument.
            ctlImage.DespeckleImage(1, Color.White);
            Beep();
        }

        private void mnuEditDespeckleNormal_Click(object sender, System.EventArgs e)
        {
            ctlImage.DespeckleImage(2, Color.White);
            Beep();
        }

        private void mnuEditDespeckleMore_Click(object sender, System.EventArgs e)
        {
            ctlImage.DespeckleImage(3, Color.White);
            Beep();
        }

        private void mnuEditDither2_Click(object sender, System.EventArgs e)
        {
            // Dither to binary image
            ctlImage.DitherImage(DitherMode.TWO_COLOR);
            Beep();
        }

        private void mnuEditDither16_Click(object sender, System.EventArgs e)
        {
            // Dither to 16 colors
            ctlImage.DitherImage(DitherMode.SIXTEEN_COLOR);
            Beep();
        }

        private void mnuEditFilterInfinity_Click(object sender, System.EventArgs e)
        {
            ctlImage.ApplyInfinityFilter();
            Beep();
        }

        private void mnuEditFilterMin_Click(object sender, System.EventArgs e)
        {
            // Use minimum of neighborhood to implement dilation (light pixels)
            ctlImage.RankFilter(FilterRank.MIN);
            Beep();
        }

        private void mnuEditFilterMedian_Click(object sender, System.EventArgs e)
        {
            // Use median of neighborhood to implement median filter (noisy pixels)
            ctlImage.RankFilter(FilterRank.MEAN);
            Beep();
        }

        private void mnuEditFilterMax_Click(object sender, System.EventArgs e)
        {
            // Use maximum of neighborhood to implement errosion (dark pixels)
            ctlImage.RankFilter(FilterRank.MAX);
            Beep();

        }

        private void mnuEditHistogramStretch_Click(object sender, System.EventArgs e)
        {
            ctlImage.StretchHistogram();
            Beep();
        }

        private void mnuEditInvert_Click(object sender, System.EventArgs e)
        {
            ctlImage.InvertImage();
            Beep();

        }

        private void mnuEditOverlayBuffer_Click(object sender, System.EventArgs e)
        {
            // Writes the fixed text at the bottom right, with 14 as the size argument and an
            // inverted-source raster operation. The Refresh call repaints the control so the
            // overlay shows at once.
            ctlImage.OverlayWithBuffer("MY IMAGE!", ImgAlignment.BOTTOM_RIGHT, 14, RasterOp.SOURCE_INVERTED_PAINT);
            ctlImage.Refresh();
            Beep();
        }

        private void mnuEditOverlayDate_Click(object sender, System.EventArgs e)
        {
            // Same call pattern as the buffer overlay, but with the time and date at the top
            // right.
            ctlImage.OverlayWithTimeDate(ImgAlignment.TOP_RIGHT, 14, RasterOp.SOURCE_INVERTED_PAINT);
			ctlImage.Refresh();
            Beep();
        }

        private void mnuEditReflectLake_Click(object sender, System.EventArgs e)
        {
            // Lake passes VERTICAL to FlipImage and Mirror passes HORIZONTAL.
            ctlImage.FlipImage(FlipMode.VERTICAL);
            Beep();
        }

        private void mnuEditReflectMirror_Click(object sender, System.EventArgs e)
        {
            ctlImage.FlipImage(FlipMode.HORIZONTAL);
            Beep();
        }

        private void mnuEditScale25_Click(object sender, System.EventArgs e)
        {
            // The Scale items pass 25, 50 and 100, the same numbers as their menu text.
            ctlImage.ResizeImage(25);
            Beep();
        }

        private void mnuEditScale50_Click(object sender, System.EventArgs e)
        {
            ctlImage.ResizeImage(50);
            Beep();
        }

        private void mnuEditScale100_Click(object sender, System.EventArgs e)
        {
            ctlImage.ResizeImage(100);
            Beep();
        }

        private void mnuEditSharpenLess_Click(object sender, System.EventArgs e)
        {
            // The Less, Normal and More items pass 10, 20 and 30.
            ctlImage.SharpenImage(10);
            Beep();
        }

        private void mnuEditSharpenNormal_Click(object sender, System.EventArgs e)
        {
            ctlImage.SharpenImage(20);
            Beep();
        }

        private void mnuEditSharpenMore_Click(object sender, System.EventArgs e)
        {
            ctlImage.SharpenImage(30);
            Beep();

        }

        private void mnuEditThreshold_Click(object sender, System.EventArgs e)
        {
            // Passes the same value, 4, as the T key.
            ctlImage.AdjustThreshold(4);
            Beep();

        }

        private void mnuEditClear_Click(object sender, System.EventArgs e)
        {
            // Fills the image with white.
            ctlImage.ClearImage(Color.White);
            Beep();
        }

        private void mnuEditUndo_Click(object sender, System.EventArgs e)
        {
            try
            {
                // The restore can raise ImageException, so it is wrapped. The message box has no
                // title and no beep follows.
                ctlImage.CopyImage(hdibOriginal);
                this.ctlImage.Refresh();
            }
            catch (ImageException ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        private void mnuOptionsModeNormal_Click(object sender, System.EventArgs e)
        {
            // Each size-mode item only sets SizeMode. The check marks are redrawn from the control
            // the next time mnuOptions_Popup runs.
            ctlImage.SizeMode = SizeModeEnum.NORMAL;
            Beep();

        }

        private void mnuOptionsModeStretch_Click(object sender, System.EventArgs e)
        {
            ctlImage.SizeMode = SizeModeEnum.STRETCH;
            Beep();

        }

        private void mnuOptionsModeCenter_Click(object sender, System.EventArgs e)
        {
            ctlImage.SizeMode = SizeModeEnum.CENTER_IMAGE;
            Beep();

        }

        private void mnuOptionsModeAutoSize_Click(object sender, System.EventArgs e)
        {
            ctlImage.SizeMode = SizeModeEnum.AUTO_SIZE;
            Beep();

        }

        private void mnuOptionsModeZoom_Click(object sender, System.EventArgs e)
        {
            ctlImage.SizeMode = SizeModeEnum.ZOOM;
            Beep();
        }

        private void mnuOptionsZoom50_Click(object sender, System.EventArgs e)
        {
            // The four fixed-zoom items act as a radio group: each one checks itself and clears
            // the other three before setting the zoom.
            this.mnuOptionsZoom25.Checked = false;
            this.mnuOptionsZoom50.Checked = true;
            this.mnuOptionsZoom100.Checked = false;
            this.mnuOptionsZoom200.Checked = false;
            ctlImage.ZoomValue = 50;
            Beep();

        }

        private void mnuOptionsZoom100_Click(object sender, System.EventArgs e)
        {
            this.mnuOptionsZoom25.Checked = false;
            this.mnuOptionsZoom50.Checked = false;
            this.mnuOptionsZoom100.Checked = true;
            this.mnuOptionsZoom200.Checked = false;
            ctlImage.ZoomValue = 100;
            Beep();

        }

        private void mnuOptionsZoom200_Click(object sender, System.EventArgs e)
        {
            this.mnuOptionsZoom25.Checked = false;
            this.mnuOptionsZoom50.Checked = false;
            this.mnuOptionsZoom100.Checked = false;
            this.mnuOptionsZoom200.Checked = true;
            ctlImage.ZoomValue = 200;
            Beep();

        }

        private void mnuOptionsZoom25_Click(object sender, System.EventArgs e)
        {
            this.mnuOptionsZoom25.Checked = true;
            this.mnuOptionsZoom50.Checked = false;
            this.mnuOptionsZoom100.Checked = false;
            this.mnuOptionsZoom200.Checked = false;
            ctlImage.ZoomValue = 25;
            Beep();

        }

        private void mnuOptionsIllumination_Click(object sender, System.EventArgs e)
        {
            // The menu's check mark is the stored on/off state. It starts as true in
            // InitializeComponent, and each click flips it and then copies it to the control.
            if (mnuOptionsIllumination.Checked)
            {
                mnuOptionsIllumination.Checked = false;
                Buzz();
            }
            else
            {
                mnuOptionsIllumination.Checked = true;
                Beep();
            }
            ctlImage.Illumination = mnuOptionsIllumination.Checked;
        }


        private void mnuOptionsZoomIncrease_Click(object sender, System.EventArgs e)
        {
            // No upper bound is applied; each click adds 5 to the current value.
            this.ctlImage.ZoomValue = ctlImage.ZoomValue + 5;
            Beep();
        }

        private void mnuOptionsZoomDecrease_Click(object sender, System.EventArgs e)
        {
            // The guard leaves any zoom of 4 or less unchanged. For example, 5 becomes 0, 4.5
            // stays 4.5, and 36.40625 becomes 31.40625.
            if (this.ctlImage.ZoomValue > 4)
                this.ctlImage.ZoomValue = this.ctlImage.ZoomValue - 5;
            Beep();
        }

        private void mnuOptions_Popup(object sender, System.EventArgs e)
        {
            // Every time the Properties menu opens, this handler rebuilds the marks from the
            // control's live properties, so the marks set by earlier clicks do not matter.
            this.mnuOptionsConnected.Checked = this.ctlImage.Connected;

            // Scale
            this.mnuOptionsZoom25.Checked = false;
            this.mnuOptionsZoom50.Checked = false;
            this.mnuOptionsZoom100.Checked = false;
            this.mnuOptionsZoom200.Checked = false;
            // The cast truncates the fraction. 100.7 checks the 100 item, while 36.40625 becomes
            // 36 and leaves all four items unchecked.
            switch ((int)ctlImage.ZoomValue)
            {
                case 25:
                    this.mnuOptionsZoom25.Checked = true;
                    break;

                case 50:
                    this.mnuOptionsZoom50.Checked = true;
                    break;

                case 100:
                    this.mnuOptionsZoom100.Checked = true;
                    break;

                case 200:
                    this.mnuOptionsZoom200.Checked = true;
                    break;
            }

            // Mode
            this.mnuOptionsModeAutoSize.Checked = ctlImage.SizeMode == SizeModeEnum.AUTO_SIZE;
            // When SizeMode is one of these five values, exactly one of the five mode items ends
            // up checked.
            this.mnuOptionsModeNormal.Checked = ctlImage.SizeMode == SizeModeEnum.NORMAL;
            this.mnuOptionsModeCenter.Checked = ctlImage.SizeMode == SizeModeEnum.CENTER_IMAGE;
            this.mnuOptionsModeStretch.Checked = ctlImage.SizeMode == SizeModeEnum.STRETCH;
            this.mnuOptionsModeZoom.Checked = ctlImage.SizeMode == SizeModeEnum.ZOOM;

            // All five marks are cleared first, so a ScrollBars value that matches no case leaves
            // none of them checked.
            this.mnuOptionsScrollBarsNone.Checked = false;
            this.mnuOptionsScrollBarsAuto.Checked = false;
            this.mnuOptionsScrollBarsHorizontal.Checked = false;
            this.mnuOptionsScrollBarsVertical.Checked = false;
            this.mnuOptionsScrollBarsBoth.Checked = false;
            switch (ctlImage.ScrollBars)
            {
                case ScrollBarsEnum.NONE:
                    this.mnuOptionsScrollBarsNone.Checked = true;
                    break;

                case ScrollBarsEnum.AUTO:
                    this.mnuOptionsScrollBarsAuto.Checked = true;
                    break;

                case ScrollBarsEnum.HORIZONTAL:
                    this.mnuOptionsScrollBarsHorizontal.Checked = true;
                    break;

                case ScrollBarsEnum.VERTICAL:
                    this.mnuOptionsScrollBarsVertical.Checked = true;
                    break;
                case ScrollBarsEnum.BOTH:
                    this.mnuOptionsScrollBarsBoth.Checked = true;
                    break;
            }

        }

        private void mnuOptionsConnected_Click(object sender, System.EventArgs e)
        {
            // Toggles the connection; the check mark is then read back from Connected rather than
            // assumed from the action taken.
            if (ctlImage.Connected)
                ctlImage.Disconnect();
            else
            {
                ctlImage.Connect();
            }
            this.mnuOptionsConnected.Checked = this.ctlImage.Connected;
        }

        private void mnuOptionsTrace_Click(object sender, System.EventArgs e)
        {
            // Flips the mark and then hands the new state to the control's TraceMode.
            mnuOptionsTrace.Checked = !mnuOptionsTrace.Checked;
            ctlImage.TraceMode = mnuOptionsTrace.Checked;
        }

        private void mnuOptionsAimer_Click(object sender, System.EventArgs e)
        {
            // Uses the same check-mark-as-state pattern as Illumination. The mark starts
            // unchecked, since InitializeComponent does not set it.
            if (mnuOptionsAimer.Checked)
            {
                mnuOptionsAimer.Checked = false;
                Buzz();
            }
            else
            {
                mnuOptionsAimer.Checked = true;
                Beep();
            }
            ctlImage.Aimer = mnuOptionsAimer.Checked;
        }

        private void mnuOptionsBorderNone_Click(object sender, System.EventArgs e)
        {
            // The Border Width items act as a radio group that sets widths 0, 1 and 2.
            // mnuOptions_Popup does not redraw these marks, so they show only the last click made
            // here.
            ctlImage.BorderWidth = 0;
            mnuOptionsBorderNone.Checked = true;
            mnuOptionsBorderSingle.Checked = false;
            mnuOptionsBorder3D.Checked = false;
        }

        private void mnuOptionsBorderSingle_Click(object sender, System.EventArgs e)
        {
            ctlImage.BorderWidth = 1;
            mnuOptionsBorderNone.Checked = false;
            mnuOptionsBorderSingle.Checked = true;
            mnuOptionsBorder3D.Checked = false;
        }

        private void mnuOptionsBorder3D_Click(object sender, System.EventArgs e)
        {
            ctlImage.BorderWidth = 2;
            mnuOptionsBorderNone.Checked = false;
            mnuOptionsBorderSingle.Checked = false;
            mnuOptionsBorder3D.Checked = true;
        }


        private void mnuOptionsScrollBarsNone_Click(object sender, System.EventArgs e)
        {
            // Each scroll-bar item only sets ScrollBars on the control. The marks are redrawn from
            // the control when the Properties menu next opens.
            ctlImage.ScrollBars = ScrollBarsEnum.NONE;
        }

        private void mnuOptionsScrollBarsAuto_Click(object sender, System.EventArgs e)
        {
            ctlImage.ScrollBars = ScrollBarsEnum.AUTO;
        }

        private void mnuOptionsScrollBarsHorizontal_Click(object sender, System.EventArgs e)
        {
            ctlImage.ScrollBars = ScrollBarsEnum.HORIZONTAL;
        }

        private void mnuOptionsScrollBarsVertical_Click(object sender, System.EventArgs e)
        {
            ctlImage.ScrollBars = ScrollBarsEnum.VERTICAL;
        }

        private void mnuOptionsScrollBarsBoth_Click(object sender, System.EventArgs e)
        {
            ctlImage.ScrollBars = ScrollBarsEnum.BOTH;
        }

        private void mnuProfile_Popup(object sender, System.EventArgs e)
        {
            // Checks the item whose text equals the control's current Profile, using a
            // case-sensitive String.Compare. A profile name with no matching item leaves every
            // item unchecked.
            for (int i = 0; i <= profileList.GetUpperBound(0); i++)
            {
                this.profileList[i].Checked = (String.Compare(profileList[i].Text, ctlImage.Profile) == 0);
            }

        }

        private void mnuProfileChild_Click(object sender, EventArgs e)
        {
            // The clicked item's text is used as the profile name.
            ctlImage.Profile = ((MenuItem)sender).Text;
        }

        #endregion

        #region Windows Form Designer generated code
		/// <summary>
		/// Frees the components container when it exists, then lets the base Form release its
		/// window and child controls.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.mainMenu1 = new System.Windows.Forms.MainMenu();
            this.mnuFile = new System.Windows.Forms.MenuItem();
            this.mnuFileOpen = new System.Windows.Forms.MenuItem();
            this.mnuFileSave = new System.Windows.Forms.MenuItem();
            this.menuItem1 = new System.Windows.Forms.MenuItem();
            this.mnuFileExit = new System.Windows.Forms.MenuItem();
            this.mnuEdit = new System.Windows.Forms.MenuItem();
            this.mnuEditAverage = new System.Windows.Forms.MenuItem();
            this.mnuEditBrightness = new System.Windows.Forms.MenuItem();
            this.mnuEditBrightnessIncrease = new System.Windows.Forms.MenuItem();
            this.mnuEditBrightnessDecrease = new System.Windows.Forms.MenuItem();
            this.mnuEditColorReduction = new System.Windows.Forms.MenuItem();
            this.mnuEditColorReduction2 = new System.Windows.Forms.MenuItem();
            this.mnuEditColorReduction16 = new System.Windows.Forms.MenuItem();
            this.mnuEditColorReduction256 = new System.Windows.Forms.MenuItem();
            this.mnuEditContrast = new System.Windows.Forms.MenuItem();
            this.mnuEditContrastIncrease = new System.Windows.Forms.MenuItem();
            this.mnuEditContrastDecrease = new System.Windows.Forms.MenuItem();
            this.mnuEditCrop = new System.Windows.Forms.MenuItem();
            this.mnuEditDespeckle = new System.Windows.Forms.MenuItem();
            this.mnuEditDespeckleLess = new System.Windows.Forms.MenuItem();
            this.mnuEditDespeckleNormal = new System.Windows.Forms.MenuItem();
            this.mnuEditDespeckleMore = new System.Windows.Forms.MenuItem();
            this.mnuEditDither = new System.Windows.Forms.MenuItem();
            this.mnuEditDither2 = new System.Windows.Forms.MenuItem();
            this.mnuEditDither16 = new System.Windows.Forms.MenuItem();
            this.mnuEditRank = new System.Windows.Forms.MenuItem();
            this.mnuEditFilterInfinity = new System.Windows.Forms.MenuItem();
            this.mnuEditFilterMin = new System.Windows.Forms.MenuItem();
            this.mnuEditFilterMedian = new System.Windows.Forms.MenuItem();
            this.mnuEditFilterMax = new System.Windows.Forms.MenuItem();
            this.mnuEditHistogramStretch = new System.Windows.Forms.MenuItem();
            this.mnuEditInvert = new System.Windows.Forms.MenuItem();
            this.menuOverlay = new System.Windows.Forms.MenuItem();
            this.mnuEditOverlayBuffer = new System.Windows.Forms.MenuItem();
            this.mnuEditOverlayDate = new System.Windows.Forms.MenuItem();
            this.mnuEditReflect = new System.Windows.Forms.MenuItem();
            this.mnuEditReflectLake = new System.Windows.Forms.MenuItem();
            this.mnuEditReflectMirror = new System.Windows.Forms.MenuItem();
            this.mnuEditScale = new System.Windows.Forms.MenuItem();
            this.mnuEditScale25 = new System.Windows.Forms.MenuItem();
            this.mnuEditScale50 = new System.Windows.Forms.MenuItem();
            this.mnuEditScale100 = new System.Windows.Forms.MenuItem();
            this.mnuEditSharpen = new System.Windows.Forms.MenuItem();
            this.mnuEditSharpenLess = new System.Windows.Forms.MenuItem();
            this.mnuEditSharpenNormal = new System.Windows.Forms.MenuItem();
            this.mnuEditSharpenMore = new System.Windows.Forms.MenuItem();
            this.mnuEditThreshold = new System.Windows.Forms.MenuItem();
            this.menuItem2 = new System.Windows.Forms.MenuItem();
            this.mnuEditClear = new System.Windows.Forms.MenuItem();
            this.mnuEditUndo = new System.Windows.Forms.MenuItem();
            this.mnuOptions = new System.Windows.Forms.MenuItem();
            this.mnuOptionsAimer = new System.Windows.Forms.MenuItem();
            this.mnuOptionsBorder = new System.Windows.Forms.MenuItem();
            this.mnuOptionsBorderNone = new System.Windows.Forms.MenuItem();
            this.mnuOptionsBorderSingle = new System.Windows.Forms.MenuItem();
            this.mnuOptionsBorder3D = new System.Windows.Forms.MenuItem();
            this.mnuOptionsConnected = new System.Windows.Forms.MenuItem();
            this.mnuOptionsFilename = new System.Windows.Forms.MenuItem();
            this.mnuOptionsIllumination = new System.Windows.Forms.MenuItem();
            this.mnuMode = new System.Windows.Forms.MenuItem();
            this.mnuOptionsModeAutoSize = new System.Windows.Forms.MenuItem();
            this.mnuOptionsModeNormal = new System.Windows.Forms.MenuItem();
            this.mnuOptionsModeCenter = new System.Windows.Forms.MenuItem();
            this.mnuOptionsModeStretch = new System.Windows.Forms.MenuItem();
            this.mnuOptionsModeZoom = new System.Windows.Forms.MenuItem();
            this.mnuOptionsTrace = new System.Windows.Forms.MenuItem();
            this.mnuOptionsZoom = new System.Windows.Forms.MenuItem();
            this.mnuOptionsZoom25 = new System.Windows.Forms.MenuItem();
            this.mnuOptionsZoom50 = new System.Windows.Forms.MenuItem();
            this.mnuOptionsZoom100 = new System.Windows.Forms.MenuItem();
            this.mnuOptionsZoom200 = new System.Windows.Forms.MenuItem();
            this.menuItem9 = new System.Windows.Forms.MenuItem();
            this.mnuOptionsZoomIncrease = new System.Windows.Forms.MenuItem();
            this.mnuOptionsZoomDecrease = new System.Windows.Forms.MenuItem();
            this.mnuOptionsScrollBars = new System.Windows.Forms.MenuItem();
            this.mnuOptionsScrollBarsNone = new System.Windows.Forms.MenuItem();
            this.mnuOptionsScrollBarsAuto = new System.Windows.Forms.MenuItem();
            this.mnuOptionsScrollBarsHorizontal = new System.Windows.Forms.MenuItem();
            this.mnuOptionsScrollBarsVertical = new System.Windows.Forms.MenuItem();
            this.mnuOptionsScrollBarsBoth = new System.Windows.Forms.MenuItem();
            this.mnuProfile = new System.Windows.Forms.MenuItem();
            this.mnuOptionsAimerHold = new System.Windows.Forms.MenuItem();
            this.menuItem8 = new System.Windows.Forms.MenuItem();
            this.menuItem6 = new System.Windows.Forms.MenuItem();
            this.menuItem7 = new System.Windows.Forms.MenuItem();
            this.saveFileDialog1 = new System.Windows.Forms.SaveFileDialog();
            this.openFileDialog1 = new System.Windows.Forms.OpenFileDialog();
            this.ctlImage = new Honeywell.DataCollection.WinCE.Imaging.ImageControl();
            this.SuspendLayout();
            // 
            // mainMenu1
            // 
            this.mainMenu1.MenuItems.Add(this.mnuFile);
            this.mainMenu1.MenuItems.Add(this.mnuEdit);
            this.mainMenu1.MenuItems.Add(this.mnuOptions);
            this.mainMenu1.MenuItems.Add(this.mnuProfile);
            // 
            // mnuFile
            // 
            this.mnuFile.MenuItems.Add(this.mnuFileOpen);
            this.mnuFile.MenuItems.Add(this.mnuFileSave);
            this.mnuFile.MenuItems.Add(this.menuItem1);
            this.mnuFile.MenuItems.Add(this.mnuFileExit);
            this.mnuFile.Text = "File";
            // 
            // mnuFileOpen
            // 
            this.mnuFileOpen.Text = "Open";
            this.mnuFileOpen.Click += new System.EventHandler(this.mnuFileOpen_Click);
            // 
            // mnuFileSave
            // 
            this.mnuFileSave.Text = "Save As";
            this.mnuFileSave.Click += new System.EventHandler(this.mnuFileSave_Click);
            // 
            // menuItem1
            // 
            this.menuItem1.Text = "-";
            // 
            // mnuFileExit
            // 
            this.mnuFileExit.Text = "Exit\tESC";
            this.mnuFileExit.Click += new System.EventHandler(this.mnuFileExit_Click);
            // 
            // mnuEdit
            // 
            this.mnuEdit.MenuItems.Add(this.mnuEditAverage);
            this.mnuEdit.MenuItems.Add(this.mnuEditBrightness);
            this.mnuEdit.MenuItems.Add(this.mnuEditColorReduction);
            this.mnuEdit.MenuItems.Add(this.mnuEditContrast);
            this.mnuEdit.MenuItems.Add(this.mnuEditCrop);
            this.mnuEdit.MenuItems.Add(this.mnuEditDespeckle);
            this.mnuEdit.MenuItems.Add(this.mnuEditDither);
            this.mnuEdit.MenuItems.Add(this.mnuEditRank);
            this.mnuEdit.MenuItems.Add(this.mnuEditHistogramStretch);
            this.mnuEdit.MenuItems.Add(this.mnuEditInvert);
            this.mnuEdit.MenuItems.Add(this.menuOverlay);
            this.mnuEdit.MenuItems.Add(this.mnuEditReflect);
            this.mnuEdit.MenuItems.Add(this.mnuEditScale);
            this.mnuEdit.MenuItems.Add(this.mnuEditSharpen);
            this.mnuEdit.MenuItems.Add(this.mnuEditThreshold);
            this.mnuEdit.MenuItems.Add(this.menuItem2);
            this.mnuEdit.MenuItems.Add(this.mnuEditClear);
            this.mnuEdit.MenuItems.Add(this.mnuEditUndo);
            this.mnuEdit.Text = "Edit";
            // 
            // mnuEditAverage
            // 
            this.mnuEditAverage.Text = "Average\tA";
            this.mnuEditAverage.Click += new System.EventHandler(this.mnuEditAverage_Click);
            // 
            // mnuEditBrightness
            // 
            this.mnuEditBrightness.MenuItems.Add(this.mnuEditBrightnessIncrease);
            this.mnuEditBrightness.MenuItems.Add(this.mnuEditBrightnessDecrease);
            this.mnuEditBrightness.Text = "Brightness";
            // 
            // mnuEditBrightnessIncrease
            // 
            this.mnuEditBrightnessIncrease.Text = "Increase\tB";
            this.mnuEditBrightnessIncrease.Click += new System.EventHandler(this.mnuEditBrightnessIncrease_Click);
            // 
            // mnuEditBrightnessDecrease
            // 
            this.mnuEditBrightnessDecrease.Text = "Decrease\tSFT+B";
            this.mnuEditBrightnessDecrease.Click += new System.EventHandler(this.mnuEditBrightnessDecrease_Click);
            // 
            // mnuEditColorReduction
            // 
            this.mnuEditColorReduction.MenuItems.Add(this.mnuEditColorReduction2);
            this.mnuEditColorReduction.MenuItems.Add(this.mnuEditColorReduction16);
            this.mnuEditColorReduction.MenuItems.Add(this.mnuEditColorReduction256);
            this.mnuEditColorReduction.Text = "Color Reduction";
            // 
            // mnuEditColorReduction2
            // 
            this.mnuEditColorReduction2.Text = "2 Color";
            this.mnuEditColorReduction2.Click += new System.EventHandler(this.mnuEditColorReduction2_Click);
            // 
            // mnuEditColorReduction16
            // 
            this.mnuEditColorReduction16.Text = "16 Color";
            this.mnuEditColorReduction16.Click += new System.EventHandler(this.mnuEditColorReduction16_Click);
            // 
            // mnuEditColorReduction256
            // 
            this.mnuEditColorReduction256.Text = "256 Colors";
            this.mnuEditColorReduction256.Click += new System.EventHandler(this.mnuEditColorReduction256_Click);
            // 
            // mnuEditContrast
            // 
            this.mnuEditContrast.MenuItems.Add(this.mnuEditContrastIncrease);
            this.mnuEditContrast.MenuItems.Add(this.mnuEditContrastDecrease);
            this.mnuEditContrast.Text = "Contrast";
            // 
            // mnuEditContrastIncrease
            // 
            this.mnuEditContrastIncrease.Text = "Increase\tC";
            this.mnuEditContrastIncrease.Click += new System.EventHandler(this.mnuEditContrastIncrease_Click);
            // 
            // mnuEditContrastDecrease
            // 
            this.mnuEditContrastDecrease.Text = "Decrease\tSFT+C";
            this.mnuEditContrastDecrease.Click += new System.EventHandler(this.mnuEditContrastDecrease_Click);
            // 
            // mnuEditCrop
            // 
            this.mnuEditCrop.Text = "Crop";
            this.mnuEditCrop.Click += new System.EventHandler(this.mnuEditCrop_Click);
            // 
            // mnuEditDespeckle
            // 
            this.mnuEditDespeckle.MenuItems.Add(this.mnuEditDespeckleLess);
            this.mnuEditDespeckle.MenuItems.Add(this.mnuEditDespeckleNormal);
            this.mnuEditDespeckle.MenuItems.Add(this.mnuEditDespeckleMore);
            this.mnuEditDespeckle.Text = "Despeckle";
            // 
            // mnuEditDespeckleLess
            // 
            this.mnuEditDespeckleLess.Text = "Less";
            this.mnuEditDespeckleLess.Click += new System.EventHandler(this.mnuEditDespeckleLess_Click);
            // 
            // mnuEditDespeckleNormal
            // 
            this.mnuEditDespeckleNormal.Text = "Normal";
            this.mnuEditDespeckleNormal.Click += new System.EventHandler(this.mnuEditDespeckleNormal_Click);
            // 
            // mnuEditDespeckleMore
            // 
            this.mnuEditDespeckleMore.Text = "More";
            this.mnuEditDespeckleMore.Click += new System.EventHandler(this.mnuEditDespeckleMore_Click);
            // 
            // mnuEditDither
            // 
            this.mnuEditDither.MenuItems.Add(this.mnuEditDither2);
            this.mnuEditDither.MenuItems.Add(this.mnuEditDither16);
            this.mnuEditDither.Text = "Dither";
            // 
            // mnuEditDither2
            // 
            this.mnuEditDither2.Text = "2 Color";
            this.mnuEditDither2.Click += new System.EventHandler(this.mnuEditDither2_Click);
            // 
            // mnuEditDither16
            // 
            this.mnuEditDither16.Text = "16 Color";
            this.mnuEditDither16.Click += new System.EventHandler(this.mnuEditDither16_Click);
            // 
            // mnuEditRank
            // 
            this.mnuEditRank.MenuItems.Add(this.mnuEditFilterInfinity);
            this.mnuEditRank.MenuItems.Add(this.mnuEditFilterMin);
            this.mnuEditRank.MenuItems.Add(this.mnuEditFilterMedian);
            this.mnuEditRank.MenuItems.Add(this.mnuEditFilterMax);
            this.mnuEditRank.Text = "Filter";
            // 
            // mnuEditFilterInfinity
            // 
            this.mnuEditFilterInfinity.Text = "Infinity Filter";
            this.mnuEditFilterInfinity.Click += new System.EventHandler(this.mnuEditFilterInfinity_Click);
            // 
            // mnuEditFilterMin
            // 
            this.mnuEditFilterMin.Text = "Min (dilation)";
            this.mnuEditFilterMin.Click += new System.EventHandler(this.mnuEditFilterMin_Click);
            // 
            // mnuEditFilterMedian
            // 
            this.mnuEditFilterMedian.Text = "Median";
            this.mnuEditFilterMedian.Click += new System.EventHandler(this.mnuEditFilterMedian_Click);
            // 
            // mnuEditFilterMax
            // 
            this.mnuEditFilterMax.Text = "Max (errosion)";
            this.mnuEditFilterMax.Click += new System.EventHandler(this.mnuEditFilterMax_Click);
            // 
            // mnuEditHistogramStretch
            // 
            this.mnuEditHistogramStretch.Text = "Histogram\tH";
            this.mnuEditHistogramStretch.Click += new System.EventHandler(this.mnuEditHistogramStretch_Click);
            // 
            // mnuEditInvert
            // 
            this.mnuEditInvert.Text = "Invert\tI";
            this.mnuEditInvert.Click += new System.EventHandler(this.mnuEditInvert_Click);
            // 
            // menuOverlay
            // 
            this.menuOverlay.MenuItems.Add(this.mnuEditOverlayBuffer);
            this.menuOverlay.MenuItems.Add(this.mnuEditOverlayDate);
            this.menuOverlay.Text = "Overlay";
            // 
            // mnuEditOverlayBuffer
            // 
            this.mnuEditOverlayBuffer.Text = "Buffer";
            this.mnuEditOverlayBuffer.Click += new System.EventHandler(this.mnuEditOverlayBuffer_Click);
            // 
            // mnuEditOverlayDate
            // 
            this.mnuEditOverlayDate.Text = "Time/Date";
            this.mnuEditOverlayDate.Click += new System.EventHandler(this.mnuEditOverlayDate_Click);
            // 
            // mnuEditReflect
            // 
            this.mnuEditReflect.MenuItems.Add(this.mnuEditReflectLake);
            this.mnuEditReflect.MenuItems.Add(this.mnuEditReflectMirror);
            this.mnuEditReflect.Text = "Reflect";
            // 
            // mnuEditReflectLake
            // 
            this.mnuEditReflectLake.Text = "Lake";
            this.mnuEditReflectLake.Click += new System.EventHandler(this.mnuEditReflectLake_Click);
            // 
            // mnuEditReflectMirror
            // 
            this.mnuEditReflectMirror.Text = "Mirror";
            this.mnuEditReflectMirror.Click += new System.EventHandler(this.mnuEditReflectMirror_Click);
            // 
            // mnuEditScale
            // 
            this.mnuEditScale.MenuItems.Add(this.mnuEditScale25);
            this.mnuEditScale.MenuItems.Add(this.mnuEditScale50);
            this.mnuEditScale.MenuItems.Add(this.mnuEditScale100);
            this.mnuEditScale.Text = "Scale";
            // 
            // mnuEditScale25
            // 
            this.mnuEditScale25.Text = "25";
            this.mnuEditScale25.Click += new System.EventHandler(this.mnuEditScale25_Click);
            // 
            // mnuEditScale50
            // 
            this.mnuEditScale50.Text = "50";
            this.mnuEditScale50.Click += new System.EventHandler(this.mnuEditScale50_Click);
            // 
            // mnuEditScale100
            // 
            this.mnuEditScale100.Text = "100";
            this.mnuEditScale100.Click += new System.EventHandler(this.mnuEditScale100_Click);
            // 
            // mnuEditSharpen
            // 
            this.mnuEditSharpen.MenuItems.Add(this.mnuEditSharpenLess);
            this.mnuEditSharpen.MenuItems.Add(this.mnuEditSharpenNormal);
            this.mnuEditSharpen.MenuItems.Add(this.mnuEditSharpenMore);
            this.mnuEditSharpen.Text = "Sharpen";
            // 
            // mnuEditSharpenLess
            // 
            this.mnuEditSharpenLess.Text = "Less";
            this.mnuEditSharpenLess.Click += new System.EventHandler(this.mnuEditSharpenLess_Click);
            // 
            // mnuEditSharpenNormal
            // 
            this.mnuEditSharpenNormal.Text = "Normal";
            this.mnuEditSharpenNormal.Click += new System.EventHandler(this.mnuEditSharpenNormal_Click);
            // 
            // mnuEditSharpenMore
            // 
            this.mnuEditSharpenMore.Text = "More";
            this.mnuEditSharpenMore.Click += new System.EventHandler(this.mnuEditSharpenMore_Click);
            // 
            // mnuEditThreshold
            // 
            this.mnuEditThreshold.Text = "Threshold\tT";
            this.mnuEditThreshold.Click += new System.EventHandler(this.mnuEditThreshold_Click);
            // 
            // menuItem2
            // 
            this.menuItem2.Text = "-";
            // 
            // mnuEditClear
            // 
            this.mnuEditClear.Text = "Clear";
            this.mnuEditClear.Click += new System.EventHandler(this.mnuEditClear_Click);
            // 
            // mnuEditUndo
            // 
            this.mnuEditUndo.Text = "Undo\tU";
            this.mnuEditUndo.Click += new System.EventHandler(this.mnuEditUndo_Click);
            // 
            // mnuOptions
            // 
            this.mnuOptions.MenuItems.Add(this.mnuOptionsAimer);
            this.mnuOptions.MenuItems.Add(this.mnuOptionsBorder);
            this.mnuOptions.MenuItems.Add(this.mnuOptionsConnected);
            this.mnuOptions.MenuItems.Add(this.mnuOptionsFilename);
            this.mnuOptions.MenuItems.Add(this.mnuOptionsIllumination);
            this.mnuOptions.MenuItems.Add(this.mnuMode);
            this.mnuOptions.MenuItems.Add(this.mnuOptionsTrace);
            this.mnuOptions.MenuItems.Add(this.mnuOptionsZoom);
            this.mnuOptions.MenuItems.Add(this.mnuOptionsScrollBars);
            this.mnuOptions.Text = "Properties";
            this.mnuOptions.Popup += new System.EventHandler(this.mnuOptions_Popup);
            // 
            // mnuOptionsAimer
            // 
            this.mnuOptionsAimer.Text = "Aimer";
            this.mnuOptionsAimer.Click += new System.EventHandler(this.mnuOptionsAimer_Click);
            // 
            // mnuOptionsBorder
            // 
            this.mnuOptionsBorder.MenuItems.Add(this.mnuOptionsBorderNone);
            this.mnuOptionsBorder.MenuItems.Add(this.mnuOptionsBorderSingle);
            this.mnuOptionsBorder.MenuItems.Add(this.mnuOptionsBorder3D);
            this.mnuOptionsBorder.Text = "Border Width";
            // 
            // mnuOptionsBorderNone
            // 
            this.mnuOptionsBorderNone.Text = "0";
            this.mnuOptionsBorderNone.Click += new System.EventHandler(this.mnuOptionsBorderNone_Click);
            // 
            // mnuOptionsBorderSingle
            // 
            this.mnuOptionsBorderSingle.Text = "1";
            this.mnuOptionsBorderSingle.Click += new System.EventHandler(this.mnuOptionsBorderSingle_Click);
            // 
            // mnuOptionsBorder3D
            // 
            this.mnuOptionsBorder3D.Text = "2";
            this.mnuOptionsBorder3D.Click += new System.EventHandler(this.mnuOptionsBorder3D_Click);
            // 
            // mnuOptionsConnected
            // 
            this.mnuOptionsConnected.Text = "Connected";
            this.mnuOptionsConnected.Click += new System.EventHandler(this.mnuOptionsConnected_Click);
            // 
            // mnuOptionsFilename
            // 
            this.mnuOptionsFilename.Text = "Filename";
            // 
            // mnuOptionsIllumination
            // 
            this.mnuOptionsIllumination.Checked = true;
            this.mnuOptionsIllumination.Text = "Illumination";
            this.mnuOptionsIllumination.Click += new System.EventHandler(this.mnuOptionsIllumination_Click);
            // 
            // mnuMode
            // 
            this.mnuMode.MenuItems.Add(this.mnuOptionsModeAutoSize);
            this.mnuMode.MenuItems.Add(this.mnuOptionsModeNormal);
            this.mnuMode.MenuItems.Add(this.mnuOptionsModeCenter);
            this.mnuMode.MenuItems.Add(this.mnuOptionsModeStretch);
            this.mnuMode.MenuItems.Add(this.mnuOptionsModeZoom);
            this.mnuMode.Text = "Size Mode";
            // 
            // mnuOptionsModeAutoSize
            // 
            this.mnuOptionsModeAutoSize.Text = "AutoSize";
            this.mnuOptionsModeAutoSize.Click += new System.EventHandler(this.mnuOptionsModeAutoSize_Click);
            // 
            // mnuOptionsModeNormal
            // 
            this.mnuOptionsModeNormal.Text = "Normal";
            this.mnuOptionsModeNormal.Click += new System.EventHandler(this.mnuOptionsModeNormal_Click);
            // 
            // mnuOptionsModeCenter
            // 
            this.mnuOptionsModeCenter.Checked = true;
            this.mnuOptionsModeCenter.Text = "Center";
            this.mnuOptionsModeCenter.Click += new System.EventHandler(this.mnuOptionsModeCenter_Click);
            // 
            // mnuOptionsModeStretch
            // 
            this.mnuOptionsModeStretch.Text = "Stretch";
            this.mnuOptionsModeStretch.Click += new System.EventHandler(this.mnuOptionsModeStretch_Click);
            // 
            // mnuOptionsModeZoom
            // 
            this.mnuOptionsModeZoom.Text = "Zoom";
            this.mnuOptionsModeZoom.Click += new System.EventHandler(this.mnuOptionsModeZoom_Click);
            // 
            // mnuOptionsTrace
            // 
            this.mnuOptionsTrace.Text = "TraceMode";
            this.mnuOptionsTrace.Click += new System.EventHandler(this.mnuOptionsTrace_Click);
            // 
            // mnuOptionsZoom
            // 
            this.mnuOptionsZoom.MenuItems.Add(this.mnuOptionsZoom25);
            this.mnuOptionsZoom.MenuItems.Add(this.mnuOptionsZoom50);
            this.mnuOptionsZoom.MenuItems.Add(this.mnuOptionsZoom100);
            this.mnuOptionsZoom.MenuItems.Add(this.mnuOptionsZoom200);
            this.mnuOptionsZoom.MenuItems.Add(this.menuItem9);
            this.mnuOptionsZoom.MenuItems.Add(this.mnuOptionsZoomIncrease);
            this.mnuOptionsZoom.MenuItems.Add(this.mnuOptionsZoomDecrease);
            this.mnuOptionsZoom.Text = "Zoom";
            // 
            // mnuOptionsZoom25
            // 
            this.mnuOptionsZoom25.Text = "25";
            this.mnuOptionsZoom25.Click += new System.EventHandler(this.mnuOptionsZoom25_Click);
            // 
            // mnuOptionsZoom50
            // 
            this.mnuOptionsZoom50.Text = "50";
            this.mnuOptionsZoom50.Click += new System.EventHandler(this.mnuOptionsZoom50_Click);
            // 
            // mnuOptionsZoom100
            // 
            this.mnuOptionsZoom100.Checked = true;
            this.mnuOptionsZoom100.Text = "100";
            this.mnuOptionsZoom100.Click += new System.EventHandler(this.mnuOptionsZoom100_Click);
            // 
            // mnuOptionsZoom200
            // 
            this.mnuOptionsZoom200.Text = "200";
            this.mnuOptionsZoom200.Click += new System.EventHandler(this.mnuOptionsZoom200_Click);
            // 
            // menuItem9
            // 
            this.menuItem9.Text = "-";
            // 
            // mnuOptionsZoomIncrease
            // 
            this.mnuOptionsZoomIncrease.Text = "Increase\tZ";
            this.mnuOptionsZoomIncrease.Click += new System.EventHandler(this.mnuOptionsZoomIncrease_Click);
            // 
            // mnuOptionsZoomDecrease
            // 
            this.mnuOptionsZoomDecrease.Text = "Decrease\t SFT+Z";
            this.mnuOptionsZoomDecrease.Click += new System.EventHandler(this.mnuOptionsZoomDecrease_Click);
            // 
            // mnuOptionsScrollBars
            // 
            this.mnuOptionsScrollBars.MenuItems.Add(this.mnuOptionsScrollBarsNone);
            this.mnuOptionsScrollBars.MenuItems.Add(this.mnuOptionsScrollBarsAuto);
            this.mnuOptionsScrollBars.MenuItems.Add(this.mnuOptionsScrollBarsHorizontal);
            this.mnuOptionsScrollBars.MenuItems.Add(this.mnuOptionsScrollBarsVertical);
            this.mnuOptionsScrollBars.MenuItems.Add(this.mnuOptionsScrollBarsBoth);
            this.mnuOptionsScrollBars.Text = "ScrollBars";
            // 
            // mnuOptionsScrollBarsNone
            // 
            this.mnuOptionsScrollBarsNone.Checked = true;
            this.mnuOptionsScrollBarsNone.Text = "None";
            this.mnuOptionsScrollBarsNone.Click += new System.EventHandler(this.mnuOptionsScrollBarsNone_Click);
            // 
            // mnuOptionsScrollBarsAuto
            // 
            this.mnuOptionsScrollBarsAuto.Text = "Auto";
            this.mnuOptionsScrollBarsAuto.Click += new System.EventHandler(this.mnuOptionsScrollBarsAuto_Click);
            // 
            // mnuOptionsScrollBarsHorizontal
            // 
            this.mnuOptionsScrollBarsHorizontal.Text = "Horizontal";
            this.mnuOptionsScrollBarsHorizontal.Click += new System.EventHandler(this.mnuOptionsScrollBarsHorizontal_Click);
            // 
            // mnuOptionsScrollBarsVertical
            // 
            this.mnuOptionsScrollBarsVertical.Text = "Vertical";
            this.mnuOptionsScrollBarsVertical.Click += new System.EventHandler(this.mnuOptionsScrollBarsVertical_Click);
            // 
            // mnuOptionsScrollBarsBoth
            // 
            this.mnuOptionsScrollBarsBoth.Text = "Both";
            this.mnuOptionsScrollBarsBoth.Click += new System.EventHandler(this.mnuOptionsScrollBarsBoth_Click);
            // 
            // mnuProfile
            // 
            this.mnuProfile.Text = "Profile";
            this.mnuProfile.Popup += new System.EventHandler(this.mnuProfile_Popup);
            // 
            // mnuOptionsAimerHold
            // 
            this.mnuOptionsAimerHold.Text = "";
            // 
            // menuItem8
            // 
            this.menuItem8.Text = "";
            // 
            // menuItem6
            // 
            this.menuItem6.Text = "";
            // 
            // menuItem7
            // 
            this.menuItem7.Text = "";
            // 
            // saveFileDialog1
            // 
            this.saveFileDialog1.Filter = "All Files (*.*)|*.*|Bitmap (*.bmp)|*.bmp|JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png";
            // 
            // openFileDialog1
            // 
            this.openFileDialog1.Filter = "All Files (*.*)|*.*|Bitmap (*.bmp)|*.bmp|JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png";
            // 
            // ctlImage
            // 
            this.ctlImage.BorderWidth = ((uint)(1u));
            this.ctlImage.ConfigFilePath = "/Honeywell/ImagingProfiles.exm";
            this.ctlImage.Location = new System.Drawing.Point(0, 37);
            this.ctlImage.Name = "ctlImage";
            this.ctlImage.Profile = "Normal";
            this.ctlImage.ScrollBars = Honeywell.DataCollection.Imaging.ScrollBarsEnum.AUTO;
            this.ctlImage.Size = new System.Drawing.Size(235, 181);
            this.ctlImage.SizeMode = Honeywell.DataCollection.Imaging.SizeModeEnum.ZOOM;
            this.ctlImage.TabIndex = 0;
            this.ctlImage.Text = "imageControl1";
            this.ctlImage.TraceMode = false;
            this.ctlImage.ZoomValue = 36.40625;
            // 
            // frmImgProc
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit;
            this.ClientSize = new System.Drawing.Size(238, 269);
            this.Controls.Add(this.ctlImage);
            this.KeyPreview = true;
            this.Menu = this.mainMenu1;
            this.MinimizeBox = false;
            this.Name = "frmImgProc";
            this.Text = "Full Imaging Test";
            this.Closing += new System.ComponentModel.CancelEventHandler(this.frmImgProc_Closing);
            this.KeyUp += new System.Windows.Forms.KeyEventHandler(this.frmImgProc_KeyUp);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.frmImgProc_KeyDown);
            this.Load += new System.EventHandler(this.frmImgProc_Load);
            this.ResumeLayout(false);

        }
		#endregion
    }
}
