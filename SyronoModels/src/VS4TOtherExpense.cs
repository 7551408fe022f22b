/*
 * Holds one record of a code, names, a string account code, a decimal price and a type, plus a
 * collection of VS4TCashRequestMB items. The constructor starts that collection as an empty
 * HashSet, so items can be added without a null check.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TOtherExpense
    {
        public VS4TOtherExpense()
        {
            this.VS4TCashRequestMB = new HashSet<VS4TCashRequestMB>();
        }
    
        public string TOExCode { get; set; }
        public string TOExName { get; set; }
        public string TOExName2 { get; set; }
        public string TOExTACCCode { get; set; }
        public Nullable<short> TOExFlag1 { get; set; }
        public Nullable<short> TOExFlag2 { get; set; }
        public Nullable<System.DateTime> TOExFlag3 { get; set; }
        /// <summary>
        /// Decimal keeps prices exact in base ten. Null means no price, which is different from 0.
        /// </summary>
        public Nullable<decimal> TOExPrice { get; set; }
        public Nullable<short> TOExType { get; set; }
    
        /// <summary>
        /// The public setter can replace the HashSet from the constructor with another collection
        /// or null.
        /// </summary>
        public virtual ICollection<VS4TCashRequestMB> VS4TCashRequestMB { get; set; }
    }
}
