// Stand-in for the handheld scanner SDK's imager control (no imager here; see README). It shows
// what the picture file named by IMAGER_FRAME holds, and does its image work with System.Drawing.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Honeywell.DataCollection.Imaging;

namespace Honeywell.DataCollection.WinCE.Imaging
{
    public class ImageControl : Control
    {
        // Stored copies of images, named by handle, as in the device's memory.
        private static readonly Dictionary<IntPtr, Bitmap> copies = new Dictionary<IntPtr, Bitmap>();
        private static int lastHandle;
        private readonly Timer live = new Timer();
        private Bitmap image;
        private uint borderWidth;
        private SizeModeEnum sizeMode;
        private double zoomValue = 100;
        private int scrollHorz, scrollVert;

        public ImageControl()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint, true);
            live.Interval = 100;
            live.Tick += delegate
            {
                try
                {
                    Show(Imager.ReadFrame());
                }
                catch (ImageException)
                {
                    // The imager sees nothing now: the last frame stays.
                }
            };
            Profile = ProfileList[0];
        }

        public string ConfigFilePath { get; set; }
        public string Profile { get; set; }
        public string[] ProfileList { get { return new[] { "Normal", "Signature (GS)", "Document" }; } }
        public ScrollBarsEnum ScrollBars { get; set; }
        public TriggerKeyEnum TriggerKey { get; set; }
        public bool TraceMode { get; set; }
        /// <summary>
        /// Aimer and Illumination are only stored here; this stub switches no light, whereas on the
        /// device they control the imager's aimer and lighting.
        /// </summary>
        public bool Aimer { get; set; }
        public bool Illumination { get; set; } = true;
        public bool Connected { get; private set; }
        public int ScrollBarHorzSmallChange { get { return 8; } }
        public int ScrollBarHorzLargeChange { get { return 64; } }
        public int ScrollBarVertSmallChange { get { return 8; } }
        public int ScrollBarVertLargeChange { get { return 64; } }
        public int ImageWidth { get { return Current.Width; } }
        public int ImageHeight { get { return Current.Height; } }

        public uint BorderWidth
        {
            get { return borderWidth; }
            set { borderWidth = value; Changed(); }
        }

        public SizeModeEnum SizeMode
        {
            get { return sizeMode; }
            set { sizeMode = value; Changed(); }
        }

        /// <summary>Per cent, in the ZOOM size mode.</summary>
        public double ZoomValue
        {
            get { return zoomValue; }
            set { zoomValue = value; Changed(); }
        }

        public int ScrollBarHorz
        {
            get { return scrollHorz; }
            set { scrollHorz = value; Changed(); }
        }

        public int ScrollBarVert
        {
            get { return scrollVert; }
            set { scrollVert = value; Changed(); }
        }

        /// <summary>True shows the imager's frames as they come; false keeps the last one.</summary>
        public bool EnableCapture
        {
            get { return live.Enabled; }
            set
            {
                if (value)
                {
                    if (!Connected)
                        throw new ImageException("The imager is not connected");
                    Show(Imager.ReadFrame());
                }
                live.Enabled = value;
            }
        }

        /// <summary>
        /// Connect opens no device in this stub: it only reads one frame to check that a picture
        /// can be had, and a failed read throws ImageException before Connected is set.
        /// </summary>
        public void Connect()
        {
            Imager.ReadFrame().Dispose();
            Connected = true;
        }

        public void Disconnect()
        {
            live.Enabled = false;
            Connected = false;
        }

        /// <summary>A new handle naming a stored copy of the image shown.</summary>
        public IntPtr ImageHandle
        {
            get { return Keep(new Bitmap(Current)); }
        }

        public void CopyImage(ref IntPtr target, IntPtr source)
        {
            Bitmap copy = new Bitmap(Stored(source));
            if (copies.ContainsKey(target))
                copies[target] = copy;
            else
                target = Keep(copy);
        }

        /// <summary>Shows a copy of the stored image that the handle names.</summary>
        public void CopyImage(IntPtr source)
        {
            Show(new Bitmap(Stored(source)));
        }

        public void LoadFile(string path, SaveFormat format)
        {
            try
            {
                using (Image picture = Image.FromStream(new MemoryStream(File.ReadAllBytes(path))))
                {
                    if (!picture.RawFormat.Equals(Format(format)))
                        throw new ImageException(path + " is not a " + format + " file");
                    Show(new Bitmap(picture));
                }
            }
            catch (Exception e) when (e is IOException || e is ArgumentException || e is UnauthorizedAccessException)
            {
                throw new ImageException(e.Message);
            }
        }

        /// <summary>Quality is the JPG quality in per cent, 0 for the default.</summary>
        public void SaveFile(string path, SaveFormat format, int quality)
        {
            try
            {
                if (format == SaveFormat.JPG && quality > 0)
                {
                    ImageCodecInfo jpeg = Array.Find(ImageCodecInfo.GetImageEncoders(), c => c.FormatID == ImageFormat.Jpeg.Guid);
                    EncoderParameters parameters = new EncoderParameters(1);
                    parameters.Param[0] = new EncoderParameter(System.Drawing.Imaging.Encoder.Quality, (long)quality);
                    Current.Save(path, jpeg, parameters);
                }
                else
                    Current.Save(path, Format(format));
            }
            catch (Exception e) when (e is IOException || e is ExternalException || e is UnauthorizedAccessException)
            {
                throw new ImageException(e.Message);
            }
        }

        /// <summary>Shows grey pixels, row by row, as an IQ capture gives them.</summary>
        public void DisplayImage(byte[] data, int width, int height, int resolution)
        {
            if (data == null || width <= 0 || height <= 0 || data.Length < width * height)
                throw new ImageException("The image data does not fill " + width + " x " + height);
            int[] pixels = new int[width * height];
            for (int i = 0; i < pixels.Length; i++)
                pixels[i] = Argb(data[i], data[i], data[i]);
            Show(FromPixels(pixels, width, height));
        }

        /// <summary>Fills the image with the colour; with no image, the control shows the colour.</summary>
        public void ClearImage(Color color)
        {
            if (image == null)
            {
                BackColor = color;
                return;
            }
            Bitmap cleared = new Bitmap(image.Width, image.Height);
            using (Graphics g = Graphics.FromImage(cleared))
                g.Clear(color);
            Show(cleared);
        }

        public void AverageImage()
        {
            Neighbourhood(1, (c, min, max, mean, median) => mean);
        }

        /// <summary>MIN takes the lowest of the 3 x 3 square, MAX the highest, MEAN the middle one (the median).</summary>
        public void RankFilter(FilterRank rank)
        {
            Neighbourhood(1, (c, min, max, mean, median) => rank == FilterRank.MIN ? min : rank == FilterRank.MAX ? max : median());
        }

        /// <summary>Strength in tenths: each pixel moves away from its neighbours' mean.</summary>
        public void SharpenImage(int strength)
        {
            Neighbourhood(1, (c, min, max, mean, median) => c + (c - mean) * strength / 10);
        }

        /// <summary>Evens out the lighting: each pixel is scaled against the brightest near it.</summary>
        public void ApplyInfinityFilter()
        {
            Neighbourhood(7, (c, min, max, mean, median) => c * 255 / Math.Max(max, 1));
        }

        /// <summary>50 leaves the image as it is; each step above or below adds or takes 5.1 levels.</summary>
        public void AdjustBrightness(int level)
        {
            Map((x, y, c) => c + (level - 50) * 255 / 50);
        }

        /// <summary>50 leaves the image as it is; the spread about mid grey is scaled by level / 50.</summary>
        public void AdjustContrast(int level)
        {
            Map((x, y, c) => (c - 128) * level / 50 + 128);
        }

        /// <summary>Black below level eighths of the grey range, white from there up.</summary>
        public void AdjustThreshold(int level)
        {
            MapGrey((x, y, grey) => grey < level * 32 ? 0 : 255);
        }

        public void SetColorDepth(Honeywell.DataCollection.Imaging.ColorDepth depth)
        {
            int step = 255 / ((int)depth - 1);
            MapGrey((x, y, grey) => (grey + step / 2) / step * step);
        }

        /// <summary>Error diffusion (Floyd and Steinberg) to the mode's number of grey levels.</summary>
        public void DitherImage(DitherMode mode)
        {
            int width = Current.Width;
            int step = 255 / ((int)mode - 1);
            int[] error = new int[(width + 2) * (Current.Height + 1)];
            MapGrey((x, y, grey) =>
            {
                int i = y * (width + 2) + x + 1;
                int wanted = grey + error[i] / 16;
                int level = Math.Max(0, Math.Min(255, (wanted + step / 2) / step * step));
                int rest = wanted - level;
                error[i + 1] += rest * 7;
                error[i + width + 1] += rest * 3;
                error[i + width + 2] += rest * 5;
                error[i + width + 3] += rest;
                return level;
            });
        }

        public void StretchHistogram()
        {
            int low = 255, high = 0, width, height;
            foreach (int p in Pixels(out width, out height))
                for (int shift = 0; shift <= 16; shift += 8)
                {
                    low = Math.Min(low, p >> shift & 255);
                    high = Math.Max(high, p >> shift & 255);
                }
            if (high > low)
                Map((x, y, c) => (c - low) * 255 / (high - low));
        }

        public void InvertImage()
        {
            Map((x, y, c) => 255 - c);
        }

        /// <summary>Sets to the colour each pixel unlike it that has fewer than level such neighbours.</summary>
        public void DespeckleImage(int level, Color color)
        {
            int width, height;
            int[] pixels = Pixels(out width, out height);
            int background = Imager.Grey(color.ToArgb());
            Func<int, int, bool> ink = (x, y) => x >= 0 && y >= 0 && x < width && y < height
                && Math.Abs(Imager.Grey(pixels[y * width + x]) - background) > 96;
            int[] result = (int[])pixels.Clone();
            for (int y = 0; y < height; y++)
                for (int x = 0; x < width; x++)
                {
                    if (!ink(x, y))
                        continue;
                    int neighbours = -1;
                    for (int dy = -1; dy <= 1; dy++)
                        for (int dx = -1; dx <= 1; dx++)
                            if (ink(x + dx, y + dy))
                                neighbours++;
                    if (neighbours < level)
                        result[y * width + x] = color.ToArgb();
                }
            Show(FromPixels(result, width, height));
        }

        public void CropImage(int x, int y, int width, int height)
        {
            Rectangle part = new Rectangle(x, y, width, height);
            if (width <= 0 || height <= 0 || !new Rectangle(Point.Empty, Current.Size).Contains(part))
                throw new ImageException("The crop rectangle lies outside the image");
            Show(Current.Clone(part, PixelFormat.Format32bppArgb));
        }

        public void ResizeImage(int percent)
        {
            int width = Current.Width * percent / 100, height = Current.Height * percent / 100;
            if (width <= 0 || height <= 0)
                throw new ImageException("The image cannot be scaled to " + percent + " per cent");
            Show(new Bitmap(Current, width, height));
        }

        public void FlipImage(FlipMode mode)
        {
            int width, height;
            int[] pixels = Pixels(out width, out height);
            int[] flipped = new int[pixels.Length];
            for (int y = 0; y < height; y++)
                for (int x = 0; x < width; x++)
                    flipped[y * width + x] = mode == FlipMode.VERTICAL ? pixels[(height - 1 - y) * width + x] : pixels[y * width + width - 1 - x];
            Show(FromPixels(flipped, width, height));
        }

        /// <summary>
        /// The op argument is ignored in this stub: the text always inverts the pixels under it, by
        /// XOR of their colour bits with white, rather than being combined by the raster operation
        /// given.
        /// </summary>
        public void OverlayWithBuffer(string text, ImgAlignment alignment, int size, RasterOp op)
        {
            int width, height;
            int[] pixels = Pixels(out width, out height);
            using (Bitmap mask = new Bitmap(width, height))
            {
                using (Graphics g = Graphics.FromImage(mask))
                using (Font font = new Font(FontFamily.GenericSansSerif, size, GraphicsUnit.Pixel))
                {
                    SizeF extent = g.MeasureString(text, font);
                    float top = alignment == ImgAlignment.TOP_RIGHT ? 0 : height - extent.Height;
                    g.DrawString(text, font, Brushes.White, width - extent.Width, top);
                }
                for (int y = 0; y < height; y++)
                    for (int x = 0; x < width; x++)
                        if (mask.GetPixel(x, y).A > 127)
                            pixels[y * width + x] ^= 0xFFFFFF;
            }
            Show(FromPixels(pixels, width, height));
        }

        public void OverlayWithTimeDate(ImgAlignment alignment, int size, RasterOp op)
        {
            OverlayWithBuffer(DateTime.Now.ToString(), alignment, size, op);
        }

        /// <summary>The arrow keys reach the form's KeyDown, which scrolls the picture with them.</summary>
        protected override bool IsInputKey(Keys keyData)
        {
            Keys key = keyData & Keys.KeyCode;
            return key == Keys.Left || key == Keys.Right || key == Keys.Up || key == Keys.Down || base.IsInputKey(keyData);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            e.Graphics.Clear(BackColor);
            if (image != null)
            {
                Rectangle place = Placement();
                e.Graphics.SetClip(Area);
                e.Graphics.InterpolationMode = InterpolationMode.NearestNeighbor;
                e.Graphics.DrawImage(image, place);
                e.Graphics.ResetClip();
            }
            if (borderWidth > 0)
                using (Pen pen = new Pen(ForeColor, borderWidth))
                {
                    pen.Alignment = PenAlignment.Inset;
                    e.Graphics.DrawRectangle(pen, 0, 0, Width - 1, Height - 1);
                }
        }

        private Bitmap Current
        {
            get
            {
                if (image == null)
                    throw new ImageException("There is no image");
                return image;
            }
        }

        private Rectangle Area
        {
            get
            {
                Rectangle area = ClientRectangle;
                area.Inflate(-(int)borderWidth, -(int)borderWidth);
                return area;
            }
        }

        /// <summary>The size the image is drawn at.</summary>
        private Size Drawn()
        {
            if (image == null)
                return Size.Empty;
            if (sizeMode == SizeModeEnum.ZOOM)
                return new Size((int)(image.Width * zoomValue / 100), (int)(image.Height * zoomValue / 100));
            return sizeMode == SizeModeEnum.STRETCH ? Area.Size : image.Size;
        }

        private Rectangle Placement()
        {
            Rectangle area = Area;
            Size drawn = Drawn();
            if (sizeMode == SizeModeEnum.CENTER_IMAGE)
                return new Rectangle(area.X + (area.Width - drawn.Width) / 2, area.Y + (area.Height - drawn.Height) / 2, drawn.Width, drawn.Height);
            return new Rectangle(area.X - scrollHorz, area.Y - scrollVert, drawn.Width, drawn.Height);
        }

        private void Show(Bitmap shown)
        {
            if (image != null)
                image.Dispose();
            image = shown;
            Changed();
        }

        private void Changed()
        {
            if (sizeMode == SizeModeEnum.AUTO_SIZE && image != null)
                ClientSize = image.Size + new Size(2 * (int)borderWidth, 2 * (int)borderWidth);
            scrollHorz = Math.Max(0, Math.Min(scrollHorz, Drawn().Width - Area.Width));
            scrollVert = Math.Max(0, Math.Min(scrollVert, Drawn().Height - Area.Height));
            Invalidate();
        }

        private static IntPtr Keep(Bitmap copy)
        {
            IntPtr handle = new IntPtr(++lastHandle);
            copies[handle] = copy;
            return handle;
        }

        private static Bitmap Stored(IntPtr handle)
        {
            Bitmap stored;
            if (!copies.TryGetValue(handle, out stored))
                throw new ImageException("No stored image has the handle " + handle);
            return stored;
        }

        private static System.Drawing.Imaging.ImageFormat Format(SaveFormat format)
        {
            return format == SaveFormat.BMP ? System.Drawing.Imaging.ImageFormat.Bmp
                : format == SaveFormat.JPG ? System.Drawing.Imaging.ImageFormat.Jpeg : System.Drawing.Imaging.ImageFormat.Png;
        }

        private int[] Pixels(out int width, out int height)
        {
            width = Current.Width;
            height = Current.Height;
            using (Bitmap argb = new Bitmap(image))
            {
                BitmapData data = argb.LockBits(new Rectangle(0, 0, width, height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb);
                int[] pixels = new int[width * height];
                for (int y = 0; y < height; y++)
                    Marshal.Copy(data.Scan0 + y * data.Stride, pixels, y * width, width);
                argb.UnlockBits(data);
                return pixels;
            }
        }

        private static Bitmap FromPixels(int[] pixels, int width, int height)
        {
            Bitmap bitmap = new Bitmap(width, height, PixelFormat.Format32bppArgb);
            BitmapData data = bitmap.LockBits(new Rectangle(0, 0, width, height), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb);
            for (int y = 0; y < height; y++)
                Marshal.Copy(pixels, y * width, data.Scan0 + y * data.Stride, width);
            bitmap.UnlockBits(data);
            return bitmap;
        }

        private static int Argb(int r, int g, int b)
        {
            Func<int, int> clamp = v => Math.Max(0, Math.Min(255, v));
            return unchecked((int)0xFF000000) | clamp(r) << 16 | clamp(g) << 8 | clamp(b);
        }

        /// <summary>Gives each colour channel of each pixel (x, y, value) a new value.</summary>
        private void Map(Func<int, int, int, int> channel)
        {
            int width, height;
            int[] pixels = Pixels(out width, out height);
            for (int y = 0; y < height; y++)
                for (int x = 0; x < width; x++)
                {
                    int p = pixels[y * width + x];
                    pixels[y * width + x] = Argb(channel(x, y, p >> 16 & 255), channel(x, y, p >> 8 & 255), channel(x, y, p & 255));
                }
            Show(FromPixels(pixels, width, height));
        }

        /// <summary>Turns the image grey, giving each pixel (x, y, grey) a new grey, row by row.</summary>
        private void MapGrey(Func<int, int, int, int> grey)
        {
            int width, height;
            int[] pixels = Pixels(out width, out height);
            for (int y = 0; y < height; y++)
                for (int x = 0; x < width; x++)
                {
                    int g = grey(x, y, Imager.Grey(pixels[y * width + x]));
                    pixels[y * width + x] = Argb(g, g, g);
                }
            Show(FromPixels(pixels, width, height));
        }

        /// <summary>
        /// Gives each channel a value from (itself, min, max, mean, median) of the square around it;
        /// the median is sorted out only when asked for.
        /// </summary>
        private void Neighbourhood(int radius, Func<int, int, int, int, Func<int>, int> pick)
        {
            int width, height;
            int[] pixels = Pixels(out width, out height);
            int[] result = new int[pixels.Length];
            int[] channel = new int[3];
            int[] near = new int[(2 * radius + 1) * (2 * radius + 1)];
            int count = 0;
            Func<int> median = () =>
            {
                Array.Sort(near, 0, count);
                return near[count / 2];
            };
            for (int y = 0; y < height; y++)
                for (int x = 0; x < width; x++)
                {
                    for (int c = 0; c < 3; c++)
                    {
                        int shift = 16 - 8 * c, min = 255, max = 0, sum = 0;
                        count = 0;
                        for (int ny = Math.Max(0, y - radius); ny <= Math.Min(height - 1, y + radius); ny++)
                            for (int nx = Math.Max(0, x - radius); nx <= Math.Min(width - 1, x + radius); nx++)
                            {
                                int v = pixels[ny * width + nx] >> shift & 255;
                                min = Math.Min(min, v);
                                max = Math.Max(max, v);
                                sum += v;
                                near[count++] = v;
                            }
                        channel[c] = pick(pixels[y * width + x] >> shift & 255, min, max, sum / count, median);
                    }
                    result[y * width + x] = Argb(channel[0], channel[1], channel[2]);
                }
            Show(FromPixels(result, width, height));
        }
    }
}
