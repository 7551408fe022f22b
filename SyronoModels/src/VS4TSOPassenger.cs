/*
 * Holds one flat record of settable properties with no behaviour and no object references; only
 * TVSPLn is a non-nullable value type, so it reads 0 when unset while every other property reads
 * null.
 */
namespace Syrono.Models
{
    using System;
    
    public class VS4TSOPassenger
    {
        public string TVSPTSODNo { get; set; }
        public int TVSPLn { get; set; }
        public string TVSPTARNCode { get; set; }
        public string TVSPName { get; set; }
        /// <summary>
        /// TVSPRelationShip is an int? while the other coded fields here are short?, so assigning
        /// it to one of them needs an explicit cast.
        /// </summary>
        public Nullable<int> TVSPRelationShip { get; set; }
        public Nullable<short> TVSPLiveWithYou { get; set; }
        public Nullable<short> TVSPRoomType { get; set; }
        public Nullable<short> TVSPRoomGroup { get; set; }
        public Nullable<short> TVSPRoomAddType { get; set; }
        public string TVSPNote { get; set; }
        public Nullable<short> TVSPFlag1 { get; set; }
        public Nullable<short> TVSPFlag2 { get; set; }
        public Nullable<System.DateTime> TVSPFlag3 { get; set; }
        public Nullable<short> TVSPSplitRT { get; set; }
        public Nullable<short> TVSPHotelNo { get; set; }
        public string TVSPRelateTARNCode { get; set; }
        public string TVSPRelationNote { get; set; }
        public string TVSPTPdtCode { get; set; }
        public string TVSPNote2 { get; set; }
        public Nullable<short> TVSPGroupInv { get; set; }
        public Nullable<short> TVSPFamilyGroup { get; set; }
    }
}
