/*
 * Holds one credit term with its text and numeric conditions.
 */
using System;

namespace Syrono.Models
{
    public class VS4TCreditTerm
    {
        public string TCdTCode { get; set; }
        public string TCdTName { get; set; }
        public string TCdTCondition { get; set; }
        public Nullable<short> TCdTConditionType { get; set; }
        public Nullable<short> TCdTConditionDay { get; set; }
        /// <summary>
        /// TCdTCondition1 is a float, which keeps only about seven significant digits, so a value
        /// like 1234567.8 may not round-trip exactly.
        /// </summary>
        public Nullable<float> TCdTCondition1 { get; set; }
        public Nullable<short> TCdTConditionDay1 { get; set; }
        public Nullable<short> TCdTFlag1 { get; set; }
        public Nullable<short> TCdTFlag2 { get; set; }
        public Nullable<System.DateTime> TCdTFlag3 { get; set; }
    }
}
