/*
 * Holds one VS4TEmpActiveAmass row as settable properties with no logic.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TEmpActiveAmass
    {
        public string TEAATSAPTEmTCode { get; set; }
        /// <summary>
        /// TEAATSaPDate is a non-nullable DateTime, so an unset value reads as DateTime.MinValue
        /// rather than null.
        /// </summary>
        public System.DateTime TEAATSaPDate { get; set; }
        public string TEAATEmpCode { get; set; }
        public string TEAASalaryPeriod { get; set; }
        public Nullable<int> TEAAType { get; set; }
        public Nullable<short> TEAAFlag1 { get; set; }
        public Nullable<short> TEAAFlag2 { get; set; }
        public Nullable<System.DateTime> TEAAFlag3 { get; set; }
    }
}
