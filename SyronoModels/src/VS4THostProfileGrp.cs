/*
 * Holds a flat record of an alias and a name with two short flags and one date flag, and has no
 * navigations.
 */
using System;

namespace Syrono.Models
{
    public class VS4THostProfileGrp
    {
        public string THPGALIAS { get; set; }
        public string THPGName { get; set; }
        public Nullable<short> THPGFlag1 { get; set; }
        public Nullable<short> THPGFlag2 { get; set; }
        public Nullable<System.DateTime> THPGFlag3 { get; set; }
    }
}
