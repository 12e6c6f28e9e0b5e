// Stand-in for the BarcodeScanX ActiveX control, which is outside code and cannot be had here
// (there is no COM). It implements the control's dispatch interface for real: it holds and shows
// an image, edits it with System.Drawing, decodes its barcodes with ZXing.Net and raises the
// control's events on the sink that AxBarcodeScanX connects.
namespace BarcodeScanXStub {
    using System;
    using System.Drawing;
    using System.Drawing.Imaging;
    using System.IO;
    using System.Linq;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using BARCODESCANXLib;
    using ZXing;

    /// <summary>
    /// Render throws here, while an OLE picture's Render draws the picture into the given device
    /// context.
    /// </summary>
    public class BarcodeScanXControl : UserControl, _DBarcodeScanX {

        private Bitmap image;
        private Rectangle area = Rectangle.Empty;
        private _DBarcodeScanXEvents sink;

        internal void Advise(_DBarcodeScanXEvents sink) {
            this.sink = sink;
        }

        /// <summary>
        /// Loads the file, given with Windows or local separators. Returns 1 when the image is
        /// loaded and 0 when the file is missing or is no image.
        /// </summary>
        public new int Load(string Filename) {
            Bitmap loaded = ReadImage(Filename);
            if (loaded == null) {
                return 0;
            }
            Show(loaded);
            return 1;
        }

        public string Scan() {
            return Decode(image, null, true);
        }

        public string ScanQRCode() {
            return Decode(image, BarcodeFormat.QR_CODE, false);
        }

        public string ScanPDF417() {
            return Decode(image, BarcodeFormat.PDF_417, false);
        }

        public string ScanImage(string Filename) {
            using (Bitmap file = ReadImage(Filename)) {
                return Decode(file, null, false);
            }
        }

        public void SetArea(int Left, int Top, int Width, int Height) {
            area = new Rectangle(Left, Top, Width, Height);
        }

        public int ImageWidth() {
            return image == null ? 0 : image.Width;
        }

        public int ImageHeight() {
            return image == null ? 0 : image.Height;
        }

        /// <summary>
        /// Turns the image clockwise by Angle degrees; the corners left bare are white.
        /// </summary>
        public void Rotate(int Angle) {
            int angle = (Angle % 360 + 360) % 360;
            if (angle % 90 == 0) {
                RotateFlipType[] turns = { RotateFlipType.RotateNoneFlipNone, RotateFlipType.Rotate90FlipNone, RotateFlipType.Rotate180FlipNone, RotateFlipType.Rotate270FlipNone };
                Change(current => { current.RotateFlip(turns[angle / 90]); return current; });
                return;
            }
            Change(current => {
                double radians = angle * Math.PI / 180;
                double cos = Math.Abs(Math.Cos(radians)), sin = Math.Abs(Math.Sin(radians));
                Bitmap turned = new Bitmap((int)Math.Ceiling(current.Width * cos + current.Height * sin), (int)Math.Ceiling(current.Width * sin + current.Height * cos));
                using (Graphics g = Graphics.FromImage(turned)) {
                    g.Clear(Color.White);
                    g.TranslateTransform(turned.Width / 2f, turned.Height / 2f);
                    g.RotateTransform(angle);
                    g.DrawImage(current, -current.Width / 2f, -current.Height / 2f, current.Width, current.Height);
                }
                return turned;
            });
        }

        public void Mirror() {
            Change(current => { current.RotateFlip(RotateFlipType.RotateNoneFlipX); return current; });
        }

        public void Crop(int Left, int Top, int Width, int Height) {
            Change(current => {
                Rectangle kept = Rectangle.Intersect(new Rectangle(Left, Top, Width, Height), new Rectangle(Point.Empty, current.Size));
                return kept.IsEmpty ? current : current.Clone(kept, PixelFormat.Format32bppArgb);
            });
        }

        public void Invert() {
            Change(current => Filter(current, (pixels, width, i) => pixels[i] ^ 0xFFFFFF));
        }

        /// <summary>
        /// Pixels at or above Level in brightness (0 to 255) turn white, the others black.
        /// </summary>
        public void Threshold(int Level) {
            Change(current => Filter(current, (pixels, width, i) => Brightness(pixels[i]) >= Level ? Color.White.ToArgb() : Color.Black.ToArgb()));
        }

