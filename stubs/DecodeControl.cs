// Stand-in for the handheld scanner SDK's decoder control (no scanner here; see README): a text
// box that reads the next label from the file that SCANNER_LABELS names and shows it.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using Honeywell.DataCollection.Decoding;
using Honeywell.DataCollection.Imaging;

namespace Honeywell.DataCollection.WinCE.Decoding
{
    public enum TriggerKeyEnum { Y_KEY_F9 = 120, TK_ONSCAN = 193 }

    public class DecodeControl : TextBox
    {
        private static readonly HashSet<int> keysDown = new HashSet<int>();
        private static bool watchingKeys;
        private int aimerTimeout, scanTimeout, decodeAttemptLimit = -1, searchTimeLimit = -1;
        private int printWeight = -1, linearRange = -1;
        private bool aimer;

        public event EventHandler<DecodeBase.DecodeEventArgs> DecodeEvent;

        public DecodeControl()
        {
            ReadOnly = true;
            TriggerKey = TriggerKeyEnum.TK_ONSCAN;
            if (!watchingKeys)
            {
                Application.AddMessageFilter(new KeyWatcher());
                watchingKeys = true;
            }
        }

        public bool AimIDDisplay { get; set; }
        public AudioDevice AudioMode { get; set; }
        public bool AutoLEDs { get; set; }
        public bool AutoScan { get; set; }
        public bool AutoSounds { get; set; }
        public bool CodeIDDisplay { get; set; }
        public bool ContinuousScan { get; set; }
        public DecodeMode DecodeMode { get; set; }
        public ScanLightsMode LightsMode { get; set; }
        public bool ModifierDisplay { get; set; }
        public bool TraceMode { get; set; }
        public TriggerKeyEnum TriggerKey { get; set; }
        public bool VideoReverse { get; set; }
        public bool VirtualKeyMode { get; set; }
        public VirtualKeyTermEnum VirtualKeyTerm { get; set; }

        // Each setting below takes -1 for the device default, or a value in its range.
        public int AimerTimeout
        {
            get { return aimerTimeout; }
            set { aimerTimeout = InRange(value, 0, 60000); }
        }

        public int ScanTimeout
        {
            get { return scanTimeout; }
            set { scanTimeout = InRange(value, 0, 60000); }
        }

        public int DecodeAttemptLimit
        {
            get { return decodeAttemptLimit; }
            set { decodeAttemptLimit = InRange(value, 0, 32767); }
        }

        public int SearchTimeLimit
        {
            get { return searchTimeLimit; }
            set { searchTimeLimit = InRange(value, 0, 32767); }
        }

        public int PrintWeight
        {
            get { return printWeight; }
            set { printWeight = InRange(value, 1, 7); }
        }

        public int LinearRange
        {
            get { return linearRange; }
            set { linearRange = InRange(value, 1, 6); }
        }

        /// <summary>The grey pixels of the last IQ capture, row by row; null after a plain scan.</summary>
        public byte[] IqImageData { get; private set; }

        /// <summary>The stand-in's decoder needs no opening: it is ready from the start.</summary>
        public void Connect() { }

        /// <summary>
        /// EnableAimer only stores the flag, and nothing in this stub reads it again, so no aimer
        /// is switched on or off as it is on the SDK's scanner.
        /// </summary>
        public void EnableAimer(bool on) { aimer = on; }

        public bool TriggerKeyIsDown()
        {
            return keysDown.Contains((int)TriggerKey);
        }

        public void ScanBarcode()
        {
            IqImageData = null;
            Decoded(DecodeBase.ReadLabel());
        }

        public void CaptureIQImage(IntellImgDesc desc)
        {
            string label = DecodeBase.ReadLabel();
            if (label == null)
                throw new DecodeException(Result.NoDecode);
            Bitmap frame;
            try
            {
                frame = Imager.ReadFrame();
            }
            catch (ImageException e)
            {
                throw new DecodeException(Result.NoDecode, e.Message);
            }
            byte[] data = new byte[desc.width * desc.height];
            for (int y = 0; y < desc.height; y++)
                for (int x = 0; x < desc.width; x++)
                {
                    int fx = desc.offsetX + x, fy = desc.offsetY + y;
                    bool inside = fx >= 0 && fy >= 0 && fx < frame.Width && fy < frame.Height;
                    data[y * desc.width + x] = (byte)(inside ? Imager.Grey(frame.GetPixel(fx, fy).ToArgb()) : 255);
                }
            frame.Dispose();
            IqImageData = data;
            Decoded(label);
        }

