/*
 * Holds one VS4TDOMB line as plain settable properties, with a VS4TDO reference alongside its own
 * TDymTPdyNo string. Planned and done amounts for plan, document, stock and logistic steps sit
 * side by side in Set/Done pairs but are never compared or updated here. Any progress or
 * completion figure must be computed by callers from the stored values.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TDOMB
    {
        public string TDymTPdyNo { get; set; }
        /// <summary>
        /// TDymLn is a plain int, so an unset line number reads 0 and cannot be told apart from a
        /// real 0.
        /// </summary>
        public int TDymLn { get; set; }
        public Nullable<short> TDymDocType { get; set; }
        public string TDymDocNo { get; set; }
        public string TDymTPrjCode { get; set; }
        public string TDymTJobNo { get; set; }
        public string TDymContactName { get; set; }
        public Nullable<int> TDymTJbMLn { get; set; }
        public string TDymJobCode { get; set; }
        public string TDymDescription { get; set; }
        public string TDymTBraCode { get; set; }
        public string TDymTARNCode { get; set; }
        public string TDymCustomerName { get; set; }
        public string TDymDeliveryTo { get; set; }
        public string TDymCityTo { get; set; }
        public string TDymNote { get; set; }
        public Nullable<System.DateTime> TDymAppointTime { get; set; }
        public Nullable<int> TDymInvoiceStatus { get; set; }
        public string TDymTRouCode { get; set; }
        public Nullable<System.DateTime> TDymTimeIn { get; set; }
        public Nullable<System.DateTime> TDymTimeOut { get; set; }
        public Nullable<int> TDymMile { get; set; }
        /// <summary>
        /// Distance and delivery hours are float, which holds about seven significant digits, while
        /// TDymMile is an int. Mixing them in arithmetic promotes the result to float.
        /// </summary>
        public Nullable<float> TDymDistance { get; set; }
        public Nullable<float> TDymDeliveryHour { get; set; }
        public Nullable<short> TDymRountOrder { get; set; }
        /// <summary>
        /// Each Set/Done pair is double?, and lifted operators make any null spread. For example,
        /// TDymSetPlan 10 minus TDymDonePlan 4 gives 6, but 10 minus null gives null.
        /// </summary>
        public Nullable<double> TDymSetPlan { get; set; }
        public Nullable<double> TDymDonePlan { get; set; }
        public Nullable<double> TDymSetDoc { get; set; }
        public Nullable<double> TDymDoneDoc { get; set; }
        public Nullable<double> TDymSetStock { get; set; }
        public Nullable<double> TDymDoneStock { get; set; }
        public Nullable<double> TDymSetLogistic { get; set; }
        public Nullable<double> TDymDoneLogistic { get; set; }
        /// <summary>
        /// The five TDymDoneLog values are separate properties, not a list, so a sixth would need a
        /// new property.
        /// </summary>
        public Nullable<double> TDymDoneLog1 { get; set; }
        public Nullable<double> TDymDoneLog2 { get; set; }
        public Nullable<double> TDymDoneLog3 { get; set; }
        public Nullable<double> TDymDoneLog4 { get; set; }
        public Nullable<double> TDymDoneLog5 { get; set; }
        public string TDymErrorNote { get; set; }
        public Nullable<System.DateTime> TDymNewDueDate { get; set; }
        public string TDymCheckCode { get; set; }
        public string TDymCheckBy { get; set; }
        public Nullable<System.DateTime> TDymCheckDate { get; set; }
        public Nullable<short> TDymFlag1 { get; set; }
        public Nullable<short> TDymFlag2 { get; set; }
        public Nullable<System.DateTime> TDymFlag3 { get; set; }
        public string TDymTShpCode { get; set; }
        public string TDymTDBSNo { get; set; }
        public Nullable<short> TDymDeliveryStatus { get; set; }
        public Nullable<short> TDymBillReturn { get; set; }
        public Nullable<System.DateTime> TDymBillReturnDate { get; set; }
        public string TDymBillNote { get; set; }
        /// <summary>
        /// This reference and TDymTPdyNo are independent, so setting one leaves the other
        /// unchanged. Being virtual, a derived type can override it.
        /// </summary>
        public virtual VS4TDO VS4TDO { get; set; }
    }
}
