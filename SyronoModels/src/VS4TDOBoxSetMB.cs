/*
 * Holds one VS4TDOBoxSetMB record as plain settable properties with no logic. TDSMLn is its only
 * non-nullable member, so it reads 0 rather than null until set.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TDOBoxSetMB
    {
        public string TDSMTDBSNo { get; set; }
        public int TDSMLn { get; set; }
        public Nullable<short> TDSMDocType { get; set; }
        public string TDSMDocNo { get; set; }
        /// <summary>
        /// TDSMIsPartial is a short? rather than a bool, so null or any value from -32768 to 32767
        /// can be stored.
        /// </summary>
        public Nullable<short> TDSMIsPartial { get; set; }
        public string TDSMCustomerName { get; set; }
        public string TDSMDeliveryTo { get; set; }
        public string TDSMCityTo { get; set; }
        public string TDSMDescription { get; set; }
        public string TDSMContactName { get; set; }
        public string TDSMTRouCode { get; set; }
        public string TDSMTShpCode { get; set; }
        public Nullable<short> TDSMFlag1 { get; set; }
        public Nullable<short> TDSMFlag2 { get; set; }
        public Nullable<System.DateTime> TDSMFlag3 { get; set; }
    }
}
