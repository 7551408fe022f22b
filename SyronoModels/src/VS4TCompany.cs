/*
 * Holds one company master record: names, tax number, several address fields, contact channels and
 * audit codes. It also exposes collections of related VS4TBranch, VS4TCompanyBusType,
 * VS4TCompanyContact and VS4TInCorpMB objects. The constructor creates each collection empty, so
 * navigating from a new company gives empty sets rather than null. No property is validated, and
 * this class does not fix the meaning of the nullable TCmpType and TCmpRelationType values.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TCompany
    {
        public VS4TCompany()
        {
            this.VS4TBranch = new HashSet<VS4TBranch>();
            // VS4TCompanyBusType and VS4TCompanyContact do not override Equals, so these sets
            // compare by reference. Adding the same object twice keeps one entry, but two objects
            // with identical codes keep two.
            this.VS4TCompanyBusType = new HashSet<VS4TCompanyBusType>();
            this.VS4TCompanyContact = new HashSet<VS4TCompanyContact>();
            this.VS4TInCorpMB = new HashSet<VS4TInCorpMB>();
        }

        public string TCmpCode { get; set; }
        public string TCmpName { get; set; }
        public string TCmpName2 { get; set; }
        public string TCmpIntro { get; set; }
        public string TCmpIntroName { get; set; }
        public Nullable<short> TCmpType { get; set; }
        public Nullable<short> TCmpRelationType { get; set; }
        public string TCmpDocCode { get; set; }
        public string TCmpNature { get; set; }
        public string TCmpOwnerName { get; set; }
        public string TCmpTaxNo { get; set; }
        /// <summary>
        /// TCmpAddressBill, TCmpAddressDeliver and TCmpAddress are independent strings; nothing
        /// copies one into another when it is empty.
        /// </summary>
        public string TCmpAddressBill { get; set; }
        public string TCmpAddressDeliver { get; set; }
        public string TCmpAddress { get; set; }
        public string TCmpSubProvince { get; set; }
        public string TCmpCity { get; set; }
        public string TCmpPostalCode { get; set; }
        public string TCmpStaCode { get; set; }
        public string TCmpTCouCode { get; set; }
        public string TCmpWebsite { get; set; }
        public string TCmpEmail { get; set; }
        public string TCmpPhone { get; set; }
        public string TCmpFax { get; set; }
        public string TCmpImage1 { get; set; }
        public string TCmpCreateCode { get; set; }
        public Nullable<System.DateTime> TCmpCreateDate { get; set; }
        public string TCmpEditCode { get; set; }
        public Nullable<System.DateTime> TCmpEditDate { get; set; }
        public string TCmpTextSort { get; set; }
        public Nullable<short> TCmpFlag1 { get; set; }
        public Nullable<short> TCmpFlag2 { get; set; }
        public Nullable<System.DateTime> TCmpFlag3 { get; set; }
        public virtual ICollection<VS4TBranch> VS4TBranch { get; set; }
        public virtual ICollection<VS4TCompanyBusType> VS4TCompanyBusType { get; set; }
        public virtual ICollection<VS4TCompanyContact> VS4TCompanyContact { get; set; }
        public virtual ICollection<VS4TInCorpMB> VS4TInCorpMB { get; set; }
    }
}
