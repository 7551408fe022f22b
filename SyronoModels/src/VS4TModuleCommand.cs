/*
 * Plain holder that pairs an alias string with a non-nullable int TMdCTCmdID, a nullable sort
 * number and three flags. It has no behaviour.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TModuleCommand
    {
        public string TMdCTCmGAlias { get; set; }
        public int TMdCTCmdID { get; set; }
        public Nullable<int> TMdCSort { get; set; }
        public Nullable<short> TMdCFlag1 { get; set; }
        public Nullable<short> TMdCFlag2 { get; set; }
        public Nullable<System.DateTime> TMdCFlag3 { get; set; }
    }
}
