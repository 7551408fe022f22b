/*
 * Holds one VS4TARInvoiceBook record of four strings and three nullable flag values, with no
 * logic.
 */
using System;
namespace Syrono.Models
{
    public partial class VS4TARInvoiceBook
    {
        public string TRBKCode { get; set; }
        public string TRBKName { get; set; }
        public string TRBKName2 { get; set; }
        public string TRBKDocCode { get; set; }
        public Nullable<short> TRBKFlag1 { get; set; }
        public Nullable<short> TRBKFlag2 { get; set; }
        public Nullable<System.DateTime> TRBKFlag3 { get; set; }
    }
}
