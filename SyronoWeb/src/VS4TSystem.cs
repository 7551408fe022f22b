/*
 * Holds one VS4TSystem record: an integer ID, a group alias string, two names, typed text and
 * numeric values with their flags, and a reference to its VS4TSystemGroup.
 */
namespace Syrono.Web
{
    using System;
    
    public partial class VS4TSystem
    {
        public int TSysID { get; set; }
        public string TSysTSyGAlias { get; set; }
        public string TSysName { get; set; }
        public string TSysName2 { get; set; }
        public Nullable<short> TSysType { get; set; }
        public string TSysText { get; set; }
        /// <summary>
        /// Nullable, so a record with no numeric value keeps null rather than zero.
        /// </summary>
        public Nullable<double> TSysValue { get; set; }
        public Nullable<short> TSysDecimal { get; set; }
        public Nullable<short> TSysLock { get; set; }
        public Nullable<short> TSysFlag1 { get; set; }
        public Nullable<short> TSysFlag2 { get; set; }
        public Nullable<System.DateTime> TSysFlag3 { get; set; }
    
        /// <summary>
        /// Virtual, so a derived type can override it; this class does not keep it in step with
        /// TSysTSyGAlias.
        /// </summary>
        public virtual VS4TSystemGroup VS4TSystemGroup { get; set; }
    }
}
