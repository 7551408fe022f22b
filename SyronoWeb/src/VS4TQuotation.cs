/*
 * Maps one row of VS4TQuotation with one auto-property per column. Money amounts are nullable
 * decimals, rates are nullable floats, and statuses, the revision and Flag1 are nullable shorts,
 * so any of these can read back as null. Each of the create, edit, confirm, approve and cancel
 * steps keeps its own who and when fields.
 */
namespace Syrono.Web
{
    using System;
    
    /// <summary>
    /// Entity of ERPEntities over the table VS4TQuotation (Database/Schema.sql), one property a column.
    /// </summary>
    public partial class VS4TQuotation
    {
        public string TQuoNo { get; set; }
        public string TQuoTQBkCode { get; set; }
        public string TQuoTRCACode { get; set; }
        public string TQuoTPrjCode { get; set; }
        public string TQuoTBraCode { get; set; }
        public string TQuoTDStCode { get; set; }
        /// <summary>
        /// Type is a nullable short, like the statuses and the revision below.
        /// </summary>
        public Nullable<short> TQuoType { get; set; }
        public Nullable<System.DateTime> TQuoDate { get; set; }
        public Nullable<System.DateTime> TQuoDueDate { get; set; }
        public Nullable<System.DateTime> TQuoDeliveryDate { get; set; }
        public string TQuoRefNo { get; set; }
        public string TQuoRefNo2 { get; set; }
        public string TQuoTEmpCode { get; set; }
        public string TQuoTARNCode { get; set; }
        public string TQuoTARDCode { get; set; }
        public string TQuoCustomerName { get; set; }
        public Nullable<short> TQuoPriceChannel { get; set; }
        public string TQuoDescription { get; set; }
        /// <summary>
        /// A single-precision float, unlike the decimal money columns.
        /// </summary>
        public Nullable<float> TQuoCondition1 { get; set; }
        public Nullable<short> TQuoConditionDay1 { get; set; }
        public Nullable<short> TQuoConditionDay { get; set; }
        public string TQuoDepositText { get; set; }
        public Nullable<decimal> TQuoDeposit { get; set; }
        public Nullable<decimal> TQuoDiscountList { get; set; }
        public string TQuoDiscountText { get; set; }
        public Nullable<decimal> TQuoDiscountTotal { get; set; }
        public Nullable<decimal> TQuoTotal { get; set; }
        public Nullable<decimal> TQuoNetTotal { get; set; }
        /// <summary>
        /// Nullable, so a quotation can hold no rate at all; nothing in this class replaces null or
        /// 0.
        /// </summary>
        public Nullable<decimal> TQuoExchangeRate { get; set; }
        public Nullable<decimal> TQuoTotalInRate { get; set; }
        /// <summary>
        /// The VAT rate is a float, while the tax base and VAT total are decimals.
        /// </summary>
        public Nullable<float> TQuoVATRate { get; set; }
        public Nullable<decimal> TQuoTaxBase { get; set; }
        public Nullable<decimal> TQuoVATTotal { get; set; }
        public Nullable<decimal> TQuoGrandTotal { get; set; }
        /// <summary>
        /// Creation has only CreateBy, while edits record both EditCode and EditBy.
        /// </summary>
        public string TQuoCreateBy { get; set; }
        public Nullable<System.DateTime> TQuoCreateDate { get; set; }
        public string TQuoEditCode { get; set; }
        public string TQuoEditBy { get; set; }
        public Nullable<System.DateTime> TQuoEditDate { get; set; }
        public Nullable<short> TQuoConfirmStatus { get; set; }
        public string TQuoConfirmBy { get; set; }
        public Nullable<System.DateTime> TQuoConfirmDate { get; set; }
        public Nullable<short> TQuoApproveStatus { get; set; }
        public string TQuoApproveBy { get; set; }
        public Nullable<System.DateTime> TQuoApproveDate { get; set; }
        public string TQuoApproveNote { get; set; }
        /// <summary>
        /// A nullable short, so the revision can reach at most 32767.
        /// </summary>
        public Nullable<short> TQuoRevision { get; set; }
        public Nullable<short> TQuoCancelStatus { get; set; }
        /// <summary>
        /// Besides the status, who and when, a cancellation also stores a number and a note.
        /// </summary>
        public string TQuoCancelNo { get; set; }
        public string TQuoCancelBy { get; set; }
        public Nullable<System.DateTime> TQuoCancelDate { get; set; }
        public string TQuoCancelNote { get; set; }
        public Nullable<short> TQuoFlag1 { get; set; }
        /// <summary>
        /// Only Flag1, a short, and Flag3, a date and time, are mapped on this entity.
        /// </summary>
        public Nullable<System.DateTime> TQuoFlag3 { get; set; }
    }
}