        /// <summary>
        /// A 3 by 3 median filter on each colour channel.
        /// </summary>
        public void Denoise() {
            Change(current => Filter(current, (pixels, width, i) => {
                int x = i % width, y = i / width, height = pixels.Length / width;
                int[] around = (from dy in new[] { -1, 0, 1 }
                                from dx in new[] { -1, 0, 1 }
                                let nx = Math.Min(Math.Max(x + dx, 0), width - 1)
                                let ny = Math.Min(Math.Max(y + dy, 0), height - 1)
                                select pixels[ny * width + nx]).ToArray();
                int result = pixels[i] & unchecked((int)0xFF000000);
                for (int shift = 0; shift < 24; shift += 8) {
                    result |= (around.Select(p => (p >> shift) & 0xFF).OrderBy(v => v).ElementAt(4)) << shift;
                }
                return result;
            }));
        }

        /// <summary>
        /// Clr is an OLE colour (0x00BBGGRR).
        /// </summary>
        public void DrawRect(int X, int Y, int W, int H, int Clr) {
            Change(current => {
                using (Graphics g = Graphics.FromImage(current))
                using (Pen pen = new Pen(ColorTranslator.FromOle(Clr))) {
                    g.DrawRectangle(pen, X, Y, W, H);
                }
                return current;
            });
        }

        public void DrawString(string Str, int X, int Y, string FontName, int FontSize, int Clr) {
            Change(current => {
                using (Graphics g = Graphics.FromImage(current))
                using (Font font = new Font(FontName, FontSize))
                using (Brush brush = new SolidBrush(ColorTranslator.FromOle(Clr))) {
                    g.DrawString(Str, font, brush, X, Y);
                }
                return current;
            });
        }

        public stdole.StdPicture Picture {
            get { return image == null ? null : new ImagePicture(new Bitmap(image)); }
            set { Show(value == null ? null : new Bitmap(((ImagePicture)value).Image)); }
        }

        public void AboutBox() {
            MessageBox.Show(this, "Replacement for the BarcodeScanX control: decodes barcodes with ZXing.Net.", "About BarcodeScanX");
        }

        protected override void OnPaint(PaintEventArgs e) {
            base.OnPaint(e);
            if (image != null) {
                e.Graphics.DrawImage(image, 0, 0, image.Width, image.Height);
            }
            if (sink != null) {
                IntPtr hdc = e.Graphics.GetHdc();
                try {
                    sink.Paint(unchecked((int)hdc.ToInt64()));
                } finally {
                    e.Graphics.ReleaseHdc(hdc);
                }
            }
        }

        protected override void OnClick(EventArgs e) {
            base.OnClick(e);
            if (sink != null) sink.Click();
        }

        protected override void OnDoubleClick(EventArgs e) {
            base.OnDoubleClick(e);
            if (sink != null) sink.DblClick();
        }

        protected override void OnKeyDown(KeyEventArgs e) {
            base.OnKeyDown(e);
            short keyCode = (short)e.KeyValue;
            if (sink != null) sink.KeyDown(ref keyCode, Shift());
            e.Handled = keyCode == 0;
        }

        protected override void OnKeyPress(KeyPressEventArgs e) {
            base.OnKeyPress(e);
            short keyAscii = (short)e.KeyChar;
            if (sink != null) sink.KeyPress(ref keyAscii);
            e.KeyChar = (char)keyAscii;
            e.Handled = keyAscii == 0;
        }

        protected override void OnKeyUp(KeyEventArgs e) {
            base.OnKeyUp(e);
            short keyCode = (short)e.KeyValue;
            if (sink != null) sink.KeyUp(ref keyCode, Shift());
            e.Handled = keyCode == 0;
        }

        protected override void OnMouseDown(MouseEventArgs e) {
            base.OnMouseDown(e);
            if (sink != null) sink.MouseDown(Buttons(e.Button), Shift(), e.X, e.Y);
        }

        protected override void OnMouseMove(MouseEventArgs e) {
            base.OnMouseMove(e);
            if (sink != null) sink.MouseMove(Buttons(e.Button), Shift(), e.X, e.Y);
        }

        protected override void OnMouseUp(MouseEventArgs e) {
            base.OnMouseUp(e);
            if (sink != null) sink.MouseUp(Buttons(e.Button), Shift(), e.X, e.Y);
        }

