// Stand-in for the Vintasoft TWAIN scanner library (commercial, not to be had here). It holds only the
// members that 007 ScannerFrm calls. There is no TWAIN data source on this machine, so DeviceManager finds
// no scanner and ScannerFrm says so; images opened from a file (AcquiredImageCollection.Add) are kept and
// saved as JPEG with System.Drawing, so the scan form can still add pages to a document.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.Linq;
using Vintasoft.Twain.ImageEncoders;

namespace Vintasoft.Twain
{
    public class TwainGlobalSettings
    {
        // Nothing is unlocked by registering: the stand-in has no scanner to offer.
        public void Register(string userName, string email, string registrationKey) { }
    }

    public class DeviceManager
    {
        private readonly DeviceCollection devices = new DeviceCollection();
        public DeviceCollection Devices { get { return devices; } }

        // Looks for TWAIN data sources; this machine has none, so Devices stays empty.
        public void Open() { devices.Clear(); }
        public void Close() { devices.Clear(); }
    }

    public class DeviceCollection
    {
        private readonly List<Device> list = new List<Device>();
        public int Count { get { return list.Count; } }
        public Device this[int index] { get { return list[index]; } }
        internal void Clear() { list.Clear(); }

        // Returns the device with this product name, or null.
        public Device Find(string productName)
        {
            return list.FirstOrDefault(d => d.Info.ProductName == productName);
        }
    }

    public class DeviceInfo
    {
        public string ProductName { get; internal set; }
    }

    public class Resolution
    {
        public Resolution(float horizontal, float vertical) { Horizontal = horizontal; Vertical = vertical; }
        public float Horizontal { get; private set; }
        public float Vertical { get; private set; }
    }

    public class TwainEnumValueContainer
    {
        public TwainEnumValueContainer(float[] values) { Values = values; }
        public float[] Values { get; private set; }
    }

    public class Device
    {
        internal Device(string productName) { Info = new DeviceInfo { ProductName = productName }; }
        public DeviceInfo Info { get; private set; }
        public Resolution Resolution { get; set; }
        public bool ShowIndicators { get; set; }

        public event EventHandler ScanFinished;
        public event EventHandler<ImageAcquiringEventArgs> ImageAcquiring;
        public event EventHandler<ImageAcquiredEventArgs> ImageAcquired;
        public event EventHandler ScanCanceled;
        public event EventHandler<ScanFailedEventArgs> ScanFailed;

        public void Open() { throw new InvalidOperationException("TWAIN is not available on this machine."); }
        public void Close() { }
        public TwainEnumValueContainer GetSupportedVerticalResolutions() { return new TwainEnumValueContainer(new float[0]); }

        // No data source can be driven, so an acquisition ends at once as failed.
        public void Acquire()
        {
            if (ScanFailed != null) ScanFailed(this, new ScanFailedEventArgs("TWAIN is not available on this machine."));
        }
    }

    public class ImageAcquiringEventArgs : EventArgs { }

    public class ImageAcquiredEventArgs : EventArgs
    {
        public ImageAcquiredEventArgs(AcquiredImage image) { Image = image; }
        public AcquiredImage Image { get; private set; }
    }

    public class ScanFailedEventArgs : EventArgs
    {
        public ScanFailedEventArgs(string errorString) { ErrorString = errorString; }
        public string ErrorString { get; private set; }
    }

    public class AcquiredImage
    {
        private readonly Bitmap bitmap;
        public AcquiredImage(Bitmap bitmap) { this.bitmap = bitmap; }

        public void Save(string fileName, TwainImageEncoderSettings settings)
        {
            var jpeg = settings as TwainJpegEncoderSettings;
            var codec = ImageCodecInfo.GetImageEncoders().First(c => c.FormatID == ImageFormat.Jpeg.Guid);
            using (var parameters = new EncoderParameters(1))
            {
                parameters.Param[0] = new EncoderParameter(Encoder.Quality, (long)(jpeg != null ? jpeg.JpegQuality : 90));
                bitmap.Save(fileName, codec, parameters);
            }
        }
    }

    public class AcquiredImageCollection
    {
        private readonly List<AcquiredImage> list = new List<AcquiredImage>();
        public int Count { get { return list.Count; } }
        public AcquiredImage this[int index] { get { return list[index]; } }
        public void Add(AcquiredImage image) { list.Add(image); }

        // Adds the image held in a file; the file is read at once and not kept open.
        public void Add(string fileName)
        {
            using (var fromFile = new Bitmap(fileName)) list.Add(new AcquiredImage(new Bitmap(fromFile)));
        }

        public void Clear() { list.Clear(); }
    }
}

namespace Vintasoft.Twain.ImageEncoders
{
    public abstract class TwainImageEncoderSettings { }

    public class TwainJpegEncoderSettings : TwainImageEncoderSettings
    {
        public int JpegQuality { get; set; } = 90;
    }
}
