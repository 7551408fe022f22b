/*
 * Entity class for one VS4TBranch row, its columns as properties, with collections of the
 * VS4TLocation and VS4TSystemBranch entities tied to it; Entity Framework fills and saves the
 * properties through ERPEntities.VS4TBranch.
 */
namespace Syrono.Web
{
    using System;
    using System.Collections.Generic;
    
    public class VS4TBranch
    {
        public VS4TBranch()
        {
            // Empty sets let a new branch gather related locations and system branch entries
            // before saving; adding the branch to the context also adds the entities placed in
            // these sets.
            this.VS4TLocation = new HashSet<VS4TLocation>();
            this.VS4TSystemBranch = new HashSet<VS4TSystemBranch>();
        }
    
        /// <summary>
        /// Strings stay null until assigned or loaded; none of these properties checks length or
        /// format, so limits come only from the database columns.
        /// </summary>
        public string TBraCode { get; set; }
        public string TBraName { get; set; }
        public string TBraName2 { get; set; }
        public string TBraDocCode { get; set; }
        public string TBraTBrTAlias { get; set; }
        public Nullable<short> TBraTaxMode { get; set; }
        public string TBraTaxNo { get; set; }
        public string TBraAddressBill { get; set; }
        public string TBraSocialNo { get; set; }
        public string TBraSocialArea { get; set; }
        public string TBraTCurCode { get; set; }
        public string TBraTCmpCode { get; set; }
        public string TBraNo { get; set; }
        public string TBraAddress { get; set; }
        public string TBraSubProvince { get; set; }
        public string TBraCity { get; set; }
        public string TBraPostalCode { get; set; }
        public string TBraStaCode { get; set; }
        public string TBraTCouCode { get; set; }
        public string TBraWebsite { get; set; }
        public string TBraEmail { get; set; }
        public string TBraPhone { get; set; }
        public string TBraFax { get; set; }
        public string TBraMap1 { get; set; }
        public string TBraMap2 { get; set; }
        public string TBraImage1 { get; set; }
        public string TBraIcon1 { get; set; }
        public string TBraNote { get; set; }
        /// <summary>
        /// TBraLeadDay is a nullable double while the neighboring day counts are nullable shorts,
        /// so it can hold fractions such as 1.5 that the others cannot.
        /// </summary>
        public Nullable<double> TBraLeadDay { get; set; }
        public Nullable<short> TBraSafePerDay { get; set; }
        public Nullable<short> TBraSafeDayCalc { get; set; }
        public Nullable<short> TBraBackDayCalc { get; set; }
        public Nullable<short> TBraSafeTotalDay { get; set; }
        public string TBraCreateCode { get; set; }
        public Nullable<System.DateTime> TBraCreateDate { get; set; }
        public string TBraEditCode { get; set; }
        public Nullable<System.DateTime> TBraEditDate { get; set; }
        public string TBraTextSort { get; set; }
        public Nullable<short> TBraFlag1 { get; set; }
        public Nullable<short> TBraFlag2 { get; set; }
        /// <summary>
        /// TBraFlag3 holds a nullable DateTime, unlike the short flags before it.
        /// </summary>
        public Nullable<System.DateTime> TBraFlag3 { get; set; }
        public string TBraHolidayList { get; set; }
        public string TBraNameOnForm { get; set; }
        public string TBraAddressBill2 { get; set; }
        public string TBraAddressBillOF { get; set; }
        public string TBraSocialNoUpload { get; set; }
        public string TBraSeparateText { get; set; }
        public Nullable<short> TBraHideReportHead { get; set; }
        public Nullable<short> TBraAddressMode { get; set; }
        public string TBraOwner { get; set; }
        public string TBraNameSlip { get; set; }
        public string TBraAddressSlip { get; set; }
        public string TBraFundNo { get; set; }
        public Nullable<short> TBraSort { get; set; }
        public string TBraTBrGCode { get; set; }
    
        /// <summary>
        /// Virtual collections allow lazy loading through Entity Framework proxies; reading them
        /// after the context is disposed throws.
        /// </summary>
        public virtual ICollection<VS4TLocation> VS4TLocation { get; set; }
        public virtual ICollection<VS4TSystemBranch> VS4TSystemBranch { get; set; }
    }
}
