/*
 * Holds one record as plain auto-properties with no constructor, logic or navigation. It has
 * string keys, nullable int and short counters, a nullable double for hours, and several nullable
 * date-times. Every property starts out null. The class does not check how the values relate to
 * each other, so any ordering or consistency between its dates and numbers is up to callers.
 */
using System;

namespace Syrono.Models
{
    public class VS4TMPS
    {
        public string TMPSNo { get; set; }
        public string TMPSTJStTJbMTJobNo { get; set; }
        public Nullable<int> TMPSTJStTJbMLn { get; set; }
        public Nullable<int> TMPSTJStTSpdStep { get; set; }
        public Nullable<int> TMPSTJStLn { get; set; }
        public Nullable<short> TMPSPriority { get; set; }
        public Nullable<short> TMPSTJStLevel { get; set; }
        public string TMPSTSecCode { get; set; }
        public string TMPSTBraCode { get; set; }
        /// <summary>
        /// Double, so hour totals built by repeated addition can pick up small binary rounding
        /// errors, for example 0.1 added ten times does not equal exactly 1.0.
        /// </summary>
        public Nullable<double> TMPSHour { get; set; }
        /// <summary>
        /// These four date-times are independent properties, and nothing here checks any order
        /// among them.
        /// </summary>
        public Nullable<System.DateTime> TMPSES { get; set; }
        public Nullable<System.DateTime> TMPSLS { get; set; }
        public Nullable<System.DateTime> TMPSEF { get; set; }
        public Nullable<System.DateTime> TMPSLF { get; set; }
        /// <summary>
        /// A second string number alongside TMPSNo. The class does not relate the two values to
        /// each other.
        /// </summary>
        public string TMPSTMPSNo { get; set; }
        public Nullable<System.DateTime> TMPSStartDate { get; set; }
        public Nullable<System.DateTime> TMPSEndDate { get; set; }
        /// <summary>
        /// Year and week are stored separately from TMPSDate and are not derived from it, so they
        /// can disagree unless callers keep them aligned.
        /// </summary>
        public Nullable<int> TMPSYear { get; set; }
        public Nullable<int> TMPSWeek { get; set; }
        public Nullable<System.DateTime> TMPSDate { get; set; }
        public string TMPSReserveType { get; set; }
        public string TMPSNote { get; set; }
        public Nullable<short> TMPSStatus { get; set; }
        public Nullable<short> TMPSFlag1 { get; set; }
        public Nullable<short> TMPSFlag2 { get; set; }
        public Nullable<System.DateTime> TMPSFlag3 { get; set; }
        public string TMPSTJPDNo { get; set; }
        public Nullable<int> TMPSTJPMLn { get; set; }
    }
}
