/*
 * Carries one header record with reference, branch and project codes, audit names, and confirm,
 * approve and cancel status fields. It also holds an exchange rate and the set of VS4TDeliveryINMB
 * lines that refer back to it. Every field is an independent auto-property, so changing a status
 * code does not fill its matching By or Date fields.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TDeliveryIN
    {
        public VS4TDeliveryIN()
        {
            // The line set starts empty so Add works immediately. VS4TDeliveryINMB does not
            // override equality, so separate objects with the same TDIMLn are both kept.
            this.VS4TDeliveryINMB = new HashSet<VS4TDeliveryINMB>();
        }

        public string TDCINo { get; set; }
        public Nullable<System.DateTime> TDCIDate { get; set; }
        public Nullable<short> TDCIArticleType { get; set; }
        public Nullable<short> TDCIUseMethod { get; set; }
        public string TDCIRefNo { get; set; }
        public Nullable<System.DateTime> TDCIRefDate { get; set; }
        public string TDCITBraCode { get; set; }
        public string TDCITPrjCode { get; set; }
        public string TDCINote { get; set; }
        public string TDCICreateCode { get; set; }
        public string TDCICreateBy { get; set; }
        public Nullable<System.DateTime> TDCICreateDate { get; set; }
        public string TDCIEditCode { get; set; }
        public string TDCIEditBy { get; set; }
        public Nullable<System.DateTime> TDCIEditDate { get; set; }
        public Nullable<short> TDCIConfirmStatus { get; set; }
        public string TDCIConfirmBy { get; set; }
        public Nullable<System.DateTime> TDCIConfirmDate { get; set; }
        public Nullable<short> TDCIApproveStatus { get; set; }
        public string TDCIApproveBy { get; set; }
        public Nullable<System.DateTime> TDCIApproveDate { get; set; }
        public string TDCIApproveNote { get; set; }
        public Nullable<short> TDCIRevision { get; set; }
        public Nullable<short> TDCICancelStatus { get; set; }
        public string TDCICancelNo { get; set; }
        public string TDCICancelBy { get; set; }
        public Nullable<System.DateTime> TDCICancelDate { get; set; }
        public string TDCICancelNote { get; set; }
        public Nullable<short> TDCIFlag1 { get; set; }
        public Nullable<short> TDCIFlag2 { get; set; }
        public Nullable<System.DateTime> TDCIFlag3 { get; set; }
        /// <summary>
        /// TDCIExchangeRate is a nullable double, so multiplying a decimal amount by it needs an
        /// explicit cast, and a null rate makes the lifted product null.
        /// </summary>
        public Nullable<double> TDCIExchangeRate { get; set; }
        public virtual ICollection<VS4TDeliveryINMB> VS4TDeliveryINMB { get; set; }
    }
}
