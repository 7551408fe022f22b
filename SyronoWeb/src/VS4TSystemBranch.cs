/*
 * Holds one VS4TSystemBranch record, shaped like VS4TSystem but tied to a VS4TBranch through a
 * branch code string instead of to a group.
 */
namespace Syrono.Web
{
    using System;
    
    public partial class VS4TSystemBranch
    {
        public int TSyBID { get; set; }
        public string TSyBTBraCode { get; set; }
        public string TSyBName { get; set; }
        public string TSyBName2 { get; set; }
        public Nullable<short> TSyBType { get; set; }
        public string TSyBText { get; set; }
        public Nullable<double> TSyBValue { get; set; }
        public Nullable<short> TSyBDecimal { get; set; }
        public Nullable<short> TSyBLock { get; set; }
        public Nullable<short> TSyBFlag1 { get; set; }
        public Nullable<short> TSyBFlag2 { get; set; }
        public Nullable<System.DateTime> TSyBFlag3 { get; set; }
    
        /// <summary>
        /// Set independently of TSyBTBraCode; nothing in this class keeps the reference and the
        /// code string consistent.
        /// </summary>
        public virtual VS4TBranch VS4TBranch { get; set; }
    }
}
