/*
 * Holds one line record as auto-properties with no logic or navigation, mixing string keys,
 * nullable ints, dates, decimals and doubles. It carries a string field, TMOBTMOHNo, but no object
 * reference, so the class itself does not enforce any tie to a header record.
 */
using System;

namespace Syrono.Models
{
    public class VS4TMOHAllocateMB
    {
        public string TMOBTMOHNo { get; set; }
        /// <summary>
        /// Non-nullable, so a new instance has line number 0 until it is set.
        /// </summary>
        public int TMOBLn { get; set; }
        public string TMOBTJobNo { get; set; }
        public Nullable<int> TMOBTJBMLn { get; set; }
        public string TMOBTJPDNo { get; set; }
        public Nullable<int> TMOBTJPMLn { get; set; }
        public Nullable<System.DateTime> TMOBFromDate { get; set; }
        public Nullable<System.DateTime> TMOBToDate { get; set; }
        /// <summary>
        /// These money fields are decimal, but the quantity and hour fields below are double. C#
        /// has no implicit conversion between the two, so a product such as TMOBOH times TMOBHour
        /// needs an explicit cast.
        /// </summary>
        public Nullable<decimal> TMOBDM { get; set; }
        public Nullable<decimal> TMOBDL { get; set; }
        public Nullable<decimal> TMOBOH { get; set; }
        public Nullable<double> TMOBOrderQuantity { get; set; }
        public Nullable<double> TMOBOutputQuantity { get; set; }
        public string TMOBShareRatioText { get; set; }
        public Nullable<double> TMOBHour { get; set; }
        public Nullable<decimal> TMOBAmount { get; set; }
        public Nullable<short> TMOBFlag1 { get; set; }
        public Nullable<short> TMOBFlag2 { get; set; }
        public Nullable<System.DateTime> TMOBFlag3 { get; set; }
    }
}