        /// <summary>The read completes once the messages waiting, the trigger key's among them, are handled.</summary>
        private void Decoded(string label)
        {
            DecodeResults results = new DecodeResults();
            results.rResult = label == null ? Result.NoDecode : Result.Success;
            results.pchMessage = label ?? "";
            results.binaryData = Encoding.UTF8.GetBytes(results.pchMessage);
            BeginInvoke(new MethodInvoker(delegate
            {
                Text = results.pchMessage;
                if (DecodeEvent != null)
                    DecodeEvent(this, new DecodeBase.DecodeEventArgs(results));
            }));
        }

        public void GetDecodeCenteringWindow(SetupType type, ref bool enabled, ref Rect window)
        {
            enabled = DecodeBase.CenteringEnabled;
            window = DecodeBase.CenteringWindow;
        }

        public void SetupDecodeCenteringWindow(SetupType type, bool enabled, Rect window)
        {
            DecodeBase.Check(window.left < window.right && window.top < window.bottom);
            DecodeBase.CenteringEnabled = enabled;
            DecodeBase.CenteringWindow = window;
        }

        /// <summary>
        /// The decoder revision here, and the engine type two methods below, are fixed text in this
        /// stub, where the SDK reports those of the decoder actually installed.
        /// </summary>
        public string GetDecoderRevision() { return "Stand-in decoder 1.0"; }

        public string GetAPIRevision() { return "Stand-in API 1.0"; }

        public string GetEngineType() { return "Imager (stand-in)"; }

        public int GetMaxMessageChars() { return 4096; }

        /// <summary>Milliseconds the last read took.</summary>
        public int GetLastDecodeTime() { return DecodeBase.LastDecodeTime; }

        public string GetErrorMessage(Result code) { return DecodeBase.Message(code); }

        public bool IsSymbologyEnabled(SymID id)
        {
            return (DecodeBase.Symbologies[SymbologyConfig.Index(id)].flags & (int)SymFlags.Enabled) != 0;
        }

        public void EnableSymbology(SymID id, bool enable)
        {
            foreach (SymbologyConfig config in Selected(id))
                config.flags = enable ? config.flags | (int)SymFlags.Enabled : config.flags & ~(int)SymFlags.Enabled;
        }

        public void SetSymbologyDefaults(SymID id)
        {
            foreach (SymbologyConfig config in Selected(id))
                config.Reset();
        }

        private static IEnumerable<SymbologyConfig> Selected(SymID id)
        {
            return (int)id == 100 ? DecodeBase.Symbologies : new[] { DecodeBase.Symbologies[SymbologyConfig.Index(id)] };
        }

        public void GetSetupOCR(ref OCRMode font, ref string template, ref string groupG, ref string groupH, ref string checkChars)
        {
            font = (OCRMode)DecodeBase.OcrFont;
            template = DecodeBase.OcrSetup[0];
            groupG = DecodeBase.OcrSetup[1];
            groupH = DecodeBase.OcrSetup[2];
            checkChars = DecodeBase.OcrSetup[3];
        }

        public void SetupOCR(OCRMode font, string template, string groupG, string groupH, string checkChars)
        {
            DecodeBase.Check(font >= 0 && (int)font <= 4);
            DecodeBase.OcrFont = (int)font;
            DecodeBase.OcrSetup = new[] { template, groupG, groupH, checkChars };
        }

        private static int InRange(int value, int low, int high)
        {
            DecodeBase.Check(value == -1 || (value >= low && value <= high));
            return value;
        }

        /// <summary>Notes which keys are held, from the key messages the program receives.</summary>
        private class KeyWatcher : IMessageFilter
        {
            public bool PreFilterMessage(ref Message m)
            {
                int key = (int)m.WParam & 0xFFFF;
                if (m.Msg == 0x100 || m.Msg == 0x104)
                    keysDown.Add(key);
                else if (m.Msg == 0x101 || m.Msg == 0x105)
                    keysDown.Remove(key);
                return false;
            }
        }
    }
}
