using System;
using System.Configuration;
using System.Web.Mvc;
using Syrono.VS4Database2;
using Syrono.VS4Invent;

namespace Syrono.Reservation.Seat.Controllers
{
    public class InvoiceController : Controller
    {
        private InventObject VS4Inv = new InventObject();

        // Today's price of one seat of product code booked through agency (an AP code) for the
        // customer "-" that InsertSeat writes on its orders: the price field of
        // InventObject.GETPRICE3, whose customer price list also matches the AP code.
        public string GetPrice(string agency, string code)
        {
            DatabaseEnvironment data = new DatabaseEnvironment();
            data.ConnectionString = "Provider=SQLOLEDB;" + ConfigurationManager.ConnectionStrings["BRALANIAConnectionString"].ConnectionString;
            return VS4Inv.GETPRICE3(data, DateTime.Today, "-", code, "", APCode: agency).Split(';')[0];
        }
    }
}
