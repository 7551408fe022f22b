/*
 * Holds one VS4TARInvoiceDep record with a string, a required int TIRDLn and nullable amounts,
 * with no logic.
 */
using System;
namespace Syrono.Models
{
    public partial class VS4TARInvoiceDep
    {
        public string TIRDTIvoNo { get; set; }
        public int TIRDLn { get; set; }
        public string TIRDReceiveType { get; set; }
        public string TIRDDocNo { get; set; }
        public string TIRDCurrency { get; set; }
        /// <summary>
        /// The rate is double and the amounts are decimal. TIRDAmountInRate can only be recomputed
        /// from TIRDAmount through a cast, and the class does not keep the two in step.
        /// </summary>
        public Nullable<double> TIRDExchangeRate { get; set; }
        public Nullable<decimal> TIRDAmount { get; set; }
        public Nullable<decimal> TIRDAmountInRate { get; set; }
        public Nullable<decimal> TIRDAdjustTotal { get; set; }
        public string TIRDNote { get; set; }
        public Nullable<short> TIRDFlag1 { get; set; }
        public Nullable<short> TIRDFlag2 { get; set; }
        public Nullable<System.DateTime> TIRDFlag3 { get; set; }
    }
}
