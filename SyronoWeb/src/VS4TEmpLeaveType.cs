/*
 * Holds one leave-type record as plain auto-properties with no logic or validation. Each numeric
 * and date property is nullable, so its value can be absent, and the string properties can be null
 * too.
 */
using System;
using System.Web;

namespace Syrono.Web
{
    public class VS4TEmpLeaveType
    {
        public string TLvtCode { get; set; }
        public string TLvtName { get; set; }
        public string TLvtName2 { get; set; }
        public Nullable<short> TLvtType { get; set; }
        public Nullable<float> TLvtTotalPermiss { get; set; }
        public Nullable<float> TLvtTimePermiss { get; set; }
        public string TLvtDescription { get; set; }
        public Nullable<short> TLvtFlag1 { get; set; }
        public Nullable<short> TLvtFlag2 { get; set; }
        /// <summary>
        /// This flag holds a nullable date and time, unlike TLvtFlag1 and TLvtFlag2, which hold
        /// shorts.
        /// </summary>
        public Nullable<System.DateTime> TLvtFlag3 { get; set; }
        public Nullable<short> TLvtPermanantOnly { get; set; }
        public Nullable<short> TLvtCompletedMonth { get; set; }        
    }
}
