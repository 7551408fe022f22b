/*
 * Holds one flat record of nullable times, pay settings and flags, read and written only through
 * auto-properties, with no logic of its own. Times come in four numbered slots, each with an
 * InTime, an InLate and an OutTime DateTime, and each of those paired with a nullable short named
 * AddDay. A From/To time pair follows the same pattern. Two virtual references attach a
 * VS4TEmployee and a VS4TSwitchTime object, and nothing here keeps them in step with TSTMTEmpCode
 * or TSTMTSWTNo.
 */
using System;

namespace Syrono.Models
{
    public class VS4TSwitchTimeMB
    {
        public string TSTMTSWTNo { get; set; }
        /// <summary>
        /// Unlike most members this is a non-nullable int, so a new instance reads 0 here until it
        /// is set, while the string members start as null.
        /// </summary>
        public int TSTMLn { get; set; }
        public string TSTMTEmpCode { get; set; }
        public string TSTMFromTWPDCode { get; set; }
        public string TSTMToTWPDCode { get; set; }
        /// <summary>
        /// The from and to dates are stored apart, and the class does not check that the from date
        /// comes first.
        /// </summary>
        public Nullable<System.DateTime> TSTMSwitchFromDate { get; set; }
        public Nullable<System.DateTime> TSTMSwitchToDate { get; set; }
        public Nullable<short> TSTMPayType { get; set; }
        /// <summary>
        /// In slot 1, and in slots 2 to 4 the same way, the DateTime and its AddDay short are
        /// separate values. The class never adds one to the other, so any code that reads a slot
        /// must take both.
        /// </summary>
        public Nullable<System.DateTime> TSTMInTime1 { get; set; }
        public Nullable<short> TSTMInTimeAddDay1 { get; set; }
        public Nullable<System.DateTime> TSTMInLate1 { get; set; }
        public Nullable<short> TSTMInLateAddDay1 { get; set; }
        public Nullable<System.DateTime> TSTMOutTime1 { get; set; }
        public Nullable<short> TSTMOutTimeAddDay1 { get; set; }
        public Nullable<System.DateTime> TSTMInTime2 { get; set; }
        public Nullable<short> TSTMInTimeAddDay2 { get; set; }
        public Nullable<System.DateTime> TSTMInLate2 { get; set; }
        public Nullable<short> TSTMInLateAddDay2 { get; set; }
        public Nullable<System.DateTime> TSTMOutTime2 { get; set; }
        public Nullable<short> TSTMOutTimeAddDay2 { get; set; }
        public Nullable<System.DateTime> TSTMInTime3 { get; set; }
        public Nullable<short> TSTMInTimeAddDay3 { get; set; }
        public Nullable<System.DateTime> TSTMInLate3 { get; set; }
        public Nullable<short> TSTMInLateAddDay3 { get; set; }
        public Nullable<System.DateTime> TSTMOutTime3 { get; set; }
        public Nullable<short> TSTMOutTimeAddDay3 { get; set; }
        public Nullable<System.DateTime> TSTMInTime4 { get; set; }
        public Nullable<short> TSTMInTimeAddDay4 { get; set; }
        public Nullable<System.DateTime> TSTMInLate4 { get; set; }
        public Nullable<short> TSTMInLateAddDay4 { get; set; }
        public Nullable<System.DateTime> TSTMOutTime4 { get; set; }
        public Nullable<short> TSTMOutTimeAddDay4 { get; set; }
        /// <summary>
        /// Nullable shorts let null stand apart from an explicit 0.
        /// </summary>
        public Nullable<short> TSTMPayShift { get; set; }
        public Nullable<short> TSTMPayFood { get; set; }
        public Nullable<short> TSTMPayFood2 { get; set; }
        public Nullable<short> TSTMPayVehicle { get; set; }
        public Nullable<short> TSTMPayStamp { get; set; }
        public Nullable<short> TSTMFlag1 { get; set; }
        public Nullable<short> TSTMFlag2 { get; set; }
        public Nullable<System.DateTime> TSTMFlag3 { get; set; }
        public Nullable<short> TSTMPayStamp2 { get; set; }
        public Nullable<short> TSTMPayStamp3 { get; set; }
        public Nullable<short> TSTMType { get; set; }
        public Nullable<System.DateTime> TSTMFromTime { get; set; }
        public Nullable<short> TSTMFromTimeAddDay { get; set; }
        public Nullable<System.DateTime> TSTMToTime { get; set; }
        public Nullable<short> TSTMToTimeAddDay { get; set; }
    
        /// <summary>
        /// These are virtual so a subclass may override them. They start null and are never filled
        /// from the code fields above.
        /// </summary>
        public virtual VS4TEmployee VS4TEmployee { get; set; }
        public virtual VS4TSwitchTime VS4TSwitchTime { get; set; }
    }
}
