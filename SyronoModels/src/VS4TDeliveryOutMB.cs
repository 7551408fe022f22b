/*
 * Holds one VS4TDeliveryOutMB line as plain settable properties with no logic; TDOMLn is a plain
 * int that defaults to 0.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TDeliveryOutMB
    {
        public string TDOMTDCONo { get; set; }
        public int TDOMLn { get; set; }
        public Nullable<short> TDOMType { get; set; }
        public Nullable<short> TDOMFlag1 { get; set; }
        public Nullable<short> TDOMFlag2 { get; set; }
        public Nullable<System.DateTime> TDOMFlag3 { get; set; }
        public string TDOMTIoMTIvoNo { get; set; }
        /// <summary>
        /// TDOMTIoMLn is an int?, unlike TDOMLn, so it can be null.
        /// </summary>
        public Nullable<int> TDOMTIoMLn { get; set; }
        public Nullable<double> TDOMDutyAmount { get; set; }
    }
}
