/*
 * A row led by the string TInTAlias holds names, group and counting settings, a sort value and a
 * code, plus collections of related VS4TInventory and VS4TInventoryMB objects.
 */
namespace Syrono.Models
{
    using System;
    using System.Collections.Generic;
    
    public class VS4TInventoryType
    {
        /// <summary>
        /// Both collections start as empty HashSets so callers can add to them without a null
        /// check. Adding the same instance twice keeps one copy, and the public setters can still
        /// replace either set or set it to null.
        /// </summary>
        public VS4TInventoryType()
        {
            this.VS4TInventory = new HashSet<VS4TInventory>();
            this.VS4TInventoryMB = new HashSet<VS4TInventoryMB>();
        }
    
        public string TInTAlias { get; set; }
        public string TInTDocCode { get; set; }
        public string TInTName { get; set; }
        public string TInTName2 { get; set; }
        public string TInTGroupType { get; set; }
        public Nullable<short> TInTCountType { get; set; }
        public Nullable<short> TInTInputCost { get; set; }
        public Nullable<short> TInTCalcCost { get; set; }
        public string TInTDescription { get; set; }
        public Nullable<short> TInTSort { get; set; }
        public string TInTTWahCode { get; set; }
        public Nullable<short> TInTFlag1 { get; set; }
        public Nullable<short> TInTFlag2 { get; set; }
        public Nullable<System.DateTime> TInTFlag3 { get; set; }
    
        public virtual ICollection<VS4TInventory> VS4TInventory { get; set; }
        public virtual ICollection<VS4TInventoryMB> VS4TInventoryMB { get; set; }
    }
}
