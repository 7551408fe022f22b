/*
 * Holds one flat record of settable properties with no behaviour: an int TSOPID, a string
 * TSOPTSODNo, and a long run of nullable status fields, mostly short? with a few int?. TSOPID is
 * the only non-nullable value and reads 0 when unset.
 */
namespace Syrono.Models
{
    using System;
    
    public class VS4TSOProgress
    {
        public int TSOPID { get; set; }
        public string TSOPTSODNo { get; set; }
        /// <summary>
        /// TSOPColor and TSOPDepositStatus are int? while the neighbouring statuses are short?, so
        /// code that copies statuses between fields generically must convert.
        /// </summary>
        public Nullable<int> TSOPColor { get; set; }
        public Nullable<short> TSOPLock { get; set; }
        public string TSOPDescription { get; set; }
        /// <summary>
        /// Reading .Value on any of these short? statuses throws InvalidOperationException when the
        /// status is null. GetValueOrDefault() returns 0 instead, which makes an unset status look
        /// the same as a stored 0.
        /// </summary>
        public Nullable<short> TSOPSOStatus { get; set; }
        public Nullable<int> TSOPDepositStatus { get; set; }
        public Nullable<short> TSOPJOBStatus { get; set; }
        public Nullable<short> TSOPProductionStat { get; set; }
        public Nullable<short> TSOPMPSStatus { get; set; }
        public Nullable<short> TSOPMRPStatus { get; set; }
        public Nullable<short> TSOPPRStatus { get; set; }
        public Nullable<short> TSOPPOStatus { get; set; }
        public Nullable<short> TSOPLOTINStatus { get; set; }
        public Nullable<short> TSOPProcessStatus { get; set; }
        public Nullable<short> TSOPFGStatus { get; set; }
        public Nullable<short> TSOPAttachStatus { get; set; }
        public Nullable<short> TSOPDNStatus { get; set; }
        public Nullable<short> TSOPInvoiceStatus { get; set; }
        public Nullable<short> TSOPLogisticStatus { get; set; }
        public Nullable<short> TSOPCNStatus { get; set; }
        public Nullable<short> TSOPDBStatus { get; set; }
        public Nullable<short> TSOPBillStatus { get; set; }
        public Nullable<short> TSOPPaymentStatus { get; set; }
        public Nullable<short> TSOPIncomeStatus { get; set; }
        /// <summary>
        /// The custom statuses have the same type as the named ones, and nothing here limits any of
        /// them beyond the short range of -32768 to 32767.
        /// </summary>
        public Nullable<short> TSOPCustomStatus1 { get; set; }
        public Nullable<short> TSOPCustomStatus2 { get; set; }
        public Nullable<short> TSOPCustomStatus3 { get; set; }
        public Nullable<short> TSOPCustomStatus4 { get; set; }
        public Nullable<short> TSOPFlag1 { get; set; }
        public Nullable<short> TSOPFlag2 { get; set; }
        public Nullable<System.DateTime> TSOPFlag3 { get; set; }
    }
}
