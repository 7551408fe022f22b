/*
 * Holds a profile keyed by a string code, with group, branch and document codes and descriptive
 * text. It has one parent VS4TBranch reference and a set of VS4THostProfileMB children.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4THostProfile
    {
        /// <summary>
        /// The child set starts empty, so callers can add to it at once without a null check.
        /// Neither class overrides equality, so the HashSet drops only repeats of the same
        /// instance.
        /// </summary>
        public VS4THostProfile()
        {
            this.VS4THostProfileMB = new HashSet<VS4THostProfileMB>();
        }
    
        public string THPfCode { get; set; }
        public string THPfTHPGAlias { get; set; }
        public string THPfTBraCode { get; set; }
        public string THPfDocCode { get; set; }
        public string THPfName { get; set; }
        public string THPfLocation { get; set; }
        public string THPfDescription { get; set; }
        public Nullable<short> THPfFlag1 { get; set; }
        public Nullable<short> THPfFlag2 { get; set; }
        public Nullable<System.DateTime> THPfFlag3 { get; set; }
    
        public virtual VS4TBranch VS4TBranch { get; set; }
        public virtual ICollection<VS4THostProfileMB> VS4THostProfileMB { get; set; }
    }
}
