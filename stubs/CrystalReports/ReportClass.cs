// Stand-in for the Crystal Reports engine (ReportClass), a report renderer that can't be had
// here: it reads the report file on Load and exports the DataSet it was given as a plain PDF
// (stubs/Pdf/TablePdf.cs), one line per row of each table under a line of its column names.
using System;
using System.Data;
using System.IO;
using System.Linq;
using CrystalDecisions.Shared;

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
        public void Close() { data = new DataSet(); }
        public void Dispose() { Close(); }

        public Stream ExportToStream(ExportFormatType format)
        {
            return new MemoryStream(TablePdf.Render(data.Tables.Cast<DataTable>()));
        }
    }
}
