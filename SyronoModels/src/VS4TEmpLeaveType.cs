/*
 * Describes a leave type with its code, two names, a type number, a permitted total and time, and
 * flag and eligibility fields. It also lists the VS4TEmpLeaveMB lines that point at it.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TEmpLeaveType
    {
        public VS4TEmpLeaveType()
        {
            // The set starts empty and compares lines by reference, since VS4TEmpLeaveMB overrides
            // no Equals.
            this.VS4TEmpLeaveMB = new HashSet<VS4TEmpLeaveMB>();
        }

        public string TLvtCode { get; set; }
        public string TLvtName { get; set; }
        public string TLvtName2 { get; set; }
        public Nullable<short> TLvtType { get; set; }
        public Nullable<float> TLvtTotalPermiss { get; set; }
        public Nullable<float> TLvtTimePermiss { get; set; }
        public string TLvtDescription { get; set; }
        public Nullable<short> TLvtFlag1 { get; set; }
        public Nullable<short> TLvtFlag2 { get; set; }
        public Nullable<System.DateTime> TLvtFlag3 { get; set; }
        public Nullable<short> TLvtPermanantOnly { get; set; }
        public Nullable<short> TLvtCompletedMonth { get; set; }
    
        public virtual ICollection<VS4TEmpLeaveMB> VS4TEmpLeaveMB { get; set; }
    }
}
