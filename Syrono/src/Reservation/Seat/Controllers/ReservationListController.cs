/*
 * Lists reservations as JSON. RList joins each sale order header to its rows in a second table,
 * then to the entity whose code each of those rows carries. It returns the flattened rows, or an
 * error object if the query fails.
 */
using System; 
using System.Web.Mvc; 
using System.Data.SqlClient; 
using System.Data.Linq.SqlClient; 
using System.Linq; 
using System.Data.Linq; 
using Syrono.Cloud.dbContext;

namespace Syrono.Reservation.Seat.Controllers 
{ 
    public class ReservationListController : Controller 
    { 
        public ActionResult Index() 
        { 
            return View(); 
        } 

        /// <summary>
        /// Accepts POST only, so the default JSON rule that refuses GET requests never applies
        /// here.
        /// </summary>
        [HttpPost] 
        public JsonResult RList() 
        { 
            try 
            {          
                VS4TSaleOrderDataContext dbContext = new VS4TSaleOrderDataContext();
                // With no where clause, every joined row is returned. Because the joins are inner,
                // an order with no matching row in either joined table is left out, and an order
                // with two rows in the second table appears twice.
                var Query =
                    from c in dbContext.VS4TSOs
                    join d in dbContext.VS4TSO2s
                    on c.TSODNo equals d.TSO2TSODNo
                    join e in dbContext.VS4TAPs
                    on d.TSO2TAPNCode equals e.TAPNCode                  
                    select new
                    {
                        c.TSODNo,
                        d.TSO2TAPNCode,
                        e.TAPNName2,
                        c.TSODTBraCode,
                        c.TSODGuideText,
                        c.TSODCustom1,
                        c.TSODCustom2,
                        c.TSODCustom3,
                        c.TSODCustom4,
                        c.TSODCustom5,
                        c.TSODInvoiceStatus
                    };
                // The query is run here, before the result is serialized, so errors raised by the SQL
                // are caught by this try block.
                return Json(new { Result = "OK", Records = Query.ToList() });
            } 
            catch (Exception ex) 
            { 
                return Json(new { Result = "ERROR", Message = ex.Message }); 
            } 
        }
    } 
}
