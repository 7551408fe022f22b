/*
 * Holds one record keyed by a string code and an int line number as plain auto-properties. It
 * includes dates, status shorts, up to three product codes with matching codes of another kind,
 * and quantities. There is no navigation or logic, so every link to other records goes through
 * string values, and every nullable property starts as null.
 */
using System;

namespace Syrono.Models
{
    public class VS4TOpportunity
    {
        public string TOTNTARNCode { get; set; }
        public int TOTNLn { get; set; }
        public Nullable<short> TOTNType { get; set; }
        public string TOTNDescription { get; set; }
        public string TOTNTPdtCode { get; set; }
        public string TOTNTARSAlias { get; set; }
        public Nullable<System.DateTime> TOTNProspectDate { get; set; }
        public Nullable<System.DateTime> TOTNFirstQuoteDate { get; set; }
        public Nullable<System.DateTime> TOTNFirstOrderDate { get; set; }
        /// <summary>
        /// Nullable short, so no status (null) is kept distinct from status 0.
        /// </summary>
        public Nullable<short> TOTNOrderStatus { get; set; }
        public Nullable<System.DateTime> TOTNJobDate { get; set; }
        public Nullable<System.DateTime> TOTNJobCloseDate { get; set; }
        public Nullable<System.DateTime> TOTNActiveDate { get; set; }
        public Nullable<short> TOTNFlag1 { get; set; }
        public Nullable<short> TOTNFlag2 { get; set; }
        public Nullable<System.DateTime> TOTNFlag3 { get; set; }
        /// <summary>
        /// A second and third product code stored as flat properties rather than a collection.
        /// Nothing requires them to be filled in order.
        /// </summary>
        public string TOTNTPdtCode2 { get; set; }
        public string TOTNTPdtCode3 { get; set; }
        public string TOTNTPdLCode { get; set; }
        public string TOTNTPdLCode2 { get; set; }
        public string TOTNTPdLCode3 { get; set; }
        /// <summary>
        /// Stored as strings, not numbers, so any arithmetic on them needs parsing first.
        /// </summary>
        public string TOTNPeriod { get; set; }
        public string TOTNPax { get; set; }
        /// <summary>
        /// Quantities use double, unlike the decimal money fields in other models.
        /// </summary>
        public Nullable<double> TOTNQuantity { get; set; }
        public Nullable<double> TOTNQuantity2 { get; set; }
    }
}
