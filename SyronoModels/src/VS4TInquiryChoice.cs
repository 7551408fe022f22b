/*
 * Holds one numbered choice row under a VS4TInquiry, identified by the parent code plus the int
 * TIQCLn, with names, an image string, a type and grouping fields.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInquiryChoice
    {
        public string TIQCTIQRCode { get; set; }
        /// <summary>
        /// TIQCLn is a non-nullable int, so an unset line reads as 0.
        /// </summary>
        public int TIQCLn { get; set; }
        public string TIQCName { get; set; }
        public string TIQCName2 { get; set; }
        public Nullable<short> TIQCType { get; set; }
        public string TIQCImage1 { get; set; }
        public Nullable<short> TIQCFlag1 { get; set; }
        public Nullable<short> TIQCFlag2 { get; set; }
        public Nullable<System.DateTime> TIQCFlag3 { get; set; }
        /// <summary>
        /// These four grouping fields are independent nullable shorts, and no code here ties
        /// TIQCIsGroup to the other three.
        /// </summary>
        public Nullable<short> TIQCIsGroup { get; set; }
        public Nullable<short> TIQCGroupNo { get; set; }
        public Nullable<short> TIQCGroupType { get; set; }
        public Nullable<short> TIQCNumberOfChoice { get; set; }
    
        public virtual VS4TInquiry VS4TInquiry { get; set; }
    }
}
