/*
 * Drives the imaging form through its menu items, keys and dialogs, and checks the picture
 * control's state and pixels. Each test gets a fresh temp folder holding a 64 x 48 grey frame, and
 * IMAGER_FRAME names that frame, so the imager reads it. Start opens the form and fetches its
 * picture control by reflection. Click and Key fire menu items and the key handler directly. Shoot
 * saves what the control shows and reads it back as grey levels, and After reloads the frame
 * before each action, so every edit is measured against the same untouched picture.
 */
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using FullImageTest_CF2;
using Honeywell.DataCollection.Imaging;
using Honeywell.DataCollection.WinCE.Imaging;
using Xunit;

namespace CSharpTests
{
    /// <summary>004 Full Imaging Test, through frmImgProc as its Main starts it.</summary>
    public class ImageTests : IDisposable
    {
        /// <summary>
        /// xUnit makes a new instance for every test, so each test gets its own folder, built in
        /// the constructor and removed in Dispose.
        /// </summary>
        readonly string dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString());
        readonly string picture;
        frmImgProc form;
        ImageControl image;

        /// <summary>The grey pixels of the picture shown.</summary>
        class Shot
        {
            /// <summary>
            /// Grey holds the pixels row by row, so At(x, y) reads index y * Width + x.
            /// </summary>
            public int Width, Height;
            public int[] Grey;
            public double Mean, Variance;

            public int At(int x, int y) { return Grey[y * Width + x]; }
        }

        public ImageTests()
        {
            // The imager sees a light gradient (170 to 250) with a dark square and one dark speck.
            Directory.CreateDirectory(dir);
            picture = Path.Combine(dir, "frame.png");
            using (Bitmap frame = new Bitmap(64, 48))
            {
                for (int y = 0; y < 48; y++)
                    for (int x = 0; x < 64; x++)
                    {
                        // Inside the 8 x 8 square (x 40-47, y 10-17) the grey is 20. Elsewhere it
                        // rises with x, from 170 at x = 0 to 250 at x = 63; x = 32 gives 170 +
                        // 2560 / 63 = 210. Every row is the same, so each column outside the
                        // square has one level.
                        int grey = x >= 40 && x < 48 && y >= 10 && y < 18 ? 20 : 170 + x * 80 / 63;
                        frame.SetPixel(x, y, Color.FromArgb(grey, grey, grey));
                    }
                // The lone black pixel at (5, 40) sits among grey 176 (170 + 400 / 63), far from
                // the square, so the despeckle and median checks can tell the two apart.
                frame.SetPixel(5, 40, Color.Black);
                frame.Save(picture, System.Drawing.Imaging.ImageFormat.Png);
            }
            // Imager.ReadFrame reads this path at each capture, so a test can point it elsewhere
            // before Start.
            Environment.SetEnvironmentVariable("IMAGER_FRAME", picture);
        }

        public void Dispose()
        {
            if (form != null && !form.IsDisposed)
                form.Close();
            Directory.Delete(dir, true);
        }

        void Start()
        {
            form = new frmImgProc();
            form.Show();
            // The picture control is a private field of the form, so it is reached by reflection,
            // like the other controls here.
            image = Ui.Get<ImageControl>(form, "ctlImage");
        }

        /// <summary>
        /// PerformClick raises Click without opening the menu, so no Popup handler runs; tests that
        /// check marks after a Popup raise it with Ui.Open.
        /// </summary>
        void Click(string item) { Ui.Get<MenuItem>(form, item).PerformClick(); }

        /// <summary>
        /// Calls OnKeyDown directly, skipping the message loop and its dialog-key step; Ui.Press is
        /// the route that goes through them.
        /// </summary>
        void Key(Keys key) { Ui.Call(form, "OnKeyDown", new KeyEventArgs(key)); }

        Shot Shoot()
        {
            string file = Path.Combine(dir, "shot.png");
            image.SaveFile(file, SaveFormat.PNG, 0);
            // Each call overwrites shot.png. Reading the bytes into a MemoryStream first keeps the
            // Bitmap from holding the file open, so the next Shoot can write it again.
            using (Bitmap b = new Bitmap(new MemoryStream(File.ReadAllBytes(file))))
            {
                Shot shot = new Shot { Width = b.Width, Height = b.Height, Grey = new int[b.Width * b.Height] };
                // Only the red channel is read as the grey level; the frame is built with equal R,
                // G and B.
                for (int y = 0; y < b.Height; y++)
                    for (int x = 0; x < b.Width; x++)
                        shot.Grey[y * b.Width + x] = b.GetPixel(x, y).R;
                shot.Mean = shot.Grey.Average();
                // Variance is the mean squared distance from Mean, so spreading levels apart
                // raises it and evening them out lowers it.
                shot.Variance = shot.Grey.Average(g => (g - shot.Mean) * (g - shot.Mean));
                return shot;
            }
        }

