/*
 * Stores one row of volume, weight and day settings, references to a VS4TBranch and a
 * VS4TWarehouse, and three collections of inventory objects. The constructor gives each collection
 * an empty HashSet, so code can add to them on a fresh instance without a null check. The Used and
 * Aval members sit beside their totals, but nothing here computes one from the other.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TLocation
    {
        public VS4TLocation()
        {
            // HashSet ignores a repeated Add of the same instance. Unless the element type
            // overrides Equals, two separate objects with equal values are both kept.
            this.VS4TInventoryInit = new HashSet<VS4TInventoryInit>();
            this.VS4TInventoryMB = new HashSet<VS4TInventoryMB>();
            this.VS4TInventSerial = new HashSet<VS4TInventSerial>();
        }
    
        public string TLctCode { get; set; }
        public string TLctName { get; set; }
        public string TLctName2 { get; set; }
        public string TLctTWahCode { get; set; }
        public string TLctTBraCode { get; set; }
        public Nullable<short> TLctDayAlert { get; set; }
        public Nullable<short> TLctDayMove { get; set; }
        public Nullable<double> TLctVolume { get; set; }
        public Nullable<short> TLctFlag1 { get; set; }
        public Nullable<short> TLctFlag2 { get; set; }
        public Nullable<System.DateTime> TLctFlag3 { get; set; }
        /// <summary>
        /// Setting TLctVolume to 100 and TLctVolumeUsed to 30 does not set TLctVolumeAval to 70.
        /// Each of the three must be assigned.
        /// </summary>
        public Nullable<double> TLctVolumeUsed { get; set; }
        public Nullable<double> TLctVolumeAval { get; set; }
        public Nullable<double> TLctWeight { get; set; }
        public Nullable<double> TLctWeightUsed { get; set; }
        public Nullable<double> TLctWeightAval { get; set; }
        public Nullable<short> TLctType { get; set; }
    
        public virtual VS4TBranch VS4TBranch { get; set; }
        public virtual ICollection<VS4TInventoryInit> VS4TInventoryInit { get; set; }
        public virtual ICollection<VS4TInventoryMB> VS4TInventoryMB { get; set; }
        public virtual ICollection<VS4TInventSerial> VS4TInventSerial { get; set; }
        public virtual VS4TWarehouse VS4TWarehouse { get; set; }
    }
}
