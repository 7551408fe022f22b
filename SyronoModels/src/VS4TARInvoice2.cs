/*
 * Holds one VS4TARInvoice2 record: the string TIv2TIvoNo, a required int TIv2Ln, and nullable
 * dates, shorts and plain strings, with no logic and no references to other types.
 */
using System;
namespace Syrono.Models
{
    public partial class VS4TARInvoice2
    {
        public string TIv2TIvoNo { get; set; }
        /// <summary>
        /// TIv2Ln is a plain int, so it can never be null. An object built without setting it holds
        /// 0, which cannot be told apart from an explicit 0.
        /// </summary>
        public int TIv2Ln { get; set; }
        public Nullable<System.DateTime> TIv2ShipDate { get; set; }
        public string TIv2Vessel { get; set; }
        public string TIv2IDC { get; set; }
        public string TIv2ILCNo { get; set; }
        public Nullable<short> TIv2Flag1 { get; set; }
        public Nullable<short> TIv2Flag2 { get; set; }
        public Nullable<System.DateTime> TIv2Flag3 { get; set; }
        public string TIv2BLNo { get; set; }
        public string TIv2TruckNo { get; set; }
        public string TIv2TSDVNo { get; set; }
        public Nullable<short> TIv2LogisticType { get; set; }
        public string TIv2ParkNo { get; set; }
        public string TIv2CardNo { get; set; }
        public string TIv2TCntNo { get; set; }
        public string TIv2TAPNCode { get; set; }
        public string TIv2TAPUCode { get; set; }
        public string TIv2TAPNCode2 { get; set; }
        public string TIv2GuideText { get; set; }
        public string TIv2TNalCode { get; set; }
    }
}
