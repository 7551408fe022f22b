/*
 * Joins one VS4TMember to one VS4TMemberGroup. Its two code strings and two references are set
 * separately, and adding it to one side's collection does not set the matching reference.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TMemberGroupMB
    {
        public string TMMBTMbGCode { get; set; }
        public string TMMBTMbrCode { get; set; }
        public Nullable<short> TMMBFlag1 { get; set; }
        public Nullable<short> TMMBFlag2 { get; set; }
        public Nullable<System.DateTime> TMMBFlag3 { get; set; }
    
        public virtual VS4TMember VS4TMember { get; set; }
        public virtual VS4TMemberGroup VS4TMemberGroup { get; set; }
    }
}
