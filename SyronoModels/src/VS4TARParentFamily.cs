/*
 * Holds one VS4TARParentFamily record of strings, dates and shorts, with the int TAPFLn and no
 * logic.
 */
using System;
namespace Syrono.Models
{
    public partial class VS4TARParentFamily
    {
        public string TAPFTARNCode { get; set; }
        /// <summary>
        /// TAPFLn is a non-nullable int, so an unset value reads as 0.
        /// </summary>
        public int TAPFLn { get; set; }
        public string TAPFName { get; set; }
        public string TAPFTitleName { get; set; }
        public string TAPFFirstName { get; set; }
        public string TAPFLastName { get; set; }
        public Nullable<System.DateTime> TAPFBirthDay { get; set; }
        public Nullable<System.DateTime> TAPFDeadDay { get; set; }
        public string TAPFIDno { get; set; }
        public string TAPFBoneZone { get; set; }
        public string TAPFNational { get; set; }
        /// <summary>
        /// TAPFIsDead and TAPFLiveWithYou are nullable shorts, not bools. Null, 0 and any other
        /// number are all possible, and each reader must decide how to treat them.
        /// </summary>
        public Nullable<short> TAPFIsDead { get; set; }
        public Nullable<short> TAPFLiveWithYou { get; set; }
        /// <summary>
        /// The fields ending in 2 repeat the first set with the same types. Nothing copies one set
        /// to the other or checks them against each other.
        /// </summary>
        public string TAPFName2 { get; set; }
        public string TAPFTitleName2 { get; set; }
        public string TAPFFirstName2 { get; set; }
        public string TAPFLastName2 { get; set; }
        public Nullable<System.DateTime> TAPFBirthDay2 { get; set; }
        public Nullable<System.DateTime> TAPFDeadDay2 { get; set; }
        public string TAPFIDno2 { get; set; }
        public string TAPFBoneZone2 { get; set; }
        public string TAPFNational2 { get; set; }
        public Nullable<short> TAPFIsDead2 { get; set; }
        public Nullable<short> TAPFLiveWithYou2 { get; set; }
        public Nullable<short> TAPFFlag1 { get; set; }
        public Nullable<short> TAPFFlag2 { get; set; }
        public Nullable<System.DateTime> TAPFFlag3 { get; set; }
    }
}
