using System;
using System.IO;
using PdfSharp.Fonts;

namespace LanviLor
{
    /// <summary>
    /// PDFsharp has no system fonts of its own off Windows: every face it draws (field values,
    /// the draft mark) is served from DejaVu Sans (Debian's fonts-dejavu-core), else Arial.
    /// </summary>
    public class FontResolver : IFontResolver
    {
        public const string FamilyName = "DejaVu Sans";

        private static readonly string[] Regular = { "/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf", @"C:\Windows\Fonts\arial.ttf" };
        private static readonly string[] Bold = { "/usr/share/fonts/truetype/dejavu/DejaVuSans-Bold.ttf", @"C:\Windows\Fonts\arialbd.ttf" };

        public static void Register()
        {
            if (GlobalFontSettings.FontResolver == null)
                GlobalFontSettings.FontResolver = new FontResolver();
        }

        public FontResolverInfo ResolveTypeface(string familyName, bool isBold, bool isItalic) =>
            new FontResolverInfo(isBold ? "bold" : "regular");

        public byte[] GetFont(string faceName)
        {
            foreach (var path in faceName == "bold" ? Bold : Regular)
                if (File.Exists(path))
                    return File.ReadAllBytes(path);
            throw new FileNotFoundException("No font for PDF output: install fonts-dejavu-core.", Regular[0]);
        }
    }
}
