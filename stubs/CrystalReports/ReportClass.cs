// Stand-in for the Crystal Reports engine (ReportClass), a report renderer that can't be had
// here: it reads the report file on Load and exports the DataSet it was given as a plain PDF
// (PDFsharp), one line per row of each table under a line of its column names.
using System;
using System.Data;
using System.IO;
using System.Linq;
using CrystalDecisions.Shared;
using PdfSharp.Drawing;
using PdfSharp.Fonts;
using PdfSharp.Pdf;

namespace CrystalDecisions.Shared
{
    public enum PaperSize { DefaultPaperSize }
    public enum ExportFormatType { PortableDocFormat = 5 }
}

namespace CrystalDecisions.CrystalReports.Engine
{
    public class PrintOptions
    {
        public PaperSize PaperSize { get; set; }
    }

    public class ReportClass
    {
        private DataSet data = new DataSet();
        public string FileName { get; set; }
        public PrintOptions PrintOptions { get; } = new PrintOptions();

        public void Load() { File.ReadAllBytes(FileName); }
        public void SetDatabaseLogon(string user, string password) { }
        public void SetDataSource(DataSet dataSet) { data = dataSet; }

        public Stream ExportToStream(ExportFormatType format)
        {
            if (GlobalFontSettings.FontResolver == null) GlobalFontSettings.FontResolver = new DejaVuFont();
            var doc = new PdfDocument();
            var font = new XFont("DejaVu Sans", 9);
            XGraphics gfx = null;
            double y = 0;
            foreach (DataTable table in data.Tables)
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
            stream.Position = 0;
            return stream;
        }

        // The one font the PDF uses, from Debian's fonts-dejavu-core.
        private class DejaVuFont : IFontResolver
        {
            public FontResolverInfo ResolveTypeface(string family, bool bold, bool italic) { return new FontResolverInfo("DejaVuSans"); }
            public byte[] GetFont(string face) { return File.ReadAllBytes("/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf"); }
        }
    }
}
