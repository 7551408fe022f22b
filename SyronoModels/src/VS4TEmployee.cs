/*
 * Holds one employee's master data as settable properties: identity and card numbers, names in two
 * sets, address and contact details, personal and legal details, employment dates and status
 * values, organisation codes, pay and fund amounts, approval limits and audit stamps. It also
 * links the employee to twenty-five child collections and to one VS4TEmpWorkPeriod and one
 * VS4TPosition. The constructor gives every collection an empty HashSet, while the two single
 * references start null. No property computes or checks another, so related values such as the
 * full name and its parts agree only if callers keep them so.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TEmployee
    {
        /// <summary>
        /// Every collection is created here so that code building an employee can call Add on any
        /// of them without a null check. The public setters still let a caller replace a set with
        /// another collection, or with null, afterwards.
        /// </summary>
        public VS4TEmployee()
        {
            // These HashSets use the default equality of their element types. For types that do
            // not override Equals, such as VS4TEmpLeave, VS4TEmpLeaveAllow, VS4TEmployee2 and
            // VS4TEmployeeBank, the set keeps two separate objects even when their values are
            // equal.
            this.VS4TARAppointment = new HashSet<VS4TARAppointment>();
            this.VS4TEmpAmassType = new HashSet<VS4TEmpAmassType>();
            this.VS4TEmpBuddy = new HashSet<VS4TEmpBuddy>();
            this.VS4TEmpChild = new HashSet<VS4TEmpChild>();
            this.VS4TEmpCollateFund = new HashSet<VS4TEmpCollateFund>();
            this.VS4TEmpCollateral = new HashSet<VS4TEmpCollateral>();
            this.VS4TEmpContact = new HashSet<VS4TEmpContact>();
            this.VS4TEmpHisEdu = new HashSet<VS4TEmpHisEdu>();
            this.VS4TEmpHisProduce = new HashSet<VS4TEmpHisProduce>();
            this.VS4TEmpHisPunish = new HashSet<VS4TEmpHisPunish>();
            this.VS4TEmpHisWork = new HashSet<VS4TEmpHisWork>();
            this.VS4TEmpIncomeMB = new HashSet<VS4TEmpIncomeMB>();
            this.VS4TEmpLeave = new HashSet<VS4TEmpLeave>();
            this.VS4TEmpLeaveAllow = new HashSet<VS4TEmpLeaveAllow>();
            this.VS4TEmployee2 = new HashSet<VS4TEmployee2>();
            this.VS4TEmployeeBank = new HashSet<VS4TEmployeeBank>();
            this.VS4TEmpParent = new HashSet<VS4TEmpParent>();
            this.VS4TEmpSalary = new HashSet<VS4TEmpSalary>();
            this.VS4TEmpSlipDoc = new HashSet<VS4TEmpSlipDoc>();
            this.VS4TEmpSpecial = new HashSet<VS4TEmpSpecial>();
            this.VS4TEmpTimeChk = new HashSet<VS4TEmpTimeChk>();
            this.VS4TEmpTrainingMB = new HashSet<VS4TEmpTrainingMB>();
            this.VS4TEmpWorkCountMB = new HashSet<VS4TEmpWorkCountMB>();
            this.VS4TSwitchTimeMB = new HashSet<VS4TSwitchTimeMB>();
            this.VS4TUserEmployee = new HashSet<VS4TUserEmployee>();
        }

        /// <summary>
        /// Nothing in this class copies TEmpCode into the code properties of child records, such as
        /// TEm2TEmpCode or TEmBTEmpCode, when those records are added to its collections.
        /// </summary>
        public string TEmpCode { get; set; }
        public string TEmpNo { get; set; }
        public string TEmpBarCode { get; set; }
        public string TEmpCardNo { get; set; }
        public string TEmpTEmTCode { get; set; }
        public string TEmpTWPDCode { get; set; }
        public string TEmpGender { get; set; }
        public string TEmpTitleName { get; set; }
        public string TEmpFirstName { get; set; }
        public string TEmpMiddleName { get; set; }
        public string TEmpLastName { get; set; }
        public string TEmpAliasName { get; set; }
        public string TEmpNickName { get; set; }
        /// <summary>
        /// TEmpFullName is a stored value and is not built from TEmpTitleName, TEmpFirstName,
        /// TEmpMiddleName and TEmpLastName, so changing a part leaves the full name as it was. The
        /// same holds for TEmpFullName2 and its parts.
        /// </summary>
        public string TEmpFullName { get; set; }
        public string TEmpTitleName2 { get; set; }
        public string TEmpFirstName2 { get; set; }
        public string TEmpMiddleName2 { get; set; }
        /// <summary>
        /// The property is spelled TEmpLastname2 with a lower-case n, and code that binds by
        /// property name must use that spelling.
        /// </summary>
        public string TEmpLastname2 { get; set; }
        public string TEmpFullName2 { get; set; }
        public string TEmpAddress { get; set; }
        public string TEmpSubProvince { get; set; }
        public string TEmpCity { get; set; }
        public string TEmpPostalCode { get; set; }
        public string TEmpTStaCode { get; set; }
        public string TEmpTCouCode { get; set; }
        public string TEmpTel { get; set; }
        public string TEmpFax { get; set; }
        public string TEmpEmail { get; set; }
        public string TEmpAddressContact { get; set; }
        public string TEmpImage1 { get; set; }
        /// <summary>
        /// TEmpBirthDay and TEmpBirthdayText further down are independent; setting the date does
        /// not update the text.
        /// </summary>
        public Nullable<System.DateTime> TEmpBirthDay { get; set; }
        public string TEmpBornZone { get; set; }
        public string TEmpBlood { get; set; }
        public string TEmpFundNo { get; set; }
        public string TEmpCitizenNo { get; set; }
        public string TEmpCitizenAddress { get; set; }
        public string TEmpPassportNo { get; set; }
        public string TEmpTaxNo { get; set; }
        public string TEmpSocialSecurity { get; set; }
        public string TEmpCardAlien { get; set; }
        public string TEmpAllowAlien { get; set; }
        public string TEmpRace { get; set; }
        public string TEmpCitizenShip { get; set; }
        public string TEmpReligion { get; set; }
        public string TEmpHospital { get; set; }
        public string TEmpHospital1 { get; set; }
        /// <summary>
        /// Type and status values are nullable shorts, so code testing them must treat null apart
        /// from 0; no range is enforced here.
        /// </summary>
        public Nullable<short> TEmpType { get; set; }
        public Nullable<short> TEmpDropStatus { get; set; }
        public Nullable<short> TEmpStatus { get; set; }
        /// <summary>
        /// The sign, permanent, resign and probation dates are all optional and are not ordered
        /// here; nothing stops a resign date from falling earlier than the sign date.
        /// </summary>
        public Nullable<System.DateTime> TEmpSignDate { get; set; }
        public Nullable<System.DateTime> TEmpPermanantDate { get; set; }
        public Nullable<System.DateTime> TEmpResignDate { get; set; }
        public Nullable<short> TEmpStatusPer { get; set; }
        public Nullable<short> TEmpBuddyCalcTAX { get; set; }
        public Nullable<short> TEmpTotalParent { get; set; }
        public Nullable<short> TEmpTotalFMCalc { get; set; }
        public Nullable<short> TEmpSoldierStatus { get; set; }
        public Nullable<short> TEmpChildStudy { get; set; }
        public Nullable<short> TEmpChildNotStudy { get; set; }
        public Nullable<short> TEmpCalcChildList { get; set; }
        public Nullable<short> TEmpCalcBuddy { get; set; }
        public string TEmpTPstCode { get; set; }
        public string TEmpTSecCode { get; set; }
        public string TEmpTDepCode { get; set; }
        public string TEmpTDivCode { get; set; }
        /// <summary>
        /// The branch, division, department and section codes resemble the TEpaTBraCode to
        /// TEpaTSecCode fields on VS4TEmpLeave only by name. A leave record keeps its own copies,
        /// so later changes here do not reach existing leave records.
        /// </summary>
        public string TEmpTBraCode { get; set; }
        public Nullable<short> TEmpPriority { get; set; }
        public Nullable<System.DateTime> TEmpProbationDate { get; set; }
        public Nullable<float> TEmpScroll { get; set; }
        public Nullable<short> TEmpIsAdmin { get; set; }
        public Nullable<short> TEmpMainChange { get; set; }
        public Nullable<short> TEmpGradeLevel { get; set; }
        /// <summary>
        /// Height and weight use float, while the pay, tax, fund and limit amounts below use
        /// decimal. Decimal keeps base-ten amounts such as 0.1 exact and avoids rounding drift when
        /// money is summed.
        /// </summary>
        public Nullable<float> TEmpHeight { get; set; }
        public Nullable<float> TEmpWeight { get; set; }
        public Nullable<System.DateTime> TEmpLastSalaryDate { get; set; }
        public Nullable<decimal> TEmpSalary { get; set; }
        public Nullable<decimal> TEmpCustom { get; set; }
        public Nullable<decimal> TEmpWTax { get; set; }
        public Nullable<decimal> TEmpSTAX { get; set; }
        public Nullable<decimal> TEmpSFund { get; set; }
        public Nullable<System.DateTime> TEmpStartSFund { get; set; }
        public Nullable<decimal> TEmpFund { get; set; }
        public Nullable<decimal> TEmpEnableFUND { get; set; }
        public Nullable<System.DateTime> TEmpStartFund { get; set; }
        public Nullable<decimal> TEmpApproveLimit { get; set; }
        public Nullable<decimal> TEmpApproveLimitM { get; set; }
        public Nullable<decimal> TEmpApproveLimitY { get; set; }
        public Nullable<decimal> TEmpTotalReduce { get; set; }
        /// <summary>
        /// Create and edit stamps are plain properties; nothing here sets TEmpCreateDate or
        /// TEmpEditDate automatically, so the code that saves the employee must fill them.
        /// </summary>
        public string TEmpCreateCode { get; set; }
        public Nullable<System.DateTime> TEmpCreateDate { get; set; }
        public string TEmpEditCode { get; set; }
        public Nullable<System.DateTime> TEmpEditDate { get; set; }
        public string TEmpTextSort { get; set; }
        public Nullable<short> TEmpFlag1 { get; set; }
        public Nullable<short> TEmpFlag2 { get; set; }
        public Nullable<System.DateTime> TEmpFlag3 { get; set; }
        public string TEmpTSAeCode { get; set; }
        public Nullable<System.DateTime> TEmpRegisterDate { get; set; }
        public string TEmpTEmGCode { get; set; }
        public string TEmpBirthdayText { get; set; }
        public Nullable<short> TEmpCostGroup { get; set; }
        public Nullable<short> TEmpMode { get; set; }
    
        public virtual ICollection<VS4TARAppointment> VS4TARAppointment { get; set; }
        public virtual ICollection<VS4TEmpAmassType> VS4TEmpAmassType { get; set; }
        public virtual ICollection<VS4TEmpBuddy> VS4TEmpBuddy { get; set; }
        public virtual ICollection<VS4TEmpChild> VS4TEmpChild { get; set; }
        public virtual ICollection<VS4TEmpCollateFund> VS4TEmpCollateFund { get; set; }
        public virtual ICollection<VS4TEmpCollateral> VS4TEmpCollateral { get; set; }
        public virtual ICollection<VS4TEmpContact> VS4TEmpContact { get; set; }
        public virtual ICollection<VS4TEmpHisEdu> VS4TEmpHisEdu { get; set; }
        public virtual ICollection<VS4TEmpHisProduce> VS4TEmpHisProduce { get; set; }
        public virtual ICollection<VS4TEmpHisPunish> VS4TEmpHisPunish { get; set; }
        public virtual ICollection<VS4TEmpHisWork> VS4TEmpHisWork { get; set; }
        public virtual ICollection<VS4TEmpIncomeMB> VS4TEmpIncomeMB { get; set; }
        public virtual ICollection<VS4TEmpLeave> VS4TEmpLeave { get; set; }
        public virtual ICollection<VS4TEmpLeaveAllow> VS4TEmpLeaveAllow { get; set; }
        public virtual ICollection<VS4TEmployee2> VS4TEmployee2 { get; set; }
        public virtual ICollection<VS4TEmployeeBank> VS4TEmployeeBank { get; set; }
        public virtual ICollection<VS4TEmpParent> VS4TEmpParent { get; set; }
        public virtual ICollection<VS4TEmpSalary> VS4TEmpSalary { get; set; }
        public virtual ICollection<VS4TEmpSlipDoc> VS4TEmpSlipDoc { get; set; }
        public virtual ICollection<VS4TEmpSpecial> VS4TEmpSpecial { get; set; }
        public virtual ICollection<VS4TEmpTimeChk> VS4TEmpTimeChk { get; set; }
        public virtual ICollection<VS4TEmpTrainingMB> VS4TEmpTrainingMB { get; set; }
        public virtual ICollection<VS4TEmpWorkCountMB> VS4TEmpWorkCountMB { get; set; }
        public virtual ICollection<VS4TSwitchTimeMB> VS4TSwitchTimeMB { get; set; }
        public virtual ICollection<VS4TUserEmployee> VS4TUserEmployee { get; set; }
        /// <summary>
        /// Unlike the collections, the VS4TEmpWorkPeriod and VS4TPosition references are not
        /// created in the constructor and stay null until assigned, so code that reads them must
        /// check for null.
        /// </summary>
        public virtual VS4TEmpWorkPeriod VS4TEmpWorkPeriod { get; set; }
        public virtual VS4TPosition VS4TPosition { get; set; }
    }
}
