/*
 * Joins one VS4TCategory to one VS4TPOS through two string codes and both navigation properties,
 * so a category reaches many VS4TPOS entries through separate rows.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TCategoryMB
    {
        public string TCaMTPOSCode { get; set; }
        public string TCaMTCatCode { get; set; }
        public Nullable<short> TCaMFlag1 { get; set; }
        public Nullable<short> TCaMFlag2 { get; set; }
        public Nullable<System.DateTime> TCaMFlag3 { get; set; }
    
        public virtual VS4TCategory VS4TCategory { get; set; }
        public virtual VS4TPOS VS4TPOS { get; set; }
    }
}
