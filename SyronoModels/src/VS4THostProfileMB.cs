/*
 * Holds one named entry under a VS4THostProfile, carrying a text, a nullable double value and
 * decimal and lock settings, so a text, a value or both can be present.
 */
using System;

namespace Syrono.Models
{
    public class VS4THostProfileMB
    {
        public int THPMID { get; set; }
        /// <summary>
        /// THPMTHPfCode is a plain string beside the VS4THostProfile reference, and nothing here
        /// keeps the two in step.
        /// </summary>
        public string THPMTHPfCode { get; set; }
        public string THPMAlias { get; set; }
        public string THPMName { get; set; }
        public Nullable<short> THPMType { get; set; }
        public string THPMText { get; set; }
        public Nullable<double> THPMValue { get; set; }
        public Nullable<int> THPMDecimal { get; set; }
        public Nullable<int> THPMLock { get; set; }
        public Nullable<short> THPMFlag1 { get; set; }
        public Nullable<short> THPMFlag2 { get; set; }
        public Nullable<System.DateTime> THPMFlag3 { get; set; }
    
        public virtual VS4THostProfile VS4THostProfile { get; set; }
    }
}
