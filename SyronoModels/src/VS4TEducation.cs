/*
 * Holds one education entry with no logic: a code, two names, a short? TEduGradeLevel and flag
 * fields, all starting null.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TEducation
    {
        public string TEduCode { get; set; }
        public string TEduName { get; set; }
        public string TEduName2 { get; set; }
        public Nullable<short> TEduGradeLevel { get; set; }
        public Nullable<short> TEduFlag1 { get; set; }
        public Nullable<short> TEduFlag2 { get; set; }
        public Nullable<System.DateTime> TEduFlag3 { get; set; }
    }
}
