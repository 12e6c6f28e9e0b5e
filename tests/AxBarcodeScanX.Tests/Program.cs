// Tests of the wrapper, its interop types and the control behind it, run from the program's
// folder (bcscanx/src/bin/Debug/net48) so that test.png lies at ..\..\..\test.png.
namespace AxBarcodeScanX.Tests {
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using System.Reflection;
    using System.Windows.Forms;
    using AxBARCODESCANXLib;

    /// <summary>
    /// A console test runner where each test is a lambda given to Run, which counts it as passed
    /// when it returns and as failed when anything throws, including a failed Check. Tests that
    /// need a live control go through OnForm, which hosts an AxBarcodeScanX on a shown form first.
    /// The two tests that only need the event path call the multicaster on a bare AxBarcodeScanX.
    /// Main prints the totals and returns 1 when any test failed, so a calling script can detect
    /// failure.
    /// </summary>
    static class Program {

        private const string TestImage = @"..\..\..\test.png";
        /// <summary>
        /// Only Run changes these counters, and Main's exit code depends on failed alone.
        /// </summary>
        private static int passed, failed;

        /// <summary>
        /// Windows Forms and OLE hosting expect the main thread to be in a single-threaded
        /// apartment.
        /// </summary>
        [STAThread]
        static int Main() {
            Run("a Decoded call on the multicaster reaches AxBarcodeScanX.Decoded", () => {
                AxBarcodeScanX scanner = new AxBarcodeScanX();
                _DBarcodeScanXEvents_DecodedEvent seen = null;
                scanner.Decoded += (sender, e) => seen = e;
                // The multicaster is called directly, so this test checks only that the six values
                // reach the event arguments, without a form or a handle.
                new AxBarcodeScanXEventMulticaster(scanner).Decoded(7, "text", 1, 2, 3, 4);
                Check(seen != null && seen.barcodeType == 7 && seen.barcodeData == "text" && seen.x == 1 && seen.y == 2 && seen.w == 3 && seen.h == 4, "values arrived");
            });
            Run("a key that a handler changes goes back to the control", () => {
                AxBarcodeScanX scanner = new AxBarcodeScanX();
                scanner.KeyDownEvent += (sender, e) => e.keyCode = 0;
                scanner.KeyPressEvent += (sender, e) => e.keyAscii = 66;
                AxBarcodeScanXEventMulticaster sink = new AxBarcodeScanXEventMulticaster(scanner);
                // Both start at 65, so a value of 0 or 66 afterwards can only come from the
                // handlers writing through the ref arguments.
                short keyCode = 65, keyAscii = 65;
                sink.KeyDown(ref keyCode, 0);
                sink.KeyPress(ref keyAscii);
                Check(keyCode == 0 && keyAscii == 66, "keyCode " + keyCode + ", keyAscii " + keyAscii);
            });
            Run("Load and Scan raise Decoded for each barcode with its rectangle", () => OnForm(scanner => {
                List<_DBarcodeScanXEvents_DecodedEvent> found = new List<_DBarcodeScanXEvents_DecodedEvent>();
                scanner.Decoded += (sender, e) => found.Add(e);
                Check(scanner.Load(TestImage) == 1, "loaded");
                string texts = scanner.Scan();
                // test.png has to hold exactly two barcodes the scanner can read, or this count
                // fails.
                Check(found.Count == 2, found.Count + " Decoded events");
                foreach (_DBarcodeScanXEvents_DecodedEvent e in found) {
                    Check(texts.Contains(e.barcodeData) && e.w > 0 && e.h > 0, "result " + e.barcodeData);
                    Check(e.x >= 0 && e.y >= 0 && e.x + e.w <= scanner.ImageWidth() && e.y + e.h <= scanner.ImageHeight(), "rectangle inside the image");
                }
            }));
            Run("ScanPDF417 returns the PDF417's text", () => OnForm(scanner => {
                scanner.Load(TestImage);
                string pdf417 = scanner.ScanPDF417();
                // The PDF417 text must be a single line and appear among the texts that Scan
                // returns for all codes.
                Check(pdf417.Length > 0 && !pdf417.Contains("\n") && scanner.Scan().Contains(pdf417), "PDF417 text: " + pdf417);
            }));
            Run("image edits change the image", () => OnForm(scanner => {
                scanner.Load(TestImage);
                int width = scanner.ImageWidth(), height = scanner.ImageHeight();
                scanner.Rotate(90);
                Check(scanner.ImageWidth() == height && scanner.ImageHeight() == width, "Rotate(90) swaps the sides");
                scanner.Crop(0, 0, 10, 20);
                Check(scanner.ImageWidth() == 10 && scanner.ImageHeight() == 20, "Crop keeps the rectangle");
                scanner.Invert();
                Color inverted = ((Bitmap)scanner.Picture).GetPixel(0, 0);
                // This needs the pixel at (0, 0) of the rotated and cropped image to be white
                // before Invert.
                Check(inverted.R == 0 && inverted.G == 0 && inverted.B == 0, "Invert turns white black");
            }));
            Run("Picture round-trips an image", () => OnForm(scanner => {
                Bitmap picture = new Bitmap(30, 40);
                // A single red pixel at (5, 6) shows that pixel data, not just the size, survives
                // the round trip.
                picture.SetPixel(5, 6, Color.Red);
                scanner.Picture = picture;
                Bitmap back = (Bitmap)scanner.Picture;
                Check(back.Width == 30 && back.Height == 40 && back.GetPixel(5, 6).ToArgb() == Color.Red.ToArgb(), "same picture");
            }));
            Run("a click on the control raises ClickEvent", () => OnForm(scanner => {
                int clicks = 0;
                scanner.ClickEvent += (sender, e) => clicks++;
                Control control = (Control)scanner.GetOcx();
                // OnClick is protected, so reflection calls it on the hosted control to simulate a
                // click without real input.
                typeof(Control).GetMethod("OnClick", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(control, new object[] { EventArgs.Empty });
                Check(clicks == 1, clicks + " clicks");
            }));
            Console.WriteLine("{0} passed, {1} failed", passed, failed);
            return failed == 0 ? 0 : 1;
        }

        /// <summary>
        /// Shows a form holding an AxBarcodeScanX, as the designer builds one, and runs the test on it.
        /// </summary>
        private static void OnForm(Action<AxBarcodeScanX> test) {
            // Disposing the form at the end of the using block also disposes the scanner it holds.
            using (Form form = new Form()) {
                AxBarcodeScanX scanner = new AxBarcodeScanX();
                ((System.ComponentModel.ISupportInitialize)scanner).BeginInit();
                form.Controls.Add(scanner);
                ((System.ComponentModel.ISupportInitialize)scanner).EndInit();
                form.Show();
                // Showing the form and pumping messages lets the scanner's handle be created
                // before the test uses it.
                Application.DoEvents();
                test(scanner);
            }
        }

        private static void Run(string name, Action test) {
            try {
                test();
                passed++;
                Console.WriteLine("PASS " + name);
            } catch (Exception e) {
                failed++;
                // The whole exception is printed, so a failed Check shows its message and stack
                // trace.
                Console.WriteLine("FAIL " + name + ": " + e);
            }
        }

        private static void Check(bool condition, string what) {
            if (!condition) {
                // Throwing ends the test at its first failed check, so Run counts it once and
                // skips the remaining checks.
                throw new Exception("check failed: " + what);
            }
        }
    }
}
