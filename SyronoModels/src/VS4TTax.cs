/*
 * Holds an alias, names and flags, and owns the collection of VS4TTaxRate rows that point back to
 * it.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TTax
    {
        /// <summary>
        /// Starts empty so rates can be added without a null check. Duplicates count by reference,
        /// since VS4TTaxRate does not override Equals.
        /// </summary>
        public VS4TTax()
        {
            this.VS4TTaxRate = new HashSet<VS4TTaxRate>();
        }
    
        public string TTaxAlias { get; set; }
        public string TTaxName { get; set; }
        public string TTaxName2 { get; set; }
        public Nullable<short> TTaxFlag1 { get; set; }
        public Nullable<short> TTaxFlag2 { get; set; }
        public Nullable<System.DateTime> TTaxFlag3 { get; set; }
    
        public virtual ICollection<VS4TTaxRate> VS4TTaxRate { get; set; }
    }
}
