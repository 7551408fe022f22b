/*
 * Holds one wide flat record of get/set properties and four collections of related objects, which
 * the constructor creates as empty HashSets. The scalar fields fall into repeated shapes: four
 * numbered sets of period shorts, day and hour figures as double?, and many string fields named
 * with TAmyCode, several of them paired by name with a decimal? amount. No field is computed from
 * another, and the class checks no ranges.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TEmployeeType
    {
        /// <summary>
        /// All four collections are created here because the properties are auto-implemented.
        /// Without this, code that calls Add on a new instance would throw NullReferenceException.
        /// </summary>
        public VS4TEmployeeType()
        {
            this.VS4TEmpAmassType = new HashSet<VS4TEmpAmassType>();
            this.VS4TEmpSlipPeriod = new HashSet<VS4TEmpSlipPeriod>();
            this.VS4TEmpTipRate = new HashSet<VS4TEmpTipRate>();
            this.VS4TEmployeeTypeSL = new HashSet<VS4TEmployeeTypeSL>();
        }
    
        public string TEmTCode { get; set; }
        public string TEmTName { get; set; }
        public string TEmTName2 { get; set; }
        public Nullable<short> TEmTCalculateType { get; set; }
        public Nullable<short> TEmTSalaryType { get; set; }
        public Nullable<short> TEmTPeriodType { get; set; }
        public Nullable<short> TEmTHolidayShift { get; set; }
        public Nullable<short> TEmTWrongShift { get; set; }
        /// <summary>
        /// TEmTTotalPeriod is a short? of its own; nothing here ties it to how many of the numbered
        /// period sets 1 to 4 hold values.
        /// </summary>
        public Nullable<short> TEmTTotalPeriod { get; set; }
        public Nullable<short> TEmTAutoPeriod { get; set; }
        /// <summary>
        /// Each numbered set has the same five short? fields. The sets are separate properties, not
        /// an array, so code that handles all of them must address sets 1 to 4 by name.
        /// </summary>
        public Nullable<short> TEmTStartPeriod1 { get; set; }
        public Nullable<short> TEmTEndPeriod1 { get; set; }
        public Nullable<short> TEmTOTStartPeriod1 { get; set; }
        public Nullable<short> TEmTOTEndPeriod1 { get; set; }
        public Nullable<short> TEmTPaymentPeriod1 { get; set; }
        public Nullable<short> TEmTStartPeriod2 { get; set; }
        public Nullable<short> TEmTEndPeriod2 { get; set; }
        public Nullable<short> TEmTOTStartPeriod2 { get; set; }
        public Nullable<short> TEmTOTEndPeriod2 { get; set; }
        public Nullable<short> TEmTPaymentPeriod2 { get; set; }
        public Nullable<short> TEmTStartPeriod3 { get; set; }
        public Nullable<short> TEmTEndPeriod3 { get; set; }
        public Nullable<short> TEmTOTStartPeriod3 { get; set; }
        public Nullable<short> TEmTOTEndPeriod3 { get; set; }
        public Nullable<short> TEmTPaymentPeriod3 { get; set; }
        public Nullable<short> TEmTStartPeriod4 { get; set; }
        public Nullable<short> TEmTEndPeriod4 { get; set; }
        public Nullable<short> TEmTOTStartPeriod4 { get; set; }
        public Nullable<short> TEmTOTEndPeriod4 { get; set; }
        public Nullable<short> TEmTPaymentPeriod4 { get; set; }
        /// <summary>
        /// Day and hour figures are double?, so a value such as 8.5 is storable, while the money
        /// fields below are decimal?. Combining the two kinds needs an explicit cast.
        /// </summary>
        public Nullable<double> TEmTDayPerPeriod { get; set; }
        public Nullable<double> TEmTDayPerWeek { get; set; }
        public Nullable<double> TEmTDayPerMonth { get; set; }
        public Nullable<double> TEmTDayPerYear { get; set; }
        public Nullable<double> TEmTHourPerDay { get; set; }
        public Nullable<double> TEmTHourPerPeriod { get; set; }
        public Nullable<double> TEmTHourPerWeek { get; set; }
        public Nullable<double> TEmTHourPerMonth { get; set; }
        public Nullable<double> TEmTHourPerYear { get; set; }
        public Nullable<short> TEmTProbationDay { get; set; }
        public Nullable<short> TEmTPayHoliday { get; set; }
        public string TEmTOT1TAmyCode { get; set; }
        public string TEmTOT15TAmyCode { get; set; }
        public string TEmTOT2TAmyCode { get; set; }
        public string TEmTOT3TAmyCode { get; set; }
        public string TEmTNWageTAmyCode { get; set; }
        public string TEmTSWageTAmyCode { get; set; }
        public string TEmTTipATAmyCode { get; set; }
        public string TEmTTipTAmyCode { get; set; }
        public string TEmTStampTAmyCode { get; set; }
        /// <summary>
        /// Amount fields are decimal?, so null + 100 gives null; read them with GetValueOrDefault()
        /// where a missing amount should act as 0.
        /// </summary>
        public Nullable<decimal> TEmTStampAmount { get; set; }
        public string TEmTShiftTAmyCode { get; set; }
        public Nullable<decimal> TEmTShiftAmount { get; set; }
        public Nullable<short> TEmTShiftByLevel { get; set; }
        public string TEmTFoodTAmyCode { get; set; }
        public Nullable<decimal> TEmTFoodAmount { get; set; }
        public string TEmTFood2TAmyCode { get; set; }
        public Nullable<decimal> TEmTFood2Amount { get; set; }
        public string TEmTVTAmyCode { get; set; }
        /// <summary>
        /// TEmTVTAmyCode is followed by two decimal? amounts, TEmTVHAmount and TEmTVAmount, unlike
        /// the single amount beside each of the other codes.
        /// </summary>
        public Nullable<decimal> TEmTVHAmount { get; set; }
        public Nullable<decimal> TEmTVAmount { get; set; }
        public Nullable<System.DateTime> TEmTStartDate { get; set; }
        public string TEmTCreateCode { get; set; }
        public Nullable<System.DateTime> TEmTCreateDate { get; set; }
        public string TEmTEditCode { get; set; }
        public Nullable<System.DateTime> TEmTEditDate { get; set; }
        public string TEmTTextSort { get; set; }
        public Nullable<short> TEmTFlag1 { get; set; }
        public Nullable<short> TEmTFlag2 { get; set; }
        public Nullable<System.DateTime> TEmTFlag3 { get; set; }
        /// <summary>
        /// More code-and-amount pairs follow the create, edit and flag fields, so any code that
        /// must cover every such pair has to include this block too.
        /// </summary>
        public string TEmTStamp2TAmyCode { get; set; }
        public Nullable<decimal> TEmTStamp2Amount { get; set; }
        public string TEmTStamp3TAmyCode { get; set; }
        public Nullable<decimal> TEmTStamp3Amount { get; set; }
        public Nullable<short> TEmTPaymentCustom1 { get; set; }
        public Nullable<short> TEmTPaymentCustom2 { get; set; }
        public Nullable<short> TEmTPaymentCustom3 { get; set; }
        public Nullable<short> TEmTPaymentCustom4 { get; set; }
        public Nullable<short> TEmTPayLeaveDoctor { get; set; }
        public Nullable<short> TEmTPayLeaveVacat { get; set; }
        public Nullable<short> TEmTLeaveDocReqDay { get; set; }
    
        /// <summary>
        /// Virtual, so a derived class can override them. The HashSet assigned in the constructor
        /// can be replaced through the setter, including with null.
        /// </summary>
        public virtual ICollection<VS4TEmpAmassType> VS4TEmpAmassType { get; set; }
        public virtual ICollection<VS4TEmpSlipPeriod> VS4TEmpSlipPeriod { get; set; }
        public virtual ICollection<VS4TEmpTipRate> VS4TEmpTipRate { get; set; }
        public virtual ICollection<VS4TEmployeeTypeSL> VS4TEmployeeTypeSL { get; set; }
    }
}
