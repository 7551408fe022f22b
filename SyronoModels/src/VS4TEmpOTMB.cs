/*
 * Holds one flat record of get/set properties with no behaviour and no references to other
 * classes; apart from TOTMLn, every value can be null.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TEmpOTMB
    {
        public string TOTMTEOTNo { get; set; }
        /// <summary>
        /// TOTMLn is a plain int, so it reads 0 on a new instance until it is set, and it cannot
        /// mark "not set" the way the nullable fields do.
        /// </summary>
        public int TOTMLn { get; set; }
        public string TOTMTEmpCode { get; set; }
        public string TOTMFromTWPDCode { get; set; }
        public Nullable<System.DateTime> TOTMWorkDate { get; set; }
        public Nullable<System.DateTime> TOTMToWorkDate { get; set; }
        public Nullable<System.DateTime> TOTMInTime3 { get; set; }
        public Nullable<short> TOTMInTimeAddDay3 { get; set; }
        public Nullable<System.DateTime> TOTMOutTime3 { get; set; }
        public Nullable<short> TOTMOutTimeAddDay3 { get; set; }
        /// <summary>
        /// TOTMTotalTime is a DateTime? rather than a TimeSpan, so any duration kept here is
        /// carried as a date-time value.
        /// </summary>
        public Nullable<System.DateTime> TOTMTotalTime { get; set; }
        public Nullable<short> TOTMAllowMore { get; set; }
        public Nullable<short> TOTMPayFee { get; set; }
        public Nullable<short> TOTMPayFood { get; set; }
        public Nullable<short> TOTMPayFood2 { get; set; }
        public Nullable<short> TOTMPayVehicle { get; set; }
        public Nullable<short> TOTMFlag1 { get; set; }
        public Nullable<short> TOTMFlag2 { get; set; }
        public Nullable<System.DateTime> TOTMFlag3 { get; set; }
        public Nullable<short> TOTMSkipTime1 { get; set; }
        public Nullable<short> TOTMSkipTime2 { get; set; }
    }
}
