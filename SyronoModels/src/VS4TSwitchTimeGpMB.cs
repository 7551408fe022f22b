/*
 * Holds one flat record laid out like VS4TSwitchTimeETMB under the TSWM prefix, with TSWMTEmGCode
 * where that class has TSEMTEmTCode. Only TSWMLn is non-nullable, and it reads 0 when unset.
 */
namespace Syrono.Models
{
    using System;
    
    public class VS4TSwitchTimeGpMB
    {
        public string TSWMTSWGNo { get; set; }
        public int TSWMLn { get; set; }
        public string TSWMTEmGCode { get; set; }
        public string TSWMFromTWPDCode { get; set; }
        public string TSWMToTWPDCode { get; set; }
        /// <summary>
        /// Nothing here orders the switch dates or requires them to be set, so a to date earlier
        /// than the from date is stored as given.
        /// </summary>
        public Nullable<System.DateTime> TSWMSwitchFromDate { get; set; }
        public Nullable<System.DateTime> TSWMSwitchToDate { get; set; }
        public Nullable<short> TSWMPayType { get; set; }
        public Nullable<short> TSWMType { get; set; }
        /// <summary>
        /// TSWMFromTime and TSWMFromTimeAddDay, like every later time and AddDay pair, are read
        /// separately; reading .Value on either one throws InvalidOperationException when it is
        /// null.
        /// </summary>
        public Nullable<System.DateTime> TSWMFromTime { get; set; }
        public Nullable<short> TSWMFromTimeAddDay { get; set; }
        public Nullable<System.DateTime> TSWMToTime { get; set; }
        public Nullable<short> TSWMToTimeAddDay { get; set; }
        /// <summary>
        /// The numbered groups are separate properties, so adding a fifth group means adding three
        /// more time and AddDay pairs and updating any code that lists the existing twelve by name.
        /// </summary>
        public Nullable<System.DateTime> TSWMInTime1 { get; set; }
        public Nullable<short> TSWMInTimeAddDay1 { get; set; }
        public Nullable<System.DateTime> TSWMInLate1 { get; set; }
        public Nullable<short> TSWMInLateAddDay1 { get; set; }
        public Nullable<System.DateTime> TSWMOutTime1 { get; set; }
        public Nullable<short> TSWMOutTimeAddDay1 { get; set; }
        public Nullable<System.DateTime> TSWMInTime2 { get; set; }
        public Nullable<short> TSWMInTimeAddDay2 { get; set; }
        public Nullable<System.DateTime> TSWMInLate2 { get; set; }
        public Nullable<short> TSWMInLateAddDay2 { get; set; }
        public Nullable<System.DateTime> TSWMOutTime2 { get; set; }
        public Nullable<short> TSWMOutTimeAddDay2 { get; set; }
        public Nullable<System.DateTime> TSWMInTime3 { get; set; }
        public Nullable<short> TSWMInTimeAddDay3 { get; set; }
        public Nullable<System.DateTime> TSWMInLate3 { get; set; }
        public Nullable<short> TSWMInLateAddDay3 { get; set; }
        public Nullable<System.DateTime> TSWMOutTime3 { get; set; }
        public Nullable<short> TSWMOutTimeAddDay3 { get; set; }
        public Nullable<System.DateTime> TSWMInTime4 { get; set; }
        public Nullable<short> TSWMInTimeAddDay4 { get; set; }
        public Nullable<System.DateTime> TSWMInLate4 { get; set; }
        public Nullable<short> TSWMInLateAddDay4 { get; set; }
        public Nullable<System.DateTime> TSWMOutTime4 { get; set; }
        public Nullable<short> TSWMOutTimeAddDay4 { get; set; }
        /// <summary>
        /// These Pay values are short?, so a null stays distinct from 0, and GetValueOrDefault()
        /// collapses the two into 0.
        /// </summary>
        public Nullable<short> TSWMPayShift { get; set; }
        public Nullable<short> TSWMPayFood { get; set; }
        public Nullable<short> TSWMPayFood2 { get; set; }
        public Nullable<short> TSWMPayVehicle { get; set; }
        public Nullable<short> TSWMPayStamp { get; set; }
        public Nullable<short> TSWMPayStamp2 { get; set; }
        public Nullable<short> TSWMPayStamp3 { get; set; }
        /// <summary>
        /// TSWMFlag3 is a DateTime? although TSWMFlag1 and TSWMFlag2 are short?, matching the flag
        /// layout of every class in this group.
        /// </summary>
        public Nullable<short> TSWMFlag1 { get; set; }
        public Nullable<short> TSWMFlag2 { get; set; }
        public Nullable<System.DateTime> TSWMFlag3 { get; set; }
    }
}
