/*
 * Links one VS4TChequeRec, named in TR2ITCHRNo and reached through its VS4TChequeRec property, to
 * a row given by the string TR2ITIPyTIvoNo and the non-nullable int TR2ITIPyLn.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TChequeRec2IV
    {
        public string TR2ITCHRNo { get; set; }
        public string TR2ITIPyTIvoNo { get; set; }
        public int TR2ITIPyLn { get; set; }
        public string TR2ITBnkCode { get; set; }
        public Nullable<short> TR2IFlag1 { get; set; }
        public Nullable<short> TR2IFlag2 { get; set; }
        public Nullable<System.DateTime> TR2IFlag3 { get; set; }
    
        public virtual VS4TChequeRec VS4TChequeRec { get; set; }
    }
}
