/*
 * Holds one allocation row with year, month, organization codes, and a mix of decimal and double
 * figures, and has no behavior.
 */
using System;

namespace Syrono.Models
{
    public class VS4TCostAllocate
    {
        public int TCOAID { get; set; }
        public Nullable<int> TCOAYear { get; set; }
        public Nullable<int> TCOAMonth { get; set; }
        public string TCOATBraCode { get; set; }
        public string TCOATDivCode { get; set; }
        public string TCOATDepCode { get; set; }
        public string TCOATSecCode { get; set; }
        public Nullable<decimal> TCOATotalShare { get; set; }
        /// <summary>
        /// TCOAHour and TCOAQuantity are double while the amounts are decimal, so combining them
        /// needs an explicit cast. Lifted arithmetic gives null if either side is null; for
        /// example, 100m * null is null.
        /// </summary>
        public Nullable<double> TCOAHour { get; set; }
        public Nullable<decimal> TCOAAmount { get; set; }
        public Nullable<decimal> TCOAAmount2 { get; set; }
        public Nullable<decimal> TCOATotalAllocate { get; set; }
        public Nullable<double> TCOAQuantity { get; set; }
        public Nullable<decimal> TCOAUnitAllocate { get; set; }
        public Nullable<short> TCOAFlag1 { get; set; }
        public Nullable<short> TCOAFlag2 { get; set; }
        public Nullable<System.DateTime> TCOAFlag3 { get; set; }
        public Nullable<decimal> TCOAHourAllocate { get; set; }
    }
}
