/*
 * Holds one VS4TEmpAddMoneyTY with names, a tax name, a group and a VS4TEmpAddMoney collection,
 * which the constructor starts empty.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TEmpAddMoneyTY
    {
        public VS4TEmpAddMoneyTY()
        {
            // A new instance can take VS4TEmpAddMoney entries at once. Adding them here does not
            // set each entry's VS4TEmpAddMoneyTY reference.
            this.VS4TEmpAddMoney = new HashSet<VS4TEmpAddMoney>();
        }

        public string TAMTAlias { get; set; }
        public string TAMTName { get; set; }
        public string TAMTName2 { get; set; }
        public string TAMTTaxName { get; set; }
        public string TAMTGroup { get; set; }
        public string TAMTDocCode { get; set; }
        public Nullable<short> TAMTFlag1 { get; set; }
        public Nullable<short> TAMTFlag2 { get; set; }
        public Nullable<System.DateTime> TAMTFlag3 { get; set; }
        public virtual ICollection<VS4TEmpAddMoney> VS4TEmpAddMoney { get; set; }
    }
}
