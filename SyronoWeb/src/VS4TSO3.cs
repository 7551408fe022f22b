/*
 * Plain partial class that carries one record as settable properties, with no logic, defaults or
 * validation. Nothing here checks related values against each other, and other partial
 * declarations may add members.
 */
using System;
using System.ComponentModel.DataAnnotations;

namespace Syrono.Web
{
    public partial class VS4TSO3
    {
        public string TSO3TSODNo { get; set; }
        /// <summary>
        /// This is the only non-nullable value-type property, so a new instance holds 0 here, while
        /// every other property starts as null.
        /// </summary>
        public short TSO3Ln { get; set; }
        public Nullable<short> TSO3OnSite { get; set; }
        public string TSO3Location { get; set; }
        public Nullable<short> TSO3TotalAttach { get; set; }
        public Nullable<short> TSO3PayType { get; set; }
        public Nullable<short> TSO3IsReclaim { get; set; }
        public string TSO3ReclaimNo { get; set; }
        /// <summary>
        /// Date and time are kept as separate nullable DateTime properties, and nothing here
        /// combines them, so a reader needs both.
        /// </summary>
        public Nullable<System.DateTime> TSO3AppointDate { get; set; }
        public Nullable<System.DateTime> TSO3AppointTime { get; set; }
        public Nullable<System.DateTime> TSO3DestDate { get; set; }
        public Nullable<System.DateTime> TSO3DestTime { get; set; }
        public Nullable<short> TSO3ReceiveType { get; set; }
        public string TSO3RefFixReqNo { get; set; }
        public Nullable<System.DateTime> TSO3RefFixReqDate { get; set; }
        public string TSO3RefFixTEmpCode { get; set; }
        public string TSO3Symptom { get; set; }
        public string TSO3Cause { get; set; }
        public string TSO3Note { get; set; }
        public string TSO3CheckGoods { get; set; }
        public string TSO3CheckOther { get; set; }
        public string TSO3SlaveEquipment { get; set; }
        public string TSO3CtrlTEmpCode { get; set; }
        /// <summary>
        /// Nothing keeps the finish time after the start time, and either one may be null.
        /// </summary>
        public Nullable<System.DateTime> TSO3StarFixTime { get; set; }
        public Nullable<System.DateTime> TSO3FinishFixTime { get; set; }
        /// <summary>
        /// Nullable decimal arithmetic gives null if any operand is null. For example, 50 + null
        /// gives null rather than 50.
        /// </summary>
        public Nullable<decimal> TSO3ExtraCharge { get; set; }
        public Nullable<short> TSO3Status { get; set; }
        public string TSO3StatusNote { get; set; }
        public string TSO3CtrlNote { get; set; }
        public string TSO3DriverTEmpCode { get; set; }
        public string TSO3LicenseNo { get; set; }
        /// <summary>
        /// Subtracting these nullable ints gives null if either is null. For example, 120 - 100
        /// gives 20, but 120 - null gives null.
        /// </summary>
        public Nullable<int> TSO3FirstMile { get; set; }
        public Nullable<int> TSO3LastMile { get; set; }
        public Nullable<short> TSO3IsCharge { get; set; }
        public Nullable<short> TSO3JobLevel { get; set; }
        public Nullable<short> TSO3IsOurGoods { get; set; }
        public string TSO3TPOSCode { get; set; }
        public string TSO3TBndCode { get; set; }
        /// <summary>
        /// The number and its unit string are separate, and nothing ties them to the start or end
        /// dates below.
        /// </summary>
        public Nullable<double> TSO3Warranty { get; set; }
        public string TSO3WarrantyUnit { get; set; }
        public Nullable<System.DateTime> TSO3StartWarranty { get; set; }
        public Nullable<System.DateTime> TSO3EndWarranty { get; set; }
        public Nullable<short> TSO3InWarranty { get; set; }
        public Nullable<System.DateTime> TSO3QCDate { get; set; }
        public string TSO3QCTEmpCode { get; set; }
        public string TSO3QCCheck { get; set; }
        public string TSO3QCSolution { get; set; }
        public string TSO3QCNote { get; set; }
        /// <summary>
        /// The first two flags are nullable shorts, but the third is a nullable DateTime.
        /// </summary>
        public Nullable<short> TSO3Flag1 { get; set; }
        public Nullable<short> TSO3Flag2 { get; set; }
        public Nullable<System.DateTime> TSO3Flag3 { get; set; }
        public Nullable<double> TSO3JobScroll { get; set; }
        public Nullable<short> TSO3JobScrollMode { get; set; }
        public Nullable<decimal> TSO3TotalExpense { get; set; }
    }
}
