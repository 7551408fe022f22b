/*
 * Holds one line's values as plain properties: a string and three ints that cannot be null,
 * followed by nullable figures, names and flags. TJDLTotalCost is stored as set, and nothing here
 * derives it from TJDLQuantity and TJDLCost, so changing either of those leaves it as it was.
 */
using System;

namespace Syrono.Models
{
    public class VS4TJobDL
    {
        public string TJDLTJbMTJobNo { get; set; }
        public int TJDLTJbMLn { get; set; }
        public int TJDLTSpdStep { get; set; }
        public int TJDLLn { get; set; }
        public Nullable<int> TJDLLevel { get; set; }
        public string TJDLTJPdNo { get; set; }
        public string TJDLTSepCode { get; set; }
        public string TJDLTPdtCode { get; set; }
        public string TJDLTEmpCode { get; set; }
        public string TJDLEmployeeName { get; set; }
        public string TJDLPositionName { get; set; }
        /// <summary>
        /// Start and end times are doubles, not DateTime values, so no date or time checks apply to
        /// them.
        /// </summary>
        public Nullable<double> TJDLStartTime { get; set; }
        public Nullable<double> TJDLEndTime { get; set; }
        public Nullable<double> TJDLQuantityCalc { get; set; }
        public Nullable<double> TJDLQuantity { get; set; }
        public Nullable<double> TJDLCost { get; set; }
        public Nullable<double> TJDLTotalCost { get; set; }
        public string TJDLRemark { get; set; }
        public Nullable<short> TJDLFlag1 { get; set; }
        public Nullable<short> TJDLFlag2 { get; set; }
        public Nullable<System.DateTime> TJDLFlag3 { get; set; }
        public Nullable<short> TJDLMan { get; set; }
    }
}
