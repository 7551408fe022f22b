/*
 * Holds one line keyed by a document number and an int line. It carries regular and overtime
 * headcount, quantity and hourly rate figures, plus a total hour and a total amount, all as
 * nullable doubles, along with a short mode and three flag fields.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInventory2
    {
        public string TIn2TInvNo { get; set; }
        public int TIn2Ln { get; set; }
        public Nullable<short> TIn2OHMode { get; set; }
        public Nullable<double> TIn2Headcount { get; set; }
        public Nullable<double> TIn2QuantityH { get; set; }
        public Nullable<double> TIn2TQuantityH { get; set; }
        public Nullable<double> TIn2HourRate { get; set; }
        public Nullable<double> TIn2HeadcountOT { get; set; }
        public Nullable<double> TIn2QuantityOT { get; set; }
        public Nullable<double> TIn2TQuantityOT { get; set; }
        public Nullable<double> TIn2HourOTRate { get; set; }
        /// <summary>
        /// TIn2TotalHour and TIn2TotalAmount are stored values, not computed from the fields above,
        /// so they keep their old value when an input field alone is edited.
        /// </summary>
        public Nullable<double> TIn2TotalHour { get; set; }
        public Nullable<double> TIn2TotalAmount { get; set; }
        public Nullable<short> TIn2Flag1 { get; set; }
        public Nullable<short> TIn2Flag2 { get; set; }
        public Nullable<System.DateTime> TIn2Flag3 { get; set; }
    }
}
