// Stand-in for the handheld scanner SDK's imaging types (no imager here; see README). The imager
// "sees" the picture file that IMAGER_FRAME names, read again at each capture.
using System;
using System.Drawing;
using System.IO;

namespace Honeywell.DataCollection.Imaging
{
    public enum SizeModeEnum { NORMAL, CENTER_IMAGE, STRETCH, AUTO_SIZE, ZOOM }

    public enum ScrollBarsEnum { NONE, AUTO, HORIZONTAL, VERTICAL, BOTH }

    public enum TriggerKeyEnum { }

    public enum SaveFormat { BMP, JPG, PNG }

    /// <summary>The number of grey levels kept.</summary>
    public enum ColorDepth { COLOR_2 = 2, COLOR_16 = 16, COLOR_256 = 256 }

    /// <summary>The number of grey levels dithered to.</summary>
    public enum DitherMode { TWO_COLOR = 2, SIXTEEN_COLOR = 16 }

    public enum FilterRank { MIN, MEAN, MAX }

    public enum ImgAlignment { TOP_RIGHT, BOTTOM_RIGHT }

    /// <summary>How overlay text is painted: SOURCE_INVERTED_PAINT inverts the pixels under it.</summary>
    public enum RasterOp { SOURCE_INVERTED_PAINT }

    public enum FlipMode { VERTICAL, HORIZONTAL }

    public class ImageException : Exception
    {
        public ImageException(string message) : base(message) { }
    }

    internal static class Imager
    {
        /// <summary>What the imager sees now.</summary>
        internal static Bitmap ReadFrame()
        {
            string path = Environment.GetEnvironmentVariable("IMAGER_FRAME");
            if (string.IsNullOrEmpty(path) || !File.Exists(path))
                throw new ImageException("The imager sees nothing: IMAGER_FRAME names no picture file");
            try
            {
                using (Image picture = Image.FromStream(new MemoryStream(File.ReadAllBytes(path))))
                    return new Bitmap(picture);
            }
            catch (ArgumentException)
            {
                throw new ImageException("The imager frame " + path + " is not a picture");
            }
        }

        internal static int Grey(int argb)
        {
            return ((argb >> 16 & 255) * 299 + (argb >> 8 & 255) * 587 + (argb & 255) * 114) / 1000;
        }
    }
}
