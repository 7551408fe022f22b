// Stand-in for Microsoft ReportViewer's local report engine (LocalReport), a report renderer that
// can't be had here: it reads the data set names of the report definition at ReportPath and
// renders the data sources it was given as a plain PDF (PDFsharp, DejaVu Sans of Debian's
// fonts-dejavu-core), one line per row of each table under a line of its column names.
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Data;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using PdfSharp.Drawing;
using PdfSharp.Fonts;
using PdfSharp.Pdf;

namespace Microsoft.Reporting.WebForms
{
    public class ReportDataSource
    {
        public ReportDataSource(string name, DataTable dataSourceValue) { Name = name; Value = dataSourceValue; }
        public string Name { get; set; }
        public object Value { get; set; }
    }

    public class ReportDataSourceCollection : Collection<ReportDataSource> { }

    public class LocalReport
    {
        public string ReportPath { get; set; }
        public ReportDataSourceCollection DataSources { get; } = new ReportDataSourceCollection();

        /// <summary>The names of the report's data sets (DataSet elements of the definition).</summary>
        public IList<string> GetDataSourceNames()
        {
            return XDocument.Load(ReportPath).Descendants().Where(e => e.Name.LocalName == "DataSet")
                .Select(e => (string)e.Attribute("Name")).ToList();
        }

        /// <summary>The report as a PDF document (the one format of this stand-in).</summary>
        public byte[] Render(string format)
        {
            if (GlobalFontSettings.FontResolver == null) GlobalFontSettings.FontResolver = new DejaVuFont();
            var doc = new PdfDocument();
            var font = new XFont("DejaVu Sans", 9);
            XGraphics gfx = null;
            double y = 0;
            foreach (DataTable table in DataSources.Select(s => s.Value).OfType<DataTable>())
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

        // The one font the PDF uses, from Debian's fonts-dejavu-core.
        private class DejaVuFont : IFontResolver
        {
            public FontResolverInfo ResolveTypeface(string family, bool bold, bool italic) { return new FontResolverInfo("DejaVuSans"); }
            public byte[] GetFont(string face) { return File.ReadAllBytes("/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf"); }
        }
    }
}
