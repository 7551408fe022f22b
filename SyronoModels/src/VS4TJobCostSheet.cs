/*
 * Holds one cost sheet line: an int identifier and double figures for base cost, factor, used
 * amount and amount. The class stores each figure as set and computes none of them from the
 * others.
 */
using System;

namespace Syrono.Models
{
    public class VS4TJobCostSheet
    {
        /// <summary>
        /// An int that is never assigned stays 0, unlike the nullable members, which stay null.
        /// </summary>
        public int TJCSID { get; set; }
        public string TJCSTJbMJobNo { get; set; }
        public Nullable<int> TJCSTJbMLn { get; set; }
        public string TJCSTJPDNo { get; set; }
        public Nullable<int> TJCSLevel { get; set; }
        public string TJCSCode { get; set; }
        public string TJCSDescription { get; set; }
        public Nullable<double> TJCSBaseCost { get; set; }
        public Nullable<double> TJCSFactor { get; set; }
        public Nullable<double> TJCSUsed { get; set; }
        public Nullable<double> TJCSAmount { get; set; }
        public string TJCSRemark { get; set; }
        public Nullable<short> TJCSFlag1 { get; set; }
        public Nullable<short> TJCSFlag2 { get; set; }
        public Nullable<System.DateTime> TJCSFlag3 { get; set; }
    }
}
