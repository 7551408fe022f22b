/*
 * Plain data holder for a header record with the same confirm, approve, cancel and audit field
 * groups as VS4TComDoc, but fewer money fields: total sale, two commission bases and the
 * commission. All properties are public get/set with no validation, so status values, dates and
 * amounts stay exactly as assigned.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TComInput
    {
        public string TCmINo { get; set; }
        public Nullable<short> TCmIMode { get; set; }
        public Nullable<System.DateTime> TCmIDate { get; set; }
        public string TCmITPrjCode { get; set; }
        public string TCmITBraCode { get; set; }
        public Nullable<short> TCmISaveFrom { get; set; }
        public string TCmIRefNo { get; set; }
        public Nullable<System.DateTime> TCmIRefDate { get; set; }
        public string TCmITARNCode { get; set; }
        public string TCmICustomerName { get; set; }
        public Nullable<decimal> TCmITotalSale { get; set; }
        /// <summary>
        /// TCmIComBase and TCmIComBasePOS are separate nullable decimals. Nothing here derives one
        /// from the other or from TCmITotalSale, and a null in any of them makes a lifted sum null.
        /// </summary>
        public Nullable<decimal> TCmIComBase { get; set; }
        public Nullable<decimal> TCmICommission { get; set; }
        public string TCmIDescription { get; set; }
        public string TCmICreateBy { get; set; }
        public Nullable<System.DateTime> TCmICreateDate { get; set; }
        public string TCmIEditCode { get; set; }
        public string TCmIEditBy { get; set; }
        public Nullable<System.DateTime> TCmIEditDate { get; set; }
        public Nullable<short> TCmIConfirmStatus { get; set; }
        public string TCmIConfirmBy { get; set; }
        public Nullable<System.DateTime> TCmIConfirmDate { get; set; }
        public Nullable<short> TCmIApproveStatus { get; set; }
        public string TCmIApproveBy { get; set; }
        public Nullable<System.DateTime> TCmIApproveDate { get; set; }
        public string TCmIApproveNote { get; set; }
        public Nullable<short> TCmIRevision { get; set; }
        public Nullable<short> TCmICancelStatus { get; set; }
        public string TCmICancelNo { get; set; }
        public string TCmICancelBy { get; set; }
        public Nullable<System.DateTime> TCmICancelDate { get; set; }
        public string TCmICancelNote { get; set; }
        public Nullable<short> TCmIFlag1 { get; set; }
        public Nullable<short> TCmIFlag2 { get; set; }
        public Nullable<System.DateTime> TCmIFlag3 { get; set; }
        /// <summary>
        /// The two dates are independent, so a range whose end precedes its start is stored as
        /// given.
        /// </summary>
        public Nullable<System.DateTime> TCmIFromDate { get; set; }
        public Nullable<System.DateTime> TCmIToDate { get; set; }
        public Nullable<decimal> TCmIComBasePOS { get; set; }
        public string TCmITAPNCode { get; set; }
        public string TCmITourName { get; set; }
    }
}
