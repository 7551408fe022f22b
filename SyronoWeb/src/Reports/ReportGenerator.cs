using System;
using System.Data;
using System.Data.SqlClient;
using System.IO;
using System.Threading.Tasks;
using Microsoft.Reporting.WebForms;
using Syrono.Web.Controllers;

namespace Syrono.Web.Reports
{
    /// <summary>
    /// Renders a report definition (.rdl) over the rows of an SQL query to a PDF file
    /// (RenderApiController.renderPDFReport).
    /// </summary>
    public static class ReportGenerator
    {
        /// <summary>
        /// Runs sql on the ERP database with the conditions ("name=value;...") as its parameters
        /// (@name), hands the rows to the report's data set and writes the report as PDF to outPath.
        /// dir is the report's folder.
        /// </summary>
        public static Task GeneratePDF(string sql, string outPath, string rdlPath, string conditions, string dir)
        {
            return Task.Run(() =>
            {
                var report = new LocalReport { ReportPath = rdlPath };
                string dataSet = report.GetDataSourceNames()[0];
                var table = new DataTable();
                using (var con = new SqlConnection(new DataApiController().GetConnectionString("ERPEntities")))
                using (var cmd = new SqlCommand(sql, con))
                {
                    foreach (string condition in (conditions ?? "").Split(new[] { ';' }, StringSplitOptions.RemoveEmptyEntries))
                    {
                        string[] pair = condition.Split('=');
                        cmd.Parameters.AddWithValue("@" + pair[0], pair[1]);
                    }
                    con.Open();
                    table.Load(cmd.ExecuteReader());
                }
                report.DataSources.Add(new ReportDataSource(dataSet, table));
                File.WriteAllBytes(outPath, report.Render("PDF"));
            });
        }
    }
}
