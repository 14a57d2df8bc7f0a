// Stand-in for the WIA (Windows Image Acquisition) COM library that HR's scanner action
// (ScannerForEmployeeArchive) uses to acquire a page, written from HR's calls only. No scanner is
// here: ShowAcquireImage acquires nothing and answers Nothing, which the action treats as a
// cancelled scan.
using System.Runtime.InteropServices;

namespace WIA
{
    public enum WiaDeviceType { ScannerDeviceType }

    public enum WiaImageIntent { UnspecifiedIntent }

    public enum WiaImageBias { MaximizeQuality }

    /// <summary>The bytes of an acquired image file.</summary>
    public class Vector
    {
        public object BinaryData { get; set; }
    }

    /// <summary>An acquired image; FileData holds its encoded bytes.</summary>
    public class ImageFile
    {
        public Vector FileData { get; set; } = new Vector();
    }

    [ComVisible(true)]
    [ProgId("WIA.CommonDialog")]
    public class CommonDialog
    {
        /// <summary>
        /// Acquires one image from a device of the given type; with no such device it acquires
        /// nothing and answers null.
        /// </summary>
        public ImageFile ShowAcquireImage(WiaDeviceType DeviceType, WiaImageIntent Intent, WiaImageBias Bias,
            string FormatID, bool AlwaysSelectDevice, bool UseCommonUI, bool CancelError)
        {
            return null;
        }
    }
}
