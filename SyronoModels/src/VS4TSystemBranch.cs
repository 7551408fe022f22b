/*
 * Holds the same shape of record as VS4TSystem, but its virtual reference points to a VS4TBranch,
 * with TSyBTBraCode kept as a separate string.
 */
using System;

namespace Syrono.Models
{
    public class VS4TSystemBranch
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
        /// Starts null, and nothing here keeps it matched with TSyBTBraCode.
        /// </summary>
        public virtual VS4TBranch VS4TBranch { get; set; }
    }
}
