/*
 * Holds one flat record: a string TSEMTSETNo, a plain int TSEMLn, from and to codes and dates,
 * then four numbered groups of times. Each DateTime? in those groups is paired with a short? whose
 * name ends in AddDay. Pay fields and three flags follow. Only TSEMLn is non-nullable, and it
 * reads 0 when unset.
 */
namespace Syrono.Models
{
    using System;
    
    public class VS4TSwitchTimeETMB
    {
        public string TSEMTSETNo { get; set; }
        public int TSEMLn { get; set; }
        public string TSEMTEmTCode { get; set; }
        public string TSEMFromTWPDCode { get; set; }
        public string TSEMToTWPDCode { get; set; }
        /// <summary>
        /// The two switch dates are independent, and nothing here requires the from date to come
        /// before the to date, or either of them to be set.
        /// </summary>
        public Nullable<System.DateTime> TSEMSwitchFromDate { get; set; }
        public Nullable<System.DateTime> TSEMSwitchToDate { get; set; }
        public Nullable<short> TSEMPayType { get; set; }
        public Nullable<short> TSEMType { get; set; }
        /// <summary>
        /// Each time and its AddDay short are separate properties, so code that combines them must
        /// handle either being null. For example,
        /// TSEMFromTime.Value.AddDays(TSEMFromTimeAddDay.Value) with 22:00 and 1 yields 22:00 on
        /// the next calendar day.
        /// </summary>
        public Nullable<System.DateTime> TSEMFromTime { get; set; }
        public Nullable<short> TSEMFromTimeAddDay { get; set; }
        public Nullable<System.DateTime> TSEMToTime { get; set; }
        public Nullable<short> TSEMToTimeAddDay { get; set; }
        /// <summary>
        /// The four groups are separate properties rather than an array, so code that walks them
        /// has to name each of the twelve time and AddDay pairs explicitly.
        /// </summary>
        public Nullable<System.DateTime> TSEMInTime1 { get; set; }
        public Nullable<short> TSEMInTimeAddDay1 { get; set; }
        public Nullable<System.DateTime> TSEMInLate1 { get; set; }
        public Nullable<short> TSEMInLateAddDay1 { get; set; }
        public Nullable<System.DateTime> TSEMOutTime1 { get; set; }
        public Nullable<short> TSEMOutTimeAddDay1 { get; set; }
        public Nullable<System.DateTime> TSEMInTime2 { get; set; }
        public Nullable<short> TSEMInTimeAddDay2 { get; set; }
        public Nullable<System.DateTime> TSEMInLate2 { get; set; }
        public Nullable<short> TSEMInLateAddDay2 { get; set; }
        public Nullable<System.DateTime> TSEMOutTime2 { get; set; }
        public Nullable<short> TSEMOutTimeAddDay2 { get; set; }
        public Nullable<System.DateTime> TSEMInTime3 { get; set; }
        public Nullable<short> TSEMInTimeAddDay3 { get; set; }
        public Nullable<System.DateTime> TSEMInLate3 { get; set; }
        public Nullable<short> TSEMInLateAddDay3 { get; set; }
        public Nullable<System.DateTime> TSEMOutTime3 { get; set; }
        public Nullable<short> TSEMOutTimeAddDay3 { get; set; }
        public Nullable<System.DateTime> TSEMInTime4 { get; set; }
        public Nullable<short> TSEMInTimeAddDay4 { get; set; }
        public Nullable<System.DateTime> TSEMInLate4 { get; set; }
        public Nullable<short> TSEMInLateAddDay4 { get; set; }
        public Nullable<System.DateTime> TSEMOutTime4 { get; set; }
        public Nullable<short> TSEMOutTimeAddDay4 { get; set; }
        /// <summary>
        /// The Pay fields are short?, not bool?, so any value from -32768 to 32767 can be stored,
        /// and null is a state distinct from 0.
        /// </summary>
        public Nullable<short> TSEMPayShift { get; set; }
        public Nullable<short> TSEMPayFood { get; set; }
        public Nullable<short> TSEMPayFood2 { get; set; }
        public Nullable<short> TSEMPayVehicle { get; set; }
        public Nullable<short> TSEMPayStamp { get; set; }
        public Nullable<short> TSEMPayStamp2 { get; set; }
        public Nullable<short> TSEMPayStamp3 { get; set; }
        public Nullable<short> TSEMFlag1 { get; set; }
        public Nullable<short> TSEMFlag2 { get; set; }
        public Nullable<System.DateTime> TSEMFlag3 { get; set; }
    }
}
