/*
 * Plain data holder: a partial class of public get/set properties with no logic, so each value is
 * whatever a caller last assigned.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TCOAMB
    {
        public string TCABTCOANo { get; set; }
        /// <summary>
        /// TCABLn is a plain int, so it reads 0 until set, while the Nullable&lt;short&gt; fields
        /// below read null.
        /// </summary>
        public int TCABLn { get; set; }
        public string TCABName { get; set; }
        public string TCABNote { get; set; }
        public Nullable<short> TCABFlag1 { get; set; }
        public Nullable<short> TCABFlag2 { get; set; }
        public Nullable<System.DateTime> TCABFlag3 { get; set; }
        public string TCABTQCSCode { get; set; }
        public string TCABSpecification { get; set; }
        public string TCABCondition { get; set; }
        public string TCABMethod { get; set; }
        public string TCABValue { get; set; }
        public Nullable<short> TCABResult { get; set; }
    }
}
