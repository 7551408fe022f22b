// The plain PDF of the report stand-ins (stubs/CrystalReports, stubs/ReportViewer): one line per
// row of each table under a line of its column names, written with PDFsharp in the DejaVu Sans
// font of Debian's fonts-dejavu-core. One source file compiled into both stand-in assemblies.
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using PdfSharp.Drawing;
using PdfSharp.Fonts;
using PdfSharp.Pdf;

internal static class TablePdf
{
    public static byte[] Render(IEnumerable<DataTable> tables)
    {
        if (GlobalFontSettings.FontResolver == null) GlobalFontSettings.FontResolver = new DejaVuFont();
        var doc = new PdfDocument();
        var font = new XFont("DejaVu Sans", 9);
        XGraphics gfx = null;
        double y = 0;
        foreach (DataTable table in tables)
        {
            var lines = new[] { string.Join("  ", table.Columns.Cast<DataColumn>().Select(c => c.ColumnName)) }
                .Concat(table.Rows.Cast<DataRow>().Select(r => string.Join("  ", r.ItemArray)));
            foreach (string line in lines)
            {
                if (gfx == null || y > doc.Pages[doc.PageCount - 1].Height.Point - 40)
                {
                    gfx?.Dispose();
                    gfx = XGraphics.FromPdfPage(doc.AddPage());
                    y = 40;
                }
                gfx.DrawString(line, font, XBrushes.Black, 40, y);
                y += 14;
            }
        }
        if (doc.PageCount == 0) doc.AddPage();
        gfx?.Dispose();
        var stream = new MemoryStream();
        doc.Save(stream, false);
        return stream.ToArray();
    }

    // The one font the PDF uses.
    private class DejaVuFont : IFontResolver
    {
        public FontResolverInfo ResolveTypeface(string family, bool bold, bool italic) { return new FontResolverInfo("DejaVuSans"); }
        public byte[] GetFont(string face) { return File.ReadAllBytes("/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf"); }
    }
}
