/*
 * Holds one record of names, a text, a double value with a short named TSysDecimal, lock and flag
 * fields, and a virtual reference to its VS4TSystemGroup. It has no logic.
 */
using System;

namespace Syrono.Models
{
    public class VS4TSystem
    {
        public int TSysID { get; set; }
        public string TSysTSyGAlias { get; set; }
        public string TSysName { get; set; }
        public string TSysName2 { get; set; }
        public Nullable<short> TSysType { get; set; }
        public string TSysText { get; set; }
        public Nullable<double> TSysValue { get; set; }
        public Nullable<short> TSysDecimal { get; set; }
        public Nullable<short> TSysLock { get; set; }
        public Nullable<short> TSysFlag1 { get; set; }
        public Nullable<short> TSysFlag2 { get; set; }
        public Nullable<System.DateTime> TSysFlag3 { get; set; }
    
        /// <summary>
        /// Nothing here keeps this reference in step with TSysTSyGAlias. Code that sets one must
        /// set the other itself.
        /// </summary>
        public virtual VS4TSystemGroup VS4TSystemGroup { get; set; }
    }
}
