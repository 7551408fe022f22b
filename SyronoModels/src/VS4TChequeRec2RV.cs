/*
 * Links one VS4TChequeRec, named in TR2RTCHRNo and reached through its VS4TChequeRec property, to
 * a row given by TR2RTRVRTRVHNo and the non-nullable int TR2RTRVRLn.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TChequeRec2RV
    {
        public string TR2RTCHRNo { get; set; }
        public string TR2RTRVRTRVHNo { get; set; }
        public int TR2RTRVRLn { get; set; }
        public string TR2RTBnkCode { get; set; }
        public Nullable<short> TR2RFlag1 { get; set; }
        public Nullable<short> TR2RFlag2 { get; set; }
        public Nullable<System.DateTime> TR2RFlag3 { get; set; }
    
        public virtual VS4TChequeRec VS4TChequeRec { get; set; }
    }
}
