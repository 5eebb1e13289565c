using System.Collections.Generic;
using System.IO;
using System.Linq;
using PdfSharp.Drawing;
using PdfSharp.Pdf;
using PdfSharp.Pdf.AcroForms;
using PdfSharp.Pdf.Advanced;
using PdfSharp.Pdf.IO;

namespace LanviLor
{
    /// <summary>
    /// Fills a one-page template PDF's AcroForm fields once per page: each ApplyDataToPage adds a
    /// copy of the template holding the given values (a blank copy when it gets none). Draft
    /// pages are marked "DRAFT"; flattened pages hold the values as page content, with no fields.
    /// </summary>
    public class Generate
    {
        private readonly byte[] _template;
        private readonly bool _isDraft;
        private readonly bool _flatten;
        private readonly List<PdfDocument> _pages = new List<PdfDocument>();

        public Generate(Stream template, bool isDraft, bool flatten)
        {
            FontResolver.Register();
            var buffer = new MemoryStream();
            template.CopyTo(buffer);
            _template = buffer.ToArray();
            _isDraft = isDraft;
            _flatten = flatten;
        }

        public void ApplyDataToPage(List<FieldData> fields)
        {
            var page = PdfReader.Open(new MemoryStream(_template), PdfDocumentOpenMode.Modify);
            var form = page.AcroForm;
            if (form != null)
            {
                form.Elements.SetBoolean(PdfAcroForm.Keys.NeedAppearances, true);
                foreach (var field in fields)
                {
                    if (form.Fields[field.Name] is PdfTextField textField)
                        textField.Text = field.Text;
                }
            }
            if (_isDraft)
            {
                using (var gfx = XGraphics.FromPdfPage(page.Pages[0], XGraphicsPdfPageOptions.Append))
                {
                    gfx.DrawString("DRAFT", new XFont(FontResolver.FamilyName, 48), new XSolidBrush(XColor.FromArgb(96, 255, 0, 0)),
                        new XRect(0, 0, page.Pages[0].Width.Point, page.Pages[0].Height.Point), XStringFormats.Center);
                }
            }
            if (_flatten)
                Flatten(page);
            _pages.Add(page);
        }

        /// <summary>
        /// Draws each field's value into its page's content at the field's place and removes the
        /// fields, so any viewer or printer shows the values.
        /// </summary>
        internal static void Flatten(PdfDocument document)
        {
            FontResolver.Register();
            foreach (var page in document.Pages)
            {
                var widgets = page.Elements.GetArray("/Annots");
                if (widgets == null)
                    continue;
                using (var gfx = XGraphics.FromPdfPage(page, XGraphicsPdfPageOptions.Append))
                {
                    foreach (var widget in widgets.Elements.Select(e => (e as PdfReference)?.Value).OfType<PdfDictionary>())
                    {
                        var value = widget.Elements.GetString("/V");
                        if (string.IsNullOrEmpty(value))
                            continue;
                        var box = widget.Elements.GetRectangle("/Rect");
                        var font = new XFont(FontResolver.FamilyName, System.Math.Max(4, System.Math.Min(10, box.Height * 0.75)));
                        gfx.DrawString(value, font, XBrushes.Black,
                            new XRect(box.X1 + 2, page.Height.Point - box.Y2, box.Width - 2, box.Height), XStringFormats.CenterLeft);
                    }
                }
                page.Elements.Remove("/Annots");
            }
            document.Internals.Catalog.Elements.Remove("/AcroForm");
        }

        /// <summary>
        /// Writes every page into one PDF. Where pages keep their fields, those of page N are
        /// gathered under a field named "pageN", so "pageN.Name#1" tells one page's field from the next.
        /// </summary>
        public void Save(string path)
        {
            if (_pages.Count == 1)
            {
                _pages[0].Save(path);
                return;
            }
            var output = new PdfDocument();
            var pageFields = new PdfArray(output);
            for (int i = 0; i < _pages.Count; i++)
            {
                var buffer = new MemoryStream();
                _pages[i].Save(buffer, false);
                var imported = output.AddPage(PdfReader.Open(buffer, PdfDocumentOpenMode.Import).Pages[0]);
                var widgets = imported.Elements.GetArray("/Annots");
                if (widgets == null || _flatten)
                    continue;
                var parent = new PdfDictionary(output);
                output.Internals.AddObject(parent);
                parent.Elements.SetString("/T", "page" + (i + 1));
                var kids = new PdfArray(output);
                foreach (var widget in widgets.Elements.Select(e => (e as PdfReference)?.Value).OfType<PdfDictionary>())
                {
                    if (!widget.Elements.ContainsKey("/T"))
                        continue;
                    widget.Elements.SetReference("/Parent", parent);
                    kids.Elements.Add(widget.Reference);
                }
                parent.Elements["/Kids"] = kids;
                pageFields.Elements.Add(parent.Reference);
            }
            if (pageFields.Elements.Count > 0)
            {
                var form = new PdfDictionary(output);
                form.Elements["/Fields"] = pageFields;
                form.Elements.SetBoolean(PdfAcroForm.Keys.NeedAppearances, true);
                var source = _pages[0].AcroForm;
                if (source != null && source.Elements.ContainsKey("/DA"))
                    form.Elements.SetString("/DA", source.Elements.GetString("/DA"));
                output.Internals.AddObject(form);
                output.Internals.Catalog.Elements.SetReference("/AcroForm", form);
            }
            output.Save(path);
        }

        /// <summary>Writes each page to its own temporary PDF and returns their paths in page order.</summary>
        public List<string> SaveToFiles()
        {
            var paths = new List<string>();
            foreach (var page in _pages)
            {
                var path = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() + ".pdf");
                page.Save(path);
                paths.Add(path);
            }
            return paths;
        }
    }
}
