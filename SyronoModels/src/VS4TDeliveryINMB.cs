/*
 * Describes one line attached to a VS4TDeliveryIN. TDIMLn is a non-nullable int that defaults to
 * 0, while TDIMTIPMLn is nullable, so that reference may be null although TDIMLn never is.
 */
using System;

namespace Syrono.Models
{
    public class VS4TDeliveryINMB
    {
        public string TDIMTDCINo { get; set; }
        public int TDIMLn { get; set; }
        public Nullable<short> TDIMType { get; set; }
        public Nullable<short> TDIMFlag1 { get; set; }
        public Nullable<short> TDIMFlag2 { get; set; }
        public Nullable<System.DateTime> TDIMFlag3 { get; set; }
        public string TDIMTIPMTIAPNo { get; set; }
        public Nullable<int> TDIMTIPMLn { get; set; }
        public Nullable<double> TDIMDutyAmount { get; set; }
        public virtual VS4TDeliveryIN VS4TDeliveryIN { get; set; }
    }
}
