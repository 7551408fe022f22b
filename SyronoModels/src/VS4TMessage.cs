/*
 * Plain holder for a non-nullable int TMsgID, two nullable ints, a description, an alias string
 * and flags. TMsgID starts at 0 on a new instance.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TMessage
    {
        public int TMsgID { get; set; }
        public Nullable<int> TMsgType { get; set; }
        public string TMsgDescription { get; set; }
        public string TMsgTCmdAlias { get; set; }
        public Nullable<int> TMsgTUsrID { get; set; }
        public Nullable<short> TMsgFlag1 { get; set; }
        public Nullable<short> TMsgFlag2 { get; set; }
        public Nullable<System.DateTime> TMsgFlag3 { get; set; }
    }
}
