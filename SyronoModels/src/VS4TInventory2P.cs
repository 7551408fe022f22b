/*
 * Has exactly the same property names and types as VS4TInventory2, so values can be copied field
 * for field between the two. The classes share no base type, so each copy must list every
 * property.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInventory2P
    {
        public string TIn2TInvNo { get; set; }
        /// <summary>
        /// TIn2Ln is a non-nullable int key, so it is 0 until set, while the TIn2TInvNo string may
        /// be null.
        /// </summary>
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
        public Nullable<double> TIn2TotalHour { get; set; }
        public Nullable<double> TIn2TotalAmount { get; set; }
        public Nullable<short> TIn2Flag1 { get; set; }
        public Nullable<short> TIn2Flag2 { get; set; }
        public Nullable<System.DateTime> TIn2Flag3 { get; set; }
    }
}