        Shot Reload()
        {
            image.LoadFile(picture, SaveFormat.PNG);
            return Shoot();
        }

        Shot After(Action act)
        {
            // Reload's shot is discarded; the call only resets the picture, so the action starts
            // from the original frame.
            Reload();
            act();
            return Shoot();
        }

        Shot After(string item) { return After(() => Click(item)); }

        Shot After(Keys key) { return After(() => Key(key)); }

        [Fact]
        public void StartListsTheProfilesMarksTheCurrentOneAndConnects()
        {
            Start();
            MenuItem profiles = Ui.Get<MenuItem>(form, "mnuProfile");
            // After Popup is raised, the Profile menu must hold one item per entry of ProfileList,
            // in the same order, with only Normal checked.
            Ui.Open(profiles);
            Assert.Equal(image.ProfileList, profiles.MenuItems.Cast<MenuItem>().Select(m => m.Text));
            Assert.Equal(new[] { "Normal" }, profiles.MenuItems.Cast<MenuItem>().Where(m => m.Checked).Select(m => m.Text));
            Assert.True(image.Connected);

            // Picking the second profile must make it the control's Profile. Popup is raised again
            // before the checks, so the marks are read as an open menu shows them.
            profiles.MenuItems[1].PerformClick();
            Ui.Open(profiles);
            Assert.Equal(profiles.MenuItems[1].Text, image.Profile);
            Assert.True(profiles.MenuItems[1].Checked);
            Assert.False(profiles.MenuItems[0].Checked);
        }

        [Fact]
        public void StartWithNoFrameSaysConnectFailedAndCloses()
        {
            // This file is never created, so the imager has no frame when the form starts.
            Environment.SetEnvironmentVariable("IMAGER_FRAME", Path.Combine(dir, "none.png"));
            string caption = null;
            // The answer is queued before Start so that it is waiting when the box appears.
            Ui.Answer(box => { caption = box.Text; box.Close(); });
            Start();
            // The 100 ms pump lets the 20 ms answer timer fire and the form finish closing.
            Ui.Pump(100);
            Assert.Equal("Connect failed", caption);
            Assert.True(form.IsDisposed);
        }

        [Fact]
        public void ScanKeyCapturesLiveAndAHoldOverHalfASecondKeepsTheUndoSnapshot()
        {
            Start();
            // The scan key's code is Keys.A combined with Keys.F17, passed to both handlers as one
            // value.
            Keys scan = Keys.A | Keys.F17;
            Key(scan);
            Ui.Call(form, "OnKeyUp", new KeyEventArgs(scan));
            Assert.True(image.EnableCapture);
            // The wait of 600 ms is over half a second. The second press and release must then
            // stop capture and leave an undo snapshot in hdibOriginal.
            Ui.Pump(600);
            Key(scan);
            Ui.Call(form, "OnKeyUp", new KeyEventArgs(scan));
            Assert.False(image.EnableCapture);
            Assert.NotEqual(IntPtr.Zero, Ui.Get<IntPtr>(form, "hdibOriginal"));
            Shot frame = Shoot();
            Assert.Equal(64, frame.Width);

            Key(Keys.I);
            Assert.NotEqual(frame.Grey, Shoot().Grey);
            Click("mnuEditUndo");
            Assert.Equal(frame.Grey, Shoot().Grey);
            Key(Keys.I);
            Key(Keys.U);
            Assert.Equal(frame.Grey, Shoot().Grey);
        }

        [Fact]
        public void UndoBeforeAnySnapshotReportsAnError()
        {
            Start();
            string[] shown = new string[2];
            // The answers are used in order, one box each for the Undo menu item and the U key:
            // the first records the message text, the second the caption.
            Ui.Answer(box => { shown[0] = Ui.Message(box); box.Close(); }, box => { shown[1] = box.Text; box.Close(); });
            Click("mnuEditUndo");
            Key(Keys.U);
            Assert.Contains("handle", shown[0]);
            Assert.Equal("Imaging Error", shown[1]);
        }

