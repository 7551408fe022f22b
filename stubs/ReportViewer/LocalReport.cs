// Stand-in for Microsoft ReportViewer's local report engine (LocalReport), a report renderer that
// can't be had here: it reads the data set names of the report definition at ReportPath and
// renders the data sources it was given as a plain PDF (stubs/Pdf/TablePdf.cs), one line per row
// of each table under a line of its column names.
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Data;
using System.Linq;
using System.Xml.Linq;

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
            return TablePdf.Render(DataSources.Select(s => s.Value).OfType<DataTable>());
        }
    }
}
