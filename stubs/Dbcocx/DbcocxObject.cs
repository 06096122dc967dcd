// Stand-in for the barcode ActiveX control itself (the DbcocxLib.Dbcocx coclass, a COM control that draws
// the barcode of its Caption), which the program's wrapper AxDbcocxLib.AxDbcocx hosts. There is no COM here,
// so AxDbcocx creates this object directly. It draws Caption as a Code 128 barcode with ZXing.Net: bars over
// the whole width, the caption written under them, so `picture` is a real barcode that a scanner reads.
using System;
using System.Drawing;
using ZXing;
using ZXing.Common;

namespace Dbcocx
{
    // The control's events, as it fires them to its host (the _DDbcocxEvents dispinterface).
    public delegate void ClickInHandler(ref float x, ref float y, ref string caption);
    public delegate void ClickOutHandler();

    public class DbcocxObject : IDisposable
    {
        // The narrowest bar is at least this many pixels, and the picture at least this tall, so the barcode scans.
        private const int MinModulePixels = 2;
        private const int MinHeight = 100;

        private string caption = string.Empty;
        private int width = 99;
        private int height = 50;
        private Bitmap pictureImage;
        private Rectangle barsBounds;

        public event ClickInHandler ClickIn;
        public event ClickOutHandler ClickOut;

        // The text the barcode encodes; setting it draws the picture again.
        public string Caption
        {
            get { return caption; }
            set
            {
                caption = value ?? string.Empty;
                Draw();
            }
        }

        // The picture of the control: the barcode of Caption (blank while Caption is empty).
        public Image picture
        {
            get
            {
                if (pictureImage == null) Draw();
                return pictureImage;
            }
        }

        // The size of the control's window on its form; the picture is drawn at this size or larger.
        public void SetExtent(int width, int height)
        {
            if (width == this.width && height == this.height) return;
            this.width = width;
            this.height = height;
            if (pictureImage != null) Draw();
        }

        // A mouse click on the control at (x, y): on the bars it fires ClickIn with the caption, which a
        // handler may change; anywhere else it fires ClickOut.
        public void Click(float x, float y)
        {
            if (caption.Length > 0 && barsBounds.Contains((int)x, (int)y))
            {
                string c = caption;
                ClickInHandler h = ClickIn;
                if (h != null) h(ref x, ref y, ref c);
                if (c != caption) Caption = c;
            }
            else
            {
                ClickOutHandler h = ClickOut;
                if (h != null) h();
            }
        }

        private void Draw()
        {
            int w = Math.Max(width, 1);
            int h = Math.Max(height, MinHeight);
            BitMatrix bars = null;
            if (caption.Length > 0)
            {
                var writer = new MultiFormatWriter();
                var hints = new System.Collections.Generic.Dictionary<EncodeHintType, object> { { EncodeHintType.MARGIN, 10 } };
                // Encoded once at its natural size (one pixel a bar) to learn how wide it must be.
                int natural = writer.encode(caption, BarcodeFormat.CODE_128, 0, 0, hints).Width;
                w = Math.Max(w, natural * MinModulePixels);
                int textHeight = SystemFonts.DefaultFont.Height + 4;
                bars = writer.encode(caption, BarcodeFormat.CODE_128, w, h - textHeight, hints);
                w = bars.Width;
            }

            var bmp = new Bitmap(w, h);
            using (Graphics g = Graphics.FromImage(bmp))
            {
                g.Clear(Color.White);
                if (bars != null)
                {
                    int left = -1, right = -1;
                    for (int x = 0; x < bars.Width; x++)
                    {
                        if (!bars[x, 0]) continue;
                        if (left < 0) left = x;
                        right = x;
                        g.FillRectangle(Brushes.Black, x, 0, 1, bars.Height);
                    }
                    barsBounds = Rectangle.FromLTRB(left, 0, right + 1, bars.Height);
                    using (var format = new StringFormat { Alignment = StringAlignment.Center })
                        g.DrawString(caption, SystemFonts.DefaultFont, Brushes.Black, new RectangleF(0, bars.Height + 2, w, h - bars.Height - 2), format);
                }
                else
                {
                    barsBounds = Rectangle.Empty;
                }
            }
            // The earlier picture is left to the collector: a caller may still hold it.
            pictureImage = bmp;
        }

        public void Dispose()
        {
            if (pictureImage != null) pictureImage.Dispose();
            pictureImage = null;
        }
    }
}