        protected override void Dispose(bool disposing) {
            if (disposing && image != null) {
                image.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Decodes every code of the given kind (any kind when null) inside the kept area, raising
        /// Decoded with image coordinates when asked, and returns their texts, one a line.
        /// </summary>
        private string Decode(Bitmap source, BarcodeFormat? format, bool raise) {
            if (source == null) {
                return string.Empty;
            }
            Rectangle region = new Rectangle(Point.Empty, source.Size);
            if (!area.IsEmpty) {
                region.Intersect(area);
            }
            if (region.IsEmpty) {
                return string.Empty;
            }
            BarcodeReader reader = new BarcodeReader();
            reader.Options.TryHarder = true;
            if (format != null) {
                reader.Options.PossibleFormats = new[] { format.Value };
            }
            Result[] results;
            using (Bitmap part = source.Clone(region, PixelFormat.Format32bppArgb)) {
                results = reader.DecodeMultiple(part) ?? new Result[0];
            }
            if (raise && sink != null) {
                foreach (Result result in results) {
                    int left = (int)result.ResultPoints.Min(p => p.X), top = (int)result.ResultPoints.Min(p => p.Y);
                    int right = (int)Math.Ceiling(result.ResultPoints.Max(p => p.X)), bottom = (int)Math.Ceiling(result.ResultPoints.Max(p => p.Y));
                    sink.Decoded((int)result.BarcodeFormat, result.Text, region.X + left, region.Y + top, right - left, bottom - top);
                }
            }
            return string.Join(Environment.NewLine, results.Select(r => r.Text));
        }

        /// <summary>
        /// Replaces the image by what the edit returns (the same bitmap when changed in place).
        /// Does nothing while no image is loaded.
        /// </summary>
        private void Change(Func<Bitmap, Bitmap> edit) {
            if (image != null) {
                Show(edit(image));
            }
        }

        private void Show(Bitmap next) {
            if (next != image && image != null) {
                image.Dispose();
            }
            image = next;
            Invalidate();
        }

        private static Bitmap ReadImage(string filename) {
            try {
                using (Bitmap file = new Bitmap(filename.Replace('\\', Path.DirectorySeparatorChar))) {
                    return new Bitmap(file);
                }
            } catch (Exception) {
                return null;
            }
        }

        /// <summary>
        /// A new bitmap whose every pixel (0xAARRGGBB) is computed from the source's pixels.
        /// </summary>
        private static Bitmap Filter(Bitmap source, Func<int[], int, int, int> pixel) {
            Rectangle all = new Rectangle(Point.Empty, source.Size);
            int[] pixels = new int[source.Width * source.Height];
            BitmapData data = source.LockBits(all, ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb);
            Marshal.Copy(data.Scan0, pixels, 0, pixels.Length);
            source.UnlockBits(data);
            int[] changed = new int[pixels.Length];
            for (int i = 0; i < pixels.Length; i++) {
                changed[i] = pixel(pixels, source.Width, i);
            }
            Bitmap result = new Bitmap(source.Width, source.Height, PixelFormat.Format32bppArgb);
            data = result.LockBits(all, ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb);
            Marshal.Copy(changed, 0, data.Scan0, changed.Length);
            result.UnlockBits(data);
            return result;
        }

        private static int Brightness(int argb) {
            return (((argb >> 16) & 0xFF) * 299 + ((argb >> 8) & 0xFF) * 587 + (argb & 0xFF) * 114) / 1000;
        }

        private static short Buttons(MouseButtons buttons) {
            return (short)(((buttons & MouseButtons.Left) != 0 ? 1 : 0) | ((buttons & MouseButtons.Right) != 0 ? 2 : 0) | ((buttons & MouseButtons.Middle) != 0 ? 4 : 0));
        }

        private static short Shift() {
            return (short)(((ModifierKeys & Keys.Shift) != 0 ? 1 : 0) | ((ModifierKeys & Keys.Control) != 0 ? 2 : 0) | ((ModifierKeys & Keys.Alt) != 0 ? 4 : 0));
        }
    }

    /// <summary>
    /// An OLE picture that carries a System.Drawing image; Width and Height are in HIMETRIC.
    /// </summary>
    public class ImagePicture : stdole.StdPicture {

        public ImagePicture(Image image) {
            Image = image;
        }

        public Image Image { get; private set; }

        /// <summary>
        /// Handle is always 0 here, while an OLE picture's Handle gives the GDI handle of the
        /// picture it holds.
        /// </summary>
        public int Handle { get { return 0; } }

        public int hPal { get; set; }

        public short Type { get { return 1; } }

        public int Width { get { return (int)(Image.Width * 2540 / Image.HorizontalResolution); } }

        public int Height { get { return (int)(Image.Height * 2540 / Image.VerticalResolution); } }

        public void Render(int hdc, int x, int y, int cx, int cy, int xSrc, int ySrc, int cxSrc, int cySrc, IntPtr prcWBounds) {
            throw new NotSupportedException("Draw ImagePicture.Image with System.Drawing.");
        }
    }
}
