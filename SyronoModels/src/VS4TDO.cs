/*
 * Holds one VS4TDO record as plain settable properties: numbers and dates, customer and shipping
 * details, mileage and fuel cost, driver and trip times, audit fields and status values. It also
 * holds a collection of VS4TDOMB lines, which the constructor starts empty so lines can be added
 * at once. No member validates or computes anything, so every value is whatever a caller last
 * wrote. The class is partial, so other parts may add members.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TDO
    {
        public VS4TDO()
        {
            // Starting with an empty HashSet means reading VS4TDOMB on a new instance does not
            // throw. It still becomes null if a caller assigns null, and adding the same VS4TDOMB
            // instance twice keeps only one entry.
            this.VS4TDOMB = new HashSet<VS4TDOMB>();
        }

        /// <summary>
        /// TPdyNo is an unchecked string that stays null until set; each VS4TDOMB carries its own
        /// TDymTPdyNo string, which nothing here keeps equal to this value.
        /// </summary>
        public string TPdyNo { get; set; }
        public Nullable<System.DateTime> TPdyDate { get; set; }
        public string TPdyRefNo { get; set; }
        public Nullable<System.DateTime> TPdyRefDate { get; set; }
        public string TPdyTBraCode { get; set; }
        public string TPdyTPrjCode { get; set; }
        public string TPdyTARNCode { get; set; }
        public string TPdyCustomerCode { get; set; }
        public string TPdyCustomerName { get; set; }
        public string TPdyDeliveryTo { get; set; }
        public string TPdyCountryOrigin { get; set; }
        public string TPdyCountryTo { get; set; }
        public string TPdyTShpCode { get; set; }
        public string TPdyTShpName { get; set; }
        public Nullable<int> TPdyInvoiceStatus { get; set; }
        public Nullable<short> TPdyDeliveryType { get; set; }
        public string TPdyTAssCode { get; set; }
        public string TPdyTRouCode { get; set; }
        /// <summary>
        /// The three mileage values are stored independently and TPdyDistance is never derived.
        /// With start 1200 and end 1350 it reads 150 only if a caller writes 150.
        /// </summary>
        public Nullable<int> TPdyMileStart { get; set; }
        public Nullable<int> TPdyMileEnd { get; set; }
        public Nullable<int> TPdyDistance { get; set; }
        /// <summary>
        /// TPdyFuelCost is decimal while TPdyFuelLoad is double, so combining them needs an
        /// explicit cast, because C# has no implicit conversion between the two. With lifted
        /// nullable operators, a null in either gives a null result.
        /// </summary>
        public Nullable<decimal> TPdyFuelCost { get; set; }
        public Nullable<double> TPdyFuelLoad { get; set; }
        public Nullable<decimal> TPdyCostTotal { get; set; }
        public string TPdyVehicleNo { get; set; }
        public string TPdyDriverCode { get; set; }
        public string TPdyDriverName { get; set; }
        public string TPdyDriverPhone { get; set; }
        public string TPdyTEmpCode { get; set; }
        public string TPdyLeaveBy { get; set; }
        /// <summary>
        /// Date and time are kept as separate DateTime? values, and nothing here merges them into
        /// one moment.
        /// </summary>
        public Nullable<System.DateTime> TPdyLeaveDate { get; set; }
        public Nullable<System.DateTime> TPdyLeaveTime { get; set; }
        public Nullable<System.DateTime> TPdyBackDate { get; set; }
        public Nullable<System.DateTime> TPdyBackTime { get; set; }
        public string TPdyDescription { get; set; }
        public string TPdyCreateCode { get; set; }
        public string TPdyCreateBy { get; set; }
        public Nullable<System.DateTime> TPdyCreateDate { get; set; }
        public string TPdyEditCode { get; set; }
        public string TPdyEditBy { get; set; }
        public Nullable<System.DateTime> TPdyEditDate { get; set; }
        /// <summary>
        /// Confirm, approve and cancel each have their own short? state and their own who and when
        /// fields. No rule here orders these steps or stops a cancelled record from also being
        /// marked approved.
        /// </summary>
        public Nullable<short> TPdyConfirmStatus { get; set; }
        public string TPdyConfirmBy { get; set; }
        public Nullable<System.DateTime> TPdyConfirmDate { get; set; }
        public Nullable<short> TPdyApproveStatus { get; set; }
        public string TPdyApproveBy { get; set; }
        public Nullable<System.DateTime> TPdyApproveDate { get; set; }
        public string TPdyApproveNote { get; set; }
        public Nullable<short> TPdyRevision { get; set; }
        public Nullable<short> TPdyCancelStatus { get; set; }
        public string TPdyCancelNo { get; set; }
        public string TPdyCancelBy { get; set; }
        public Nullable<System.DateTime> TPdyCancelDate { get; set; }
        public string TPdyCancelNote { get; set; }
        public Nullable<short> TPdyFlag1 { get; set; }
        public Nullable<short> TPdyFlag2 { get; set; }
        public Nullable<System.DateTime> TPdyFlag3 { get; set; }
        public string TPdyRefNo2 { get; set; }
        public string TPdyRefNo3 { get; set; }
        public Nullable<short> TPdyStockStatus { get; set; }
        public Nullable<short> TPdyVerifyStatus { get; set; }
        /// <summary>
        /// Being virtual, a derived type can override this property; assigning it replaces the
        /// whole collection rather than merging entries.
        /// </summary>
        public virtual ICollection<VS4TDOMB> VS4TDOMB { get; set; }
    }
}
