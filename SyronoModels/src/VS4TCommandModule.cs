/*
 * Plain data holder of an alias, a TCmMTCmGAlias string, flags and a short sort key, with no
 * object references or logic.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TCommandModule
    {
        public string TCmMAlias { get; set; }
        public string TCmMTCmGAlias { get; set; }
        public Nullable<short> TCmMFlag1 { get; set; }
        public Nullable<short> TCmMFlag2 { get; set; }
        public Nullable<System.DateTime> TCmMFlag3 { get; set; }
        public Nullable<short> TCmMSort { get; set; }
    }
}
