/*
 * Holds one VS4TARLog record: a string number, reference strings, and nullable date, status and
 * name fields for the TRLgCreate, TRLgEdit, TRLgConfirm, TRLgApprove and TRLgCancel groups, with
 * no logic.
 */
using System;
namespace Syrono.Models
{
    public partial class VS4TARLog
    {
        public string TRLgNo { get; set; }
        public Nullable<System.DateTime> TRLgDate { get; set; }
        /// <summary>
        /// TRLgType is a nullable int, unlike the nullable short status fields, so assigning it
        /// into one of them needs an explicit cast.
        /// </summary>
        public Nullable<int> TRLgType { get; set; }
        public string TRLgTARNCode { get; set; }
        public string TRLgRefNo { get; set; }
        public string TRLgDescription { get; set; }
        public string TRLgCreateBy { get; set; }
        public Nullable<System.DateTime> TRLgCreateDate { get; set; }
        public Nullable<System.DateTime> TRLgEditDate { get; set; }
        public string TRLgEditCode { get; set; }
        public string TRLgEditBy { get; set; }
        public Nullable<short> TRLgConfirmStatus { get; set; }
        public string TRLgConfirmBy { get; set; }
        public Nullable<System.DateTime> TRLgConfirmDate { get; set; }
        public Nullable<short> TRLgApproveStatus { get; set; }
        public string TRLgApproveBy { get; set; }
        public Nullable<System.DateTime> TRLgApproveDate { get; set; }
        public string TRLgApproveNote { get; set; }
        public Nullable<short> TRLgRevision { get; set; }
        public Nullable<short> TRLgCancelStatus { get; set; }
        public string TRLgCancelBy { get; set; }
        public string TRLgCancelNo { get; set; }
        public Nullable<System.DateTime> TRLgCancelDate { get; set; }
        public string TRLgCancelNote { get; set; }
        public Nullable<short> TRLgFlag1 { get; set; }
        public Nullable<short> TRLgFlag2 { get; set; }
        public Nullable<System.DateTime> TRLgFlag3 { get; set; }
        public string TRLgTBraCode { get; set; }
        public string TRLgTPrjCode { get; set; }
        public Nullable<short> TRLgMode { get; set; }
        /// <summary>
        /// TRLgRefDate holds a nullable short, not a DateTime, so a date cannot be stored in it
        /// directly.
        /// </summary>
        public Nullable<short> TRLgRefDate { get; set; }
        public string TRLgTEmpCode { get; set; }
    }
}