        [Fact]
        public void SaveAsWritesTheChosenFormatAndOpenLoadsItBack()
        {
            Start();
            Reload();
            SaveFileDialog save = Ui.Get<SaveFileDialog>(form, "saveFileDialog1");
            OpenFileDialog open = Ui.Get<OpenFileDialog>(form, "openFileDialog1");
            var formats = new[] { System.Drawing.Imaging.ImageFormat.Bmp, System.Drawing.Imaging.ImageFormat.Jpeg, System.Drawing.Imaging.ImageFormat.Png };
            string[] names = { "saved.bmp", "saved.jpg", "saved.png" };
            // Mono's file dialog lists its folder on another thread; it is answered once that is done.
            Action<Form> accept = dialog => { Ui.Pump(500); ((Button)dialog.AcceptButton).PerformClick(); };
            Action<Form> cancel = dialog => { Ui.Pump(500); dialog.Close(); };
            for (int i = 0; i < 3; i++)
            {
                save.FileName = Path.Combine(dir, names[i]);
                // FilterIndex counts from 1, so indexes 2, 3 and 4 must write BMP, JPEG and PNG in
                // turn, as the saved file's RawFormat shows.
                save.FilterIndex = i + 2;
                // The answer is queued before the click because the click returns only once the
                // modal dialog has been closed.
                Ui.Answer(accept);
                Click("mnuFileSave");
                using (Image saved = Image.FromFile(save.FileName))
                    Assert.Equal(formats[i], saved.RawFormat);

                // Clearing first means the opened picture can come only from the saved file.
                Click("mnuEditClear");
                open.FileName = save.FileName;
                Ui.Answer(accept);
                Click("mnuFileOpen");
                Shot opened = Shoot();
                Assert.Equal(64, opened.Width);
                // Pixel (44, 12) lies in the square of grey 20; the range up to 40 allows for
                // JPEG's lossy compression.
                Assert.InRange(opened.At(44, 12), 0, 40);
            }

            // Cancel writes no file and opens none, though the dialogs still hold the last ones.
            byte[] kept = File.ReadAllBytes(save.FileName);
            // Inverting after the last save makes the picture differ from the file, so a save or
            // open that went ahead would show.
            Click("mnuEditInvert");
            Shot inverted = Shoot();
            Ui.Answer(cancel);
            Click("mnuFileSave");
            Assert.Equal(kept, File.ReadAllBytes(save.FileName));
            Ui.Answer(cancel);
            Click("mnuFileOpen");
            Assert.Equal(inverted.Grey, Shoot().Grey);
        }

