/*
 * Holds one pair of string codes and the usual three flags as plain auto-properties, with no
 * navigation references.
 */
namespace Syrono.Models
{
    using System;
    
    public partial class VS4TAssetWGMB
    {
        public string TAegTAgtCode { get; set; }
        public string TAegTAsACode { get; set; }
        public Nullable<short> TAegFlag1 { get; set; }
        public Nullable<short> TAegFlag2 { get; set; }
        public Nullable<System.DateTime> TAegFlag3 { get; set; }
    }
}
