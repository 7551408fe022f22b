/*
 * Renders one sale order as a PDF ticket. showReport loads a Crystal Reports template and reads
 * the order header joined to its lines through LINQ to SQL. It copies those rows into an in-memory
 * DataTable, gives that DataSet to the report as its data source, and exports the result as PDF.
 * Failures inside the try come back as a JSON error object, and the report is closed and disposed
 * however the action exits.
 */
using System; 
using System.Web.Mvc; 
using System.Data; 
using System.Data.Linq; 
using System.IO; 
using System.Data.SqlClient; 
using Syrono.DraneNix; 
using Syrono.VS4Database2; 
using Syrono.VS4Invent; 
using CrystalDecisions.CrystalReports.Engine; 
using CrystalDecisions.Shared; 
using System.Linq;
using Syrono.Cloud.dbContext;
 

namespace Syrono.Cloud.Controllers { 
    public class ShowReportController : Controller { 
        StandardObject VS4Std = new StandardObject(); 
        Database2Object vs4dbl2 = new Database2Object(); 
        InventObject VS4Inv = new InventObject(); 
        DatabaseEnvironment VS4Data = new DatabaseEnvironment(); 

        public ActionResult Index() {
            return View(); 
        } 

        /// <summary>
        /// The report holds the order whose number is SONo
        /// joined to its lines.
        /// </summary>
        public ActionResult showReport(string SONo) 
        { 
            ReportClass rpt = new ReportClass(); 
            // MapPath turns the app-relative path into the physical file path that Load needs to
            // open the template.
            rpt.FileName = Server.MapPath("~/Reports/VS4Ticket.rpt"); 
            rpt.Load();
            try
            {
                VS4TSaleOrderDataContext dbContext = new VS4TSaleOrderDataContext();
                // The inner join yields one row per order line, so an order with three lines gives
                // three rows that repeat its number and date, and an order with no lines gives
                // none. The query is deferred and runs only when the foreach enumerates it.
                var query =
                    from c in dbContext.VS4TSOs
                    join d in dbContext.VS4TSOMBs on c.TSODNo equals d.TSOBTSODNo
                    where c.TSODNo != "" && c.TSODNo == SONo
                    select new
                    {
                        TSODNo = c.TSODNo,
                        TSODDate = c.TSODDate,
                        TSOBPrice = d.TSOBPrice,
                        TSOBPOSCode = d.TSOBPOSCode,
                        TSOBCustom1 = d.TSOBCustom1
                    };

                // The rows are filled by column name, so each column name here must match the name
                // used in the assignments below.
                DataSet ds = new DataSet();
                DataTable dt1 = new DataTable();
                DataColumn dc1 = new DataColumn("TSODNo", Type.GetType("System.String"));
                DataColumn dc2 = new DataColumn("TSODDate", Type.GetType("System.DateTime"));
                DataColumn dc3 = new DataColumn("TSOBPrice", Type.GetType("System.Double"));
                DataColumn dc4 = new DataColumn("TSOBPOSCode", Type.GetType("System.String"));
                DataColumn dc5 = new DataColumn("TSOBCustom1", Type.GetType("System.String"));
                dt1.Columns.Add(dc1);
                dt1.Columns.Add(dc2);
                dt1.Columns.Add(dc3);
                dt1.Columns.Add(dc4);
                dt1.Columns.Add(dc5);
                foreach (var g in query)
                {
                    DataRow dr1 = dt1.NewRow();
                    dr1["TSODNo"] = g.TSODNo;
                    dr1["TSODDate"] = g.TSODDate;
                    dr1["TSOBPrice"] = g.TSOBPrice;
                    dr1["TSOBPOSCode"] = g.TSOBPOSCode;
                    dr1["TSOBCustom1"] = g.TSOBCustom1;
                    dt1.Rows.Add(dr1);
                }
                ds.Tables.Add(dt1);

                rpt.PrintOptions.PaperSize = PaperSize.DefaultPaperSize; 
                rpt.SetDatabaseLogon("<db-user>", "<db-password>"); 
                // SetDataSource makes the report read these in-memory rows rather than query a
                // database itself.
                rpt.SetDataSource(ds); 
                Stream res = rpt.ExportToStream(ExportFormatType.PortableDocFormat); 
                // The finally block runs after this return value is built, so the PDF has already
                // been exported when the report is closed.
                return File(res, "application/pdf"); 
           } 
            catch (Exception ex) 
            { 
                // Only the exception message reaches the caller, in the same Result/Message shape
                // the reservation list uses.
                return Json(new { Result = "ERROR", Message = ex.Message }); 
            } 
            finally
            {
                rpt.Close();
                rpt.Dispose();
            }
        } 
    } 
}