        [Fact]
        public void EditMenuItemsChangeTheImageAsNamed()
        {
            Start();
            // Each After call below reloads the frame first, so every edit is compared with this
            // one shot.
            Shot before = Reload();
            Assert.True(After("mnuEditAverage").Variance < before.Variance);
            Assert.True(After("mnuEditBrightnessIncrease").Mean > before.Mean);
            Assert.True(After("mnuEditBrightnessDecrease").Mean < before.Mean);
            Assert.True(After("mnuEditContrastIncrease").Variance > before.Variance);
            Assert.True(After("mnuEditContrastDecrease").Variance < before.Variance);
            // Two colours must leave only black and white; 256 must leave every pixel as it was.
            Assert.Equal(new[] { 0, 255 }, After("mnuEditColorReduction2").Grey.Distinct().OrderBy(g => g));
            Assert.InRange(After("mnuEditColorReduction16").Grey.Distinct().Count(), 3, 16);
            Assert.Equal(before.Grey, After("mnuEditColorReduction256").Grey);

            Shot cropped = After("mnuEditCrop");
            // Crop keeps the centre half: 32 x 24, starting at ((64 - 32) / 2, (48 - 24) / 2) =
            // (16, 12).
            Assert.Equal(new[] { 32, 24 }, new[] { cropped.Width, cropped.Height });
            Assert.Equal(before.At(16, 12), cropped.At(0, 0));

            // Every despeckle level must turn the single black speck white while the square, at
            // (44, 14), stays 20.
            foreach (string level in new[] { "Less", "Normal", "More" })
            {
                Shot despeckled = After("mnuEditDespeckle" + level);
                Assert.Equal(255, despeckled.At(5, 40));
                Assert.Equal(20, despeckled.At(44, 14));
            }
            Shot dithered = After("mnuEditDither2");
            Assert.Equal(new[] { 0, 255 }, dithered.Grey.Distinct().OrderBy(g => g));
            // The two-level dither may keep only black and white, yet the average must stay within
            // 10 of the original's.
            Assert.InRange(dithered.Mean, before.Mean - 10, before.Mean + 10);
            Assert.InRange(After("mnuEditDither16").Grey.Distinct().Count(), 3, 16);
            Assert.True(After("mnuEditFilterInfinity").Mean > before.Mean);
            Assert.True(After("mnuEditFilterMin").Mean < before.Mean);
            Assert.True(After("mnuEditFilterMax").Mean > before.Mean);
            Shot median = After("mnuEditFilterMedian");
            Assert.True(median.Variance < before.Variance);
            // Column 5 has one level from top to bottom, so the median must give the speck at (5,
            // 40) the level of the pixel above it.
            Assert.Equal(before.At(5, 39), median.At(5, 40));
            Shot stretched = After("mnuEditHistogramStretch");
            // The speck is already 0, so the stretch must lift the brightest level, 250, to 255
            // while the minimum stays 0.
            Assert.Equal(new[] { 0, 255 }, new[] { stretched.Grey.Min(), stretched.Grey.Max() });
            Assert.Equal(before.Grey.Select(g => 255 - g), After("mnuEditInvert").Grey);

            Shot buffer = After("mnuEditOverlayBuffer"), date = After("mnuEditOverlayDate");
            // Maps each pixel that differs from the frame to its row; index / 64 is the row in a
            // picture 64 pixels wide.
            Func<Shot, int[]> changedRows = shot => Enumerable.Range(0, before.Grey.Length).Where(i => shot.Grey[i] != before.Grey[i]).Select(i => i / 64).ToArray();
            Assert.NotEmpty(changedRows(buffer));
            // The buffer overlay may touch only rows 24 and below, and the date overlay only rows
            // above 24.
            Assert.True(changedRows(buffer).Min() >= 24);
            Assert.NotEmpty(changedRows(date));
            Assert.True(changedRows(date).Max() < 24);

            // The square's pixel (44, 12) must land at row 47 - 12 = 35 after the lake reflection
            // and at column 63 - 44 = 19 after the mirror.
            Assert.Equal(20, After("mnuEditReflectLake").At(44, 47 - 12));
            Assert.Equal(20, After("mnuEditReflectMirror").At(63 - 44, 12));
            Assert.Equal(16, After("mnuEditScale25").Width);
            Assert.Equal(32, After("mnuEditScale50").Width);
            Assert.Equal(64, After("mnuEditScale100").Width);
            double less = After("mnuEditSharpenLess").Variance, normal = After("mnuEditSharpenNormal").Variance;
            // Each stronger sharpen level must raise the variance more than the last, and Less
            // must already raise it.
            Assert.True(before.Variance < less && less < normal && normal < After("mnuEditSharpenMore").Variance);
            // Threshold splits at 128: lower levels go to 0, and 128 and above go to 255.
            Assert.Equal(before.Grey.Select(g => g < 128 ? 0 : 255), After("mnuEditThreshold").Grey);
            Assert.All(After("mnuEditClear").Grey, g => Assert.Equal(255, g));
        }

        [Fact]
        public void EditKeysChangeTheImageZoomAndScrollAsTheirMenuItems()
        {
            Start();
            Shot before = Reload();
            Assert.True(After(Keys.A).Variance < before.Variance);
            Assert.True(After(Keys.B).Mean > before.Mean);
            Assert.True(After(Keys.B | Keys.Shift).Mean < before.Mean);
            Assert.True(After(Keys.C).Variance > before.Variance);
            Assert.True(After(Keys.C | Keys.Shift).Variance < before.Variance);
            Assert.Equal(255, After(Keys.H).Grey.Max());
            Assert.Equal(before.Grey.Select(g => 255 - g), After(Keys.I).Grey);
            Assert.Equal(before.Grey.Select(g => g < 128 ? 0 : 255), After(Keys.T).Grey);

            // Starting from 800, Z adds 5 to the zoom and Shift+Z takes it away.
            image.ZoomValue = 800;
            Key(Keys.Z);
            Assert.Equal(805, image.ZoomValue);
            Key(Keys.Z | Keys.Shift);
            Assert.Equal(800, image.ZoomValue);
            // The scroll checks assume both bars start at 0. Right adds the small change,
            // Shift+Right the large one, and Left takes the small change back; Shift+Down and Up
            // do the same on the vertical bar.
            Key(Keys.Right);
            Assert.Equal(image.ScrollBarHorzSmallChange, image.ScrollBarHorz);
            Key(Keys.Right | Keys.Shift);
            Assert.Equal(image.ScrollBarHorzSmallChange + image.ScrollBarHorzLargeChange, image.ScrollBarHorz);
            Key(Keys.Left);
            Assert.Equal(image.ScrollBarHorzLargeChange, image.ScrollBarHorz);
            Key(Keys.Down | Keys.Shift);
            Assert.Equal(image.ScrollBarVertLargeChange, image.ScrollBarVert);
            Key(Keys.Up);
            Assert.Equal(image.ScrollBarVertLargeChange - image.ScrollBarVertSmallChange, image.ScrollBarVert);
            // The arrows reach KeyDown from the keyboard too, through the focused picture.
            image.Focus();
            // Ui.Press sends a real key-down message through the dialog-key step first, and Down
            // must still reach the handler, adding the small change back.
            Ui.Press(image, Keys.Down);
            Assert.Equal(image.ScrollBarVertLargeChange, image.ScrollBarVert);
        }

