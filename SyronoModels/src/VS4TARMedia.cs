/*
 * Holds one VS4TARMedia record with a virtual VS4TMedia reference that is null until set. Note the
 * lowercase d in TAmdLastContact; C# names are case-sensitive.
 */
using System;
namespace Syrono.Models
{
    public partial class VS4TARMedia
    {
        public string TAMdTMedCode { get; set; }
        public string TAMdTARNCode { get; set; }
        public Nullable<short> TAMdFlag1 { get; set; }
        public Nullable<short> TAMdFlag2 { get; set; }
        public Nullable<System.DateTime> TAMdFlag3 { get; set; }
        public Nullable<System.DateTime> TAmdLastContact { get; set; }
    
        public virtual VS4TMedia VS4TMedia { get; set; }
    }
}
