/*
 * Plain data holder: thirty numbered pairs of custom string fields, three flag fields and a
 * collection of VS4TCode objects. The constructor fills that collection with an empty HashSet, so
 * a new object can take Add calls at once. Each VS4TCode may point back to a group through its own
 * VS4TCodeGroup property, which this class never sets.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TCodeGroup
    {
        /// <summary>
        /// Object initializers run after this constructor, so a value assigned to VS4TCode in an
        /// initializer replaces the empty set.
        /// </summary>
        public VS4TCodeGroup()
        {
            // A HashSet judges duplicates by VS4TCode's Equals and GetHashCode, so adding the same
            // instance twice keeps one entry. Iteration order is not guaranteed to follow
            // insertion order.
            this.VS4TCode = new HashSet<VS4TCode>();
        }

        public string TCoGAlias { get; set; }
        public string TCoGTCmGAlias { get; set; }
        /// <summary>
        /// Each TCoGCustomN has a partner TCoGCustomNE, numbered 1 to 30. These are separate
        /// properties with no indexer, so reaching the Nth pair by number means naming the property
        /// or using reflection.
        /// </summary>
        public string TCoGCustom1 { get; set; }
        public string TCoGCustom1E { get; set; }
        public string TCoGCustom2 { get; set; }
        public string TCoGCustom2E { get; set; }
        public string TCoGCustom3 { get; set; }
        public string TCoGCustom3E { get; set; }
        public string TCoGCustom4 { get; set; }
        public string TCoGCustom4E { get; set; }
        public string TCoGCustom5 { get; set; }
        public string TCoGCustom5E { get; set; }
        public string TCoGCustom6 { get; set; }
        public string TCoGCustom6E { get; set; }
        public string TCoGCustom7 { get; set; }
        public string TCoGCustom7E { get; set; }
        public string TCoGCustom8 { get; set; }
        public string TCoGCustom8E { get; set; }
        public string TCoGCustom9 { get; set; }
        public string TCoGCustom9E { get; set; }
        public string TCoGCustom10 { get; set; }
        public string TCoGCustom10E { get; set; }
        public string TCoGCustom11 { get; set; }
        public string TCoGCustom11E { get; set; }
        public string TCoGCustom12 { get; set; }
        public string TCoGCustom12E { get; set; }
        public string TCoGCustom13 { get; set; }
        public string TCoGCustom13E { get; set; }
        public string TCoGCustom14 { get; set; }
        public string TCoGCustom14E { get; set; }
        public string TCoGCustom15 { get; set; }
        public string TCoGCustom15E { get; set; }
        public string TCoGCustom16 { get; set; }
        public string TCoGCustom16E { get; set; }
        public string TCoGCustom17 { get; set; }
        public string TCoGCustom17E { get; set; }
        public string TCoGCustom18 { get; set; }
        public string TCoGCustom18E { get; set; }
        public string TCoGCustom19 { get; set; }
        public string TCoGCustom19E { get; set; }
        public string TCoGCustom20 { get; set; }
        public string TCoGCustom20E { get; set; }
        public string TCoGCustom21 { get; set; }
        public string TCoGCustom21E { get; set; }
        public string TCoGCustom22 { get; set; }
        public string TCoGCustom22E { get; set; }
        public string TCoGCustom23 { get; set; }
        public string TCoGCustom23E { get; set; }
        public string TCoGCustom24 { get; set; }
        public string TCoGCustom24E { get; set; }
        public string TCoGCustom25 { get; set; }
        public string TCoGCustom25E { get; set; }
        public string TCoGCustom26 { get; set; }
        public string TCoGCustom26E { get; set; }
        public string TCoGCustom27 { get; set; }
        public string TCoGCustom27E { get; set; }
        public string TCoGCustom28 { get; set; }
        public string TCoGCustom28E { get; set; }
        public string TCoGCustom29 { get; set; }
        public string TCoGCustom29E { get; set; }
        public string TCoGCustom30 { get; set; }
        public string TCoGCustom30E { get; set; }
        public Nullable<short> TCoGFlag1 { get; set; }
        public Nullable<short> TCoGFlag2 { get; set; }
        public Nullable<System.DateTime> TCoGFlag3 { get; set; }

        /// <summary>
        /// Typed as ICollection, so callers see Add, Remove, Contains and Count but not the
        /// HashSet's set operations. The public setter can swap in any other ICollection, including
        /// null.
        /// </summary>
        public virtual ICollection<VS4TCode> VS4TCode { get; set; }
    }
}
