/*
 * Describes one line attached to a VS4TComSale; TCsBLn is a non-nullable int, so a line whose
 * number was never set reads as 0.
 */
using System;

namespace Syrono.Models
{
    public class VS4TComSaleMB
    {
        public string TCsBTCosNo { get; set; }
        public int TCsBLn { get; set; }
        public string TCsBTEmpCode { get; set; }
        public string TCsBEmployeeName { get; set; }
        public Nullable<double> TCsBFromQuantity { get; set; }
        public Nullable<double> TCsBFromPrice { get; set; }
        public Nullable<short> TCsBType { get; set; }
        /// <summary>
        /// TCsBRate is a string, while VS4TComRateBook stores its rate as a double, so comparing
        /// the two needs a parse.
        /// </summary>
        public string TCsBRate { get; set; }
        public string TCsBTPOSCode { get; set; }
        public string TCsBTUntCode { get; set; }
        public string TCsBTPSECode { get; set; }
        public string TCsBTPG1Code { get; set; }
        public Nullable<System.DateTime> TCsBApproveDate { get; set; }
        public Nullable<short> TCsBStatus { get; set; }
        public Nullable<short> TCsBFlag1 { get; set; }
        public Nullable<short> TCsBFlag2 { get; set; }
        public Nullable<System.DateTime> TCsBFlag3 { get; set; }
        /// <summary>
        /// Setting this navigation does not change TCsBTCosNo; the caller must keep the two in
        /// agreement.
        /// </summary>
        public virtual VS4TComSale VS4TComSale { get; set; }
    }
}
