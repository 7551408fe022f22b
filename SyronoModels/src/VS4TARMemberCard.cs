/*
 * Holds one VS4TARMemberCard record with a short TAMCLn, nullable dates, and virtual references to
 * VS4TAR and VS4TMemberCard objects that stay null until assigned.
 */
using System;
namespace Syrono.Models
{
    public partial class VS4TARMemberCard
    {
        public string TAMCTARNCode { get; set; }
        /// <summary>
        /// TAMCLn is a non-nullable short, so it holds −32768 to 32767 and reads 0 when unset.
        /// </summary>
        public short TAMCLn { get; set; }
        public string TAMCVenderName { get; set; }
        public string TAMCTMCDCode { get; set; }
        public string TAMCLevel { get; set; }
        public string TAMCCardName { get; set; }
        public string TAMCCardNo { get; set; }
        public Nullable<System.DateTime> TAMCCardExpire { get; set; }
        public Nullable<System.DateTime> TAMCCardIssue { get; set; }
        public Nullable<System.DateTime> TAMCCardSince { get; set; }
        public string TAMCNote { get; set; }
        public Nullable<short> TAMCFlag1 { get; set; }
        public Nullable<short> TAMCFlag2 { get; set; }
        public Nullable<System.DateTime> TAMCFlag3 { get; set; }
    
        public virtual VS4TAR VS4TAR { get; set; }
        public virtual VS4TMemberCard VS4TMemberCard { get; set; }
    }
}
