/*
 * Prints each given per-page PDF file through lp. PrintPdf handles the files one at a time. Place
 * flattens a file's fields, then redraws each of its pages moved by _offset and stretched by
 * _sizeOffset into a new temporary PDF. SendToPrinter then passes that file to lp. The temporary
 * file is deleted whether or not printing succeeds, while the input files are left in place.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using PdfSharp.Drawing;
using PdfSharp.Pdf;
using PdfSharp.Pdf.IO;

namespace LanviLor
{
    /// <summary>
    /// Prints PDF files on the default printer. Each page is flattened, then drawn moved by the
    /// pre-printed offset and grown by the size offset (both in points), so the values land on
    /// the boxes of pre-printed paper; the result goes to the printer through CUPS's lp.
    /// </summary>
    public class Render
    {
        private readonly List<string> _files;
        private readonly PointF _offset;
        private readonly SizeF _sizeOffset;

        public Render(List<string> files, PointF offset, SizeF sizeOffset)
        {
            _files = files;
            _offset = offset;
            _sizeOffset = sizeOffset;
        }

        public void PrintPdf()
        {
            FontResolver.Register();
            foreach (var file in _files)
            {
                var printable = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() + ".pdf");
                try
                {
                    // The order matters, since SendToPrinter needs the file that Place writes.
                    Place(file, printable);
                    SendToPrinter(printable);
                }
                finally
                {
                    File.Delete(printable);
                }
            }
        }

        private void Place(string file, string printable)
        {
            var flat = PdfReader.Open(file, PdfDocumentOpenMode.Modify);
            // Flatten changes only the document in memory, and the source file is never rewritten.
            Generate.Flatten(flat);
            var buffer = new MemoryStream();
            flat.Save(buffer, false);
            var output = new PdfDocument();
            using (var source = XPdfForm.FromStream(buffer))
            {
                for (int i = 0; i < source.PageCount; i++)
                {
                    source.PageIndex = i;
                    var page = output.AddPage();
                    page.Width = XUnit.FromPoint(source.PointWidth);
                    page.Height = XUnit.FromPoint(source.PointHeight);
                    // For example, an offset of (5, -3) with a size offset of (2, 2) on a 612x792
                    // page draws the image at (5, -3) sized 614x794. The page itself stays
                    // 612x792.
                    using (var gfx = XGraphics.FromPdfPage(page))
                        gfx.DrawImage(source, _offset.X, _offset.Y, source.PointWidth + _sizeOffset.Width, source.PointHeight + _sizeOffset.Height);
                }
            }
            output.Save(printable);
        }

        private static void SendToPrinter(string printable)
        {
            // The path is quoted so a temp folder containing spaces still arrives as one argument.
            var start = new ProcessStartInfo("lp", "\"" + printable + "\"")
            {
                UseShellExecute = false,
                RedirectStandardError = true,
                RedirectStandardOutput = true
            };
            using (var lp = Process.Start(start))
            {
                string error = lp.StandardError.ReadToEnd();
                lp.WaitForExit();
                // A nonzero exit code from lp becomes an exception carrying lp's error text.
                if (lp.ExitCode != 0)
                    throw new Exception("Printing failed: " + error.Trim());
            }
        }
    }
}
