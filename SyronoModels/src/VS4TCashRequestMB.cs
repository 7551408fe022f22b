/*
 * Holds one line of a VS4TCashRequest. TCRMTCRQNo carries the header's TCRQNo value by name,
 * TCRMLn is a non-nullable int, and the VS4TCashRequest navigation property gives the header
 * object itself. The remaining fields are per-line reference, currency, tax, commission and
 * interest values, plus an optional VS4TOtherExpense link.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TCashRequestMB
    {
        /// <summary>
        /// Nothing here keeps TCRMTCRQNo equal to VS4TCashRequest.TCRQNo; setting one does not
        /// update the other.
        /// </summary>
        public string TCRMTCRQNo { get; set; }
        public int TCRMLn { get; set; }
        public Nullable<int> TCRMType { get; set; }
        public string TCRMRefAPBillNo { get; set; }
        public string TCRMRefDocNo { get; set; }
        public Nullable<System.DateTime> TCRMRefDocDate { get; set; }
        public string TCRMRefNo { get; set; }
        public string TCRMRefNo2 { get; set; }
        public string TCRMRefNo3 { get; set; }
        /// <summary>
        /// TCRMRefDocAmount is a plain decimal, not nullable, so an unset line reads as 0 rather
        /// than null.
        /// </summary>
        public decimal TCRMRefDocAmount { get; set; }
        public string TCRMRefDocType { get; set; }
        public Nullable<System.DateTime> TCRMRefDueDate { get; set; }
        public string TCRMCurrency { get; set; }
        public Nullable<double> TCRMCurRate { get; set; }
        public Nullable<decimal> TCRMCurSubTotal { get; set; }
        public Nullable<decimal> TCRMCurDiscount { get; set; }
        public Nullable<decimal> TCRMCurAmount { get; set; }
        public Nullable<decimal> TCRMAmountRate { get; set; }
        public Nullable<decimal> TCRMTaxBase { get; set; }
        public Nullable<short> TCRMVATType { get; set; }
        public Nullable<float> TCRMVATRate { get; set; }
        public Nullable<decimal> TCRMVATTotal { get; set; }
        public string TCRMVATNo { get; set; }
        public string TCRMTAXNo { get; set; }
        public Nullable<float> TCRMWTAXRate { get; set; }
        public Nullable<decimal> TCRMWTAXTotal { get; set; }
        public Nullable<short> TCRMWTAXCond { get; set; }
        public string TCRMWTAXDesc { get; set; }
        public Nullable<decimal> TCRMCommissionBase { get; set; }
        public Nullable<float> TCRMCommissionRate { get; set; }
        public Nullable<decimal> TCRMCommission { get; set; }
        public Nullable<double> TCRMInterestRate { get; set; }
        public Nullable<decimal> TCRMInterestTotal { get; set; }
        public string TCRMTOEXCode { get; set; }
        public Nullable<short> TCRMDOVAT { get; set; }
        public string TCRMNote { get; set; }
        public string TCRMNote2 { get; set; }
        /// <summary>
        /// Flag1 and Flag2 are nullable int here, not short as in VS4TCashRequest, so copying from
        /// a line to a header needs a narrowing cast.
        /// </summary>
        public Nullable<int> TCRMFlag1 { get; set; }
        public Nullable<int> TCRMFlag2 { get; set; }
        public Nullable<System.DateTime> TCRMFlag3 { get; set; }
    
        public virtual VS4TCashRequest VS4TCashRequest { get; set; }
        /// <summary>
        /// Optional related VS4TOtherExpense, null until assigned.
        /// </summary>
        public virtual VS4TOtherExpense VS4TOtherExpense { get; set; }
    }
}
