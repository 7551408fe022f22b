/*
 * Holds one record of names, a text, a double value with a decimal short, lock and flags, plus a
 * user id, with no reference object.
 */
using System;

namespace Syrono.Models
{
    public class VS4TSystemUser
    {
        public int TSyUID { get; set; }
        /// <summary>
        /// This is nullable unlike TSyUID, so a record may carry no user id, while TSyUID reads 0
        /// until it is set.
        /// </summary>
        public Nullable<int> TSyUUserID { get; set; }
        public string TSyUName { get; set; }
        public string TSyUName2 { get; set; }
        public Nullable<short> TSyUType { get; set; }
        public string TSyUText { get; set; }
        public Nullable<double> TSyUValue { get; set; }
        public Nullable<short> TSyUDecimal { get; set; }
        public Nullable<short> TSyULock { get; set; }
        public Nullable<short> TSyUFlag1 { get; set; }
        public Nullable<short> TSyUFlag2 { get; set; }
        public Nullable<System.DateTime> TSyUFlag3 { get; set; }
    }
}
