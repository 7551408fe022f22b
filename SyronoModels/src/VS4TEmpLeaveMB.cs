/*
 * Describes one line under a VS4TEmpLeave record. It carries the parent's number TElbTEpaNo and a
 * line number TElbLn, along with a leave type code and name, permitted, available, used and unused
 * amounts, date and time ranges, and flags. It also holds references to its VS4TEmpLeave and to a
 * VS4TEmpLeaveType, but nothing here sets TElbTEpaNo or TElbTLvtCode from those references, so
 * only the caller keeps the code values and the referenced objects in step.
 */
using System;

namespace Syrono.Models
{
    public class VS4TEmpLeaveMB
    {
        public string TElbTEpaNo { get; set; }
        public int TElbLn { get; set; }
        public string TElbTEmpCode { get; set; }
        public string TElbTLvtCode { get; set; }
        public string TElbTLvtName { get; set; }
        public Nullable<short> TElaTLvtType { get; set; }
        public Nullable<float> TElBTotalPermiss { get; set; }
        public Nullable<float> TElBTotalAvailable { get; set; }
        public Nullable<float> TElBTimePermiss { get; set; }
        public Nullable<short> TElBTimeAvailable { get; set; }
        public Nullable<short> TElbTotalDay { get; set; }
        public Nullable<short> TElbTotalHour { get; set; }
        /// <summary>
        /// Totals mix types: TElbTotalDay and TElbTotalHour are nullable shorts that hold whole
        /// numbers only, while TElbTotalTime and the use amounts are nullable floats that can hold
        /// fractions such as 0.5.
        /// </summary>
        public Nullable<float> TElbTotalTime { get; set; }
        public Nullable<float> TElBTotalUse { get; set; }
        public Nullable<float> TElBTotalUnUse { get; set; }
        public Nullable<System.DateTime> TElbLeaveFromDate { get; set; }
        public Nullable<System.DateTime> TElbLeaveToDate { get; set; }
        public Nullable<System.DateTime> TElbLeaveFromTime { get; set; }
        public Nullable<System.DateTime> TElbLeaveToTime { get; set; }
        public Nullable<short> TElbDoctorSign { get; set; }
        public Nullable<short> TElbCutMoney { get; set; }
        public string TElbRefNo { get; set; }
        public string TElbDescription { get; set; }
        public Nullable<short> TElbFlag1 { get; set; }
        public Nullable<short> TElbFlag2 { get; set; }
        public Nullable<System.DateTime> TElbFlag3 { get; set; }
        public Nullable<short> TElbInputType { get; set; }
        public Nullable<short> TElbTLvtType { get; set; }
    
        public virtual VS4TEmpLeave VS4TEmpLeave { get; set; }
        public virtual VS4TEmpLeaveType VS4TEmpLeaveType { get; set; }
    }
}
