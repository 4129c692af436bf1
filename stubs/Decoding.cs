// Stand-in for the handheld scanner SDK's decoder types (no scanner here; see README).
// The "labels in front of the scanner" are the lines of the file that SCANNER_LABELS names.
using System;
using System.Diagnostics;
using System.IO;

namespace Honeywell.DataCollection.Decoding
{
    public enum Result { Success = 0, NoDecode = 1, InvalidParameter = 2 }

    [Flags]
    public enum AudioDevice { Beeper = 1, Alternate = 2 }

    public enum DecodeMode { None = 0, STANDARD = 1, LINEAR_priority = 2 }

    [Flags]
    public enum ScanLightsMode { Find = 1, Decode = 2 }

    public enum VirtualKeyTermEnum { NONE, TAB, ENTER, FocusNEXT, FocusPREV }

    public enum ImageFormat { }

    public enum SetupType { Current, RAM }

    /// <summary>Font modes 0 to 4, in the order of the setup form's font list.</summary>
    public enum OCRMode { FontDisabled = 0 }

    /// <summary>Symbologies 0 to 47, in the order of the symbology list; 100 means all of them.</summary>
    public enum SymID
    {
        Aztec = 0, Codabar = 1, Code11 = 2, Code39 = 4, EANUCC = 7, DataMatrix = 8, EAN13 = 10,
        OCR_Code = 14, UPC_A = 19, Brit2of5 = 23, Aus2of5 = 25
    }

    [Flags]
    public enum SymFlags
    {
        Enabled = 1, StartStopCtl = 2, CCOn = 4, ReturnCC = 8, FullAscii = 16, Append = 32,
        CompOnUPC = 64, XmitNumSys = 128, UseAddRequired = 256, UseAddSeparator = 512,
        Addenda2digit = 1024, Addenda5digit = 2048
    }

    [Flags]
    public enum SymbologyFlags { Enable = SymFlags.Enabled }

    public class DecodeException : Exception
    {
        public DecodeException(Result code) : this(code, DecodeBase.Message(code)) { }

        internal DecodeException(Result code, string message) : base(message) { ResultCode = code; }

        public Result ResultCode { get; private set; }
    }

    public class DecodeResults
    {
        public Result rResult;
        public string pchMessage;
        public byte[] binaryData;
    }

    public struct Rect
    {
        public int left, top, right, bottom;
    }

    /// <summary>Region of the imager's frame taken by an IQ capture, and its display size.</summary>
    public class IntellImgDesc
    {
        public int width, height, resolution;
        internal int offsetX, offsetY;

        public IntellImgDesc(int aspectRatio, int offsetX, int offsetY, int width, int height, int resolution)
        {
            this.offsetX = offsetX;
            this.offsetY = offsetY;
            this.width = width;
            this.height = height;
            this.resolution = resolution;
        }

        public IntellImgDesc(int aspectRatio, int offsetX, int offsetY, int width, int height, int resolution, ImageFormat format)
            : this(aspectRatio, offsetX, offsetY, width, height, resolution) { }
    }

    /// <summary>
    /// The decoder engine. Its state is the device's, so it is shared by every decode control and
    /// symbology configuration in the process.
    /// </summary>
    public class DecodeBase
    {
        public class DecodeEventArgs : EventArgs
        {
            internal DecodeEventArgs(DecodeResults results) { DecodeResults = results; }

            public DecodeResults DecodeResults { get; private set; }
        }

        internal static readonly SymbologyConfig[] Symbologies = new SymbologyConfig[SymbologyConfig.Count];
        internal static bool CenteringEnabled;
        internal static Rect CenteringWindow = new Rect { left = 280, top = 200, right = 360, bottom = 280 };
        internal static int LastDecodeTime;
        internal static int OcrFont;
        internal static string[] OcrSetup = { "", "", "", "" };
        private static string labelsPath;
        private static int nextLabel;

        static DecodeBase()
        {
            for (int i = 0; i < Symbologies.Length; i++)
                Symbologies[i] = new SymbologyConfig((SymID)i);
        }

        /// <summary>The next label in front of the scanner, or null when there is none.</summary>
        internal static string ReadLabel()
        {
            Stopwatch watch = Stopwatch.StartNew();
            string path = Environment.GetEnvironmentVariable("SCANNER_LABELS");
            if (path != labelsPath)
            {
                labelsPath = path;
                nextLabel = 0;
            }
            string label = null;
            if (!string.IsNullOrEmpty(path) && File.Exists(path))
            {
                string[] lines = File.ReadAllLines(path);
                if (nextLabel < lines.Length)
                    label = lines[nextLabel++];
            }
            LastDecodeTime = (int)watch.ElapsedMilliseconds;
            return label;
        }

        internal static string Message(Result code)
        {
            switch (code)
            {
                case Result.Success: return "The operation succeeded";
                case Result.NoDecode: return "No barcode was read";
                case Result.InvalidParameter: return "A value is outside its valid range";
                default: return "Unknown result code " + (int)code;
            }
        }

        internal static void Check(bool valid)
        {
            if (!valid)
                throw new DecodeException(Result.InvalidParameter);
        }
    }

    /// <summary>One symbology's flags and lengths. A new one holds the symbology's defaults.</summary>
    public class SymbologyConfig
    {
        internal const int Count = 48;
        // Longest message of each symbology; lengths run from 1 up to it.
        private static readonly int[] Longest =
        {
            3750, 60, 80, 80, 48, 81, 80, 2435, 3116, 8, 13, 80, 150, 366, 80, 2710,
            80, 7089, 74, 12, 8, 8, 80, 80, 80, 80, 80, 2048, 80, 80, 80, 80,
            80, 80, 80, 80, 80, 80, 80, 80, 80, 80, 80, 80, 80, 80, 80, 80
        };
        // Symbologies that are enabled by default: Codabar, Code 128, Code 39, DataMatrix, EAN-8,
        // EAN-13, Interleaved 2 of 5, PDF417, QR, UPC-A, UPC-E0 and GS1-128.
        private const long EnabledByDefault = 1L << 1 | 1L << 3 | 1L << 4 | 1L << 8 | 1L << 9 | 1L << 10
            | 1L << 11 | 1L << 15 | 1L << 17 | 1L << 19 | 1L << 20 | 1L << 47;

        private readonly SymID id;
        public int flags;
        public int minLength;
        public int maxLength;

        public SymbologyConfig(SymID id)
        {
            this.id = id;
            flags = (EnabledByDefault >> Index(id) & 1) == 1 ? (int)SymFlags.Enabled : 0;
            minLength = 1;
            maxLength = Longest[Index(id)];
        }

        public void ReadConfig(SetupType type)
        {
            CopyFrom(DecodeBase.Symbologies[Index(id)]);
        }

        public void WriteConfig()
        {
            DecodeBase.Check(minLength >= 1 && minLength <= maxLength && maxLength <= Longest[Index(id)]);
            DecodeBase.Symbologies[Index(id)].CopyFrom(this);
        }

        internal void Reset()
        {
            CopyFrom(new SymbologyConfig(id));
        }

        internal void CopyFrom(SymbologyConfig other)
        {
            flags = other.flags;
            minLength = other.minLength;
            maxLength = other.maxLength;
        }

        internal static int Index(SymID id)
        {
            DecodeBase.Check(id >= 0 && (int)id < Count);
            return (int)id;
        }
    }
}
