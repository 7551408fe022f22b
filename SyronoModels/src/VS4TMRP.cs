/*
 * Holds one record keyed by a product code and a date, with nullable double quantities and short
 * flags as plain auto-properties. No property is computed from the others.
 */
using System;

namespace Syrono.Models
{
    public class VS4TMRP
    {
        public string TMRPTPdtCode { get; set; }
        /// <summary>
        /// Non-nullable, so a new instance has DateTime.MinValue here rather than null.
        /// </summary>
        public System.DateTime TMRPDate { get; set; }
        public Nullable<double> TMRPRM { get; set; }
        public Nullable<double> TMRPWIP { get; set; }
        public Nullable<double> TMRPFGBegin { get; set; }
        public Nullable<double> TMRPFGReceive { get; set; }
        public Nullable<double> TMRPMR { get; set; }
        public Nullable<double> TMRPFGEnd { get; set; }
        /// <summary>
        /// Stored as its own value, not calculated from the quantities above, so it only matches
        /// them if the code setting it keeps them in step.
        /// </summary>
        public Nullable<double> TMRPTotal { get; set; }
        public Nullable<short> TMRPFlag1 { get; set; }
        public Nullable<short> TMRPFlag2 { get; set; }
        public Nullable<System.DateTime> TMRPFlag3 { get; set; }
        public Nullable<short> TMRPBalanceFlag { get; set; }
        public Nullable<double> TMRPWIPFG { get; set; }
        public Nullable<double> TMRPBalanceFG { get; set; }
    }
}