        [Fact]
        public void PropertiesSetTheControlAndThePopupMarksShowIt()
        {
            Start();
            MenuItem properties = Ui.Get<MenuItem>(form, "mnuOptions");
            Func<string, bool> marked = item => Ui.Get<MenuItem>(form, item).Checked;
            // Illumination starts on and checked. These marks are read without raising Popup, so
            // each click must set its own mark.
            Assert.True(image.Illumination && marked("mnuOptionsIllumination"));
            Click("mnuOptionsAimer");
            Click("mnuOptionsIllumination");
            Click("mnuOptionsTrace");
            Assert.True(image.Aimer && marked("mnuOptionsAimer"));
            Assert.False(image.Illumination || marked("mnuOptionsIllumination"));
            Assert.True(image.TraceMode && marked("mnuOptionsTrace"));
            Click("mnuOptionsBorderNone");
            // BorderNone gives a width of 0 and Border3D a width of 2, and the check mark moves to
            // the 3D item.
            Assert.Equal(0u, image.BorderWidth);
            Click("mnuOptionsBorder3D");
            Assert.Equal(2u, image.BorderWidth);
            Assert.True(marked("mnuOptionsBorder3D") && !marked("mnuOptionsBorderNone"));
            Click("mnuOptionsConnected");
            Assert.False(image.Connected || marked("mnuOptionsConnected"));
            Click("mnuOptionsConnected");
            Assert.True(image.Connected);

            string[] modes = { "AutoSize", "Normal", "Center", "Stretch", "Zoom" };
            SizeModeEnum[] sizeModes = { SizeModeEnum.AUTO_SIZE, SizeModeEnum.NORMAL, SizeModeEnum.CENTER_IMAGE, SizeModeEnum.STRETCH, SizeModeEnum.ZOOM };
            string[] bars = { "None", "Auto", "Horizontal", "Vertical", "Both" };
            ScrollBarsEnum[] scrollBars = { ScrollBarsEnum.NONE, ScrollBarsEnum.AUTO, ScrollBarsEnum.HORIZONTAL, ScrollBarsEnum.VERTICAL, ScrollBarsEnum.BOTH };
            for (int i = 0; i < 5; i++)
            {
                // Each round picks the i-th size mode and the i-th scroll bar setting and raises
                // Popup, after which only those two items may be checked.
                Click("mnuOptionsMode" + modes[i]);
                Click("mnuOptionsScrollBars" + bars[i]);
                Ui.Open(properties);
                Assert.Equal(sizeModes[i], image.SizeMode);
                Assert.Equal(scrollBars[i], image.ScrollBars);
                Assert.Equal(new[] { modes[i] }, modes.Where(m => marked("mnuOptionsMode" + m)));
                Assert.Equal(new[] { bars[i] }, bars.Where(b => marked("mnuOptionsScrollBars" + b)));
            }

            string[] zooms = { "25", "50", "100", "200" };
            foreach (string zoom in zooms)
            {
                Click("mnuOptionsZoom" + zoom);
                Ui.Open(properties);
                Assert.Equal(double.Parse(zoom), image.ZoomValue);
                Assert.Equal(new[] { zoom }, zooms.Where(z => marked("mnuOptionsZoom" + z)));
            }
            // From the 200 preset, Zoom Increase gives 205, which matches no preset, so none stays
            // checked; Decrease returns to 200.
            Click("mnuOptionsZoomIncrease");
            Ui.Open(properties);
            Assert.Equal(205, image.ZoomValue);
            Assert.DoesNotContain(zooms, z => marked("mnuOptionsZoom" + z));
            Click("mnuOptionsZoomDecrease");
            Assert.Equal(200, image.ZoomValue);
        }

        [Fact]
        public void ExitAndEscapeClose()
        {
            Start();
            Click("mnuFileExit");
            Assert.True(form.IsDisposed);
            Assert.False(image.Connected);

            Start();
            // The close from Escape is checked only after 100 ms of pumping, while the close from
            // Exit was checked right after the click.
            Key(Keys.Escape);
            Ui.Pump(100);
            Assert.True(form.IsDisposed);
        }
    }
}
