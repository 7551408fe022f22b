using System;
using System.Threading.Tasks;

namespace Syrono.Web.Reports
{
    /// <summary>
    /// Renders a report definition (.rdl) over the rows of an SQL query to a PDF file
    /// (RenderApiController.renderPDFReport). Not written yet: it comes with the report renderers.
    /// </summary>
    public static class ReportGenerator
    {
        public static Task GeneratePDF(string sql, string outPath, string rdlPath, string conditions, string dir)
        {
            throw new NotImplementedException("PDF reports are not rendered yet.");
        }
    }
}
