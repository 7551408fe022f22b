/*
 * Holds one VS4TDeliveryOut header as plain settable properties: number, dates, reference, branch
 * and project codes, audit fields, confirm, approve and cancel states, and an exchange rate. No
 * member computes or checks anything. Unlike VS4TDO, it has no collection of lines;
 * VS4TDeliveryOutMB rows only carry a TDOMTDCONo string.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TDeliveryOut
    {
        public string TDCONo { get; set; }
        public Nullable<System.DateTime> TDCODate { get; set; }
        /// <summary>
        /// Article type and use method are short? codes, and nothing here limits which values are
        /// accepted.
        /// </summary>
        public Nullable<short> TDCOArticleType { get; set; }
        public Nullable<short> TDCOUseMethod { get; set; }
        public string TDCORefNo { get; set; }
        public Nullable<System.DateTime> TDCORefDate { get; set; }
        public string TDCOTBraCode { get; set; }
        public string TDCOTPrjCode { get; set; }
        public string TDCONote { get; set; }
        public string TDCOCreateCode { get; set; }
        public string TDCOCreateBy { get; set; }
        public Nullable<System.DateTime> TDCOCreateDate { get; set; }
        public string TDCOEditCode { get; set; }
        public string TDCOEditBy { get; set; }
        public Nullable<System.DateTime> TDCOEditDate { get; set; }
        public Nullable<short> TDCOConfirmStatus { get; set; }
        public string TDCOConfirmBy { get; set; }
        public Nullable<System.DateTime> TDCOConfirmDate { get; set; }
        public Nullable<short> TDCOApproveStatus { get; set; }
        public string TDCOApproveBy { get; set; }
        public Nullable<System.DateTime> TDCOApproveDate { get; set; }
        public string TDCOApproveNote { get; set; }
        public Nullable<short> TDCORevision { get; set; }
        public Nullable<short> TDCOCancelStatus { get; set; }
        public string TDCOCancelNo { get; set; }
        public string TDCOCancelBy { get; set; }
        public Nullable<System.DateTime> TDCOCancelDate { get; set; }
        public string TDCOCancelNote { get; set; }
        public Nullable<short> TDCOFlag1 { get; set; }
        public Nullable<short> TDCOFlag2 { get; set; }
        public Nullable<System.DateTime> TDCOFlag3 { get; set; }
        /// <summary>
        /// TDCOExchangeRate is a double, so combining it with a decimal needs an explicit cast, and
        /// a null rate makes any lifted product null.
        /// </summary>
        public Nullable<double> TDCOExchangeRate { get; set; }
    }
}
