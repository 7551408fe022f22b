/*
 * Plain data holder for one header record with tour, customer, headcount, money, confirm, approve,
 * cancel and audit fields, all public get/set with no checks. Money fields are Nullable<decimal>
 * while the rate is a string, so any total or commission must be computed outside this class and
 * written back. Nothing here keeps TComNetPayment, TComCommission or the other totals consistent
 * with one another.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TComDoc
    {
        public string TComNo { get; set; }
        public string TComParkNo { get; set; }
        public Nullable<System.DateTime> TComDate { get; set; }
        public Nullable<short> TComSaveFrom { get; set; }
        public string TComRefNo { get; set; }
        public Nullable<System.DateTime> TComRefDate { get; set; }
        public string TComTAPNCode { get; set; }
        public string TComTourName { get; set; }
        public string TComReceptionCode { get; set; }
        public string TComReceptionName { get; set; }
        public string TComTARNCode { get; set; }
        public string TComCustomerName { get; set; }
        /// <summary>
        /// The headcount fields are Nullable&lt;short&gt;, so each holds at most 32767. Adding two
        /// of them yields int?, and casting a large sum back to short can overflow silently in an
        /// unchecked context.
        /// </summary>
        public Nullable<short> TComTotalPAX { get; set; }
        public Nullable<short> TComTourLeader { get; set; }
        public Nullable<short> TComTotalQGuide { get; set; }
        public Nullable<short> TComTotalQEmp { get; set; }
        public Nullable<short> TComTotalQSale { get; set; }
        public Nullable<short> TComTotalQVehicle { get; set; }
        public string TComTNalCode { get; set; }
        /// <summary>
        /// Nullable decimals use lifted operators: 100m + null yields null, not 100m. A total built
        /// from these fields therefore becomes null as soon as any part is unset, while
        /// GetValueOrDefault() treats a missing part as 0.
        /// </summary>
        public Nullable<decimal> TComFlightFee { get; set; }
        public Nullable<decimal> TComTotalSale { get; set; }
        public Nullable<decimal> TComTotalPremium { get; set; }
        public Nullable<decimal> TComTotalGuide { get; set; }
        public Nullable<decimal> TComTotalEmp { get; set; }
        public Nullable<decimal> TComTotalTour { get; set; }
        public Nullable<decimal> TComTotalDriver { get; set; }
        public Nullable<decimal> TComTotalDiscount { get; set; }
        /// <summary>
        /// The rate is a string, not a number. Applying it to an amount needs decimal.Parse or
        /// TryParse, and this class fixes no format for it.
        /// </summary>
        public string TComCommissionRate { get; set; }
        public Nullable<decimal> TComCommission { get; set; }
        public Nullable<decimal> TComNetPayment { get; set; }
        public Nullable<decimal> TComArrear { get; set; }
        /// <summary>
        /// Each …List field is one string rather than a collection. This class neither splits them
        /// nor checks that the code list and the name list have matching entries.
        /// </summary>
        public string TComEmpCodeList { get; set; }
        public string TComEmpNameList { get; set; }
        public string TComGuildCodeList { get; set; }
        public string TComGuildNameList { get; set; }
        public string TComLicenseNoList { get; set; }
        public string TComTCurCode { get; set; }
        public string TComCreateBy { get; set; }
        public Nullable<System.DateTime> TComCreateDate { get; set; }
        public string TComEditCode { get; set; }
        public string TComEditBy { get; set; }
        public Nullable<System.DateTime> TComEditDate { get; set; }
        /// <summary>
        /// Confirm, approve and cancel each have a status, a by and a date field that are set
        /// independently. No order between them is enforced, such as approval only after
        /// confirmation.
        /// </summary>
        public Nullable<short> TComConfirmStatus { get; set; }
        public string TComConfirmBy { get; set; }
        public Nullable<System.DateTime> TComConfirmDate { get; set; }
        public Nullable<short> TComApproveStatus { get; set; }
        public string TComApproveBy { get; set; }
        public Nullable<System.DateTime> TComApproveDate { get; set; }
        public string TComApproveNote { get; set; }
        public Nullable<short> TComRevision { get; set; }
        public Nullable<short> TComCancelStatus { get; set; }
        public string TComCancelNo { get; set; }
        public string TComCancelBy { get; set; }
        public Nullable<System.DateTime> TComCancelDate { get; set; }
        public string TComCancelNote { get; set; }
        public Nullable<short> TComFlag1 { get; set; }
        public Nullable<short> TComFlag2 { get; set; }
        public Nullable<System.DateTime> TComFlag3 { get; set; }
        public string TComTPrjCode { get; set; }
        /// <summary>
        /// The from and to dates are independent nullable values, and nothing requires the first to
        /// precede the second.
        /// </summary>
        public Nullable<System.DateTime> TComFromDate { get; set; }
        public Nullable<System.DateTime> TComToDate { get; set; }
        public string TComTEmpCode { get; set; }
        public string TComEmployeeName { get; set; }
        public string TComDescription { get; set; }
        public string TComTBraCode { get; set; }
        public string TComTCntNo { get; set; }
        public Nullable<short> TComTotalShop { get; set; }
        public Nullable<short> TComType { get; set; }
        public Nullable<decimal> TComComBase { get; set; }
        public Nullable<decimal> TComComBaseEmp { get; set; }
        public Nullable<decimal> TComComBaseCus { get; set; }
        public Nullable<decimal> TComComBaseSale { get; set; }
        public Nullable<decimal> TComTotalSaleman { get; set; }
        public Nullable<decimal> TComTotalCustomer { get; set; }
        public Nullable<decimal> TComComBonus { get; set; }
        public Nullable<decimal> TComComPAX { get; set; }
        public Nullable<decimal> TComTotalGPark { get; set; }
        public Nullable<short> TComMode { get; set; }
        public string TComAppTEmpCode { get; set; }
        public string TComAppEmpName { get; set; }
        /// <summary>
        /// These TComCom… amounts have no link in code to TComCommission or to each other, so
        /// changing one leaves the rest as they were.
        /// </summary>
        public Nullable<decimal> TComComCOM { get; set; }
        public Nullable<decimal> TComComTG { get; set; }
        public Nullable<decimal> TComComKB { get; set; }
        public Nullable<decimal> TComComGD { get; set; }
        public Nullable<decimal> TComComTL { get; set; }
        public Nullable<decimal> TComComBus { get; set; }
        public Nullable<decimal> TComComTour { get; set; }
        public Nullable<decimal> TComComGuide { get; set; }
        public Nullable<decimal> TComComEmp { get; set; }
        public Nullable<decimal> TComComSaleman { get; set; }
        public Nullable<decimal> TComComCustomer { get; set; }
        public Nullable<decimal> TComComBaseCom { get; set; }
    }
}
