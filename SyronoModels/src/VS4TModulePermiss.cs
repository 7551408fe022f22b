/*
 * Plain holder for a type string, a non-nullable int TMdPID, an alias string and three flags. It
 * has no behaviour and no references.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TModulePermiss
    {
        public string TMdPIDType { get; set; }
        public int TMdPID { get; set; }
        public Nullable<short> TMdPFlag1 { get; set; }
        public Nullable<short> TMdPFlag2 { get; set; }
        public Nullable<System.DateTime> TMdPFlag3 { get; set; }
        public string TMdPTCmMAlias { get; set; }
    }
}
