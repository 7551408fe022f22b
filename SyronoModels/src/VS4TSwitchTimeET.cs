/*
 * Holds one flat header record with the same stage layout as VS4TSwitchTime, under the TSET prefix
 * and with no item collection; every member reads null until set.
 */
namespace Syrono.Models
{
    using System;
    
    public class VS4TSwitchTimeET
    {
        /// <summary>
        /// Neither this class nor VS4TSwitchTimeETMB holds a reference to the other, so relating a
        /// TSEMTSETNo value to TSETNo depends only on comparing the strings, which == does
        /// ordinally and case-sensitively.
        /// </summary>
        public string TSETNo { get; set; }
        public Nullable<System.DateTime> TSETDate { get; set; }
        public string TSETRefNo { get; set; }
        public Nullable<System.DateTime> TSETRefDate { get; set; }
        public string TSETTBraCode { get; set; }
        public string TSETTDivCode { get; set; }
        public string TSETTDepCode { get; set; }
        public string TSETTSecCode { get; set; }
        public string TSETDescription { get; set; }
        public string TSETCreateCode { get; set; }
        public string TSETCreateBy { get; set; }
        public Nullable<System.DateTime> TSETCreateDate { get; set; }
        public Nullable<System.DateTime> TSETEditDate { get; set; }
        public string TSETEditCode { get; set; }
        public string TSETEditBy { get; set; }
        public Nullable<short> TSETConfirmStatus { get; set; }
        public string TSETConfirmBy { get; set; }
        public Nullable<System.DateTime> TSETConfirmDate { get; set; }
        public Nullable<short> TSETApproveStatus { get; set; }
        public string TSETApproveBy { get; set; }
        public Nullable<System.DateTime> TSETApproveDate { get; set; }
        public string TSETApproveNote { get; set; }
        /// <summary>
        /// TSETRevision is a short?, so it tops out at 32767, and adding to it widens to int?,
        /// which needs a cast back when assigned, as in (short?)(TSETRevision + 1).
        /// </summary>
        public Nullable<short> TSETRevision { get; set; }
        public Nullable<short> TSETCancelStatus { get; set; }
        public string TSETCancelBy { get; set; }
        public string TSETCancelNo { get; set; }
        public Nullable<System.DateTime> TSETCancelDate { get; set; }
        public string TSETCancelNote { get; set; }
        public Nullable<short> TSETFlag1 { get; set; }
        public Nullable<short> TSETFlag2 { get; set; }
        public Nullable<System.DateTime> TSETFlag3 { get; set; }
    }
}
