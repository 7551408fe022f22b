/*
 * Holds a step record of codes, texts and short options, plus navigation to one VS4TSection and to
 * three collections. The constructor starts all three collections as empty HashSets, so a new
 * instance can take related items without null checks. The section reference starts as null. These
 * navigation members are separate from the string codes, and nothing here keeps them in agreement.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TMRPStepName
    {
        public VS4TMRPStepName()
        {
            // Each collection gets its own HashSet with reference equality, because none of the
            // three element types shown override Equals.
            this.VS4TJobMethod = new HashSet<VS4TJobMethod>();
            this.VS4TJobProductionM = new HashSet<VS4TJobProductionM>();
            this.VS4TProductMethod = new HashSet<VS4TProductMethod>();
        }
    
        public string TSepCode { get; set; }
        public string TSepName { get; set; }
        public string TSepDocCode { get; set; }
        public string TSepTSecCode { get; set; }
        public string TSepTLctCode { get; set; }
        public string TSepDescription { get; set; }
        public string TSepTAPNCode { get; set; }
        /// <summary>
        /// These options are nullable shorts, so null, 0 and 1 are three separate states that
        /// callers must handle.
        /// </summary>
        public Nullable<short> TSepCalcQtyAuto { get; set; }
        public Nullable<short> TSepCheckSemiCode { get; set; }
        public Nullable<short> TSepQAStatus { get; set; }
        public Nullable<short> TSepByPassStock { get; set; }
        public string TSepTextSort { get; set; }
        public Nullable<short> TSepFlag1 { get; set; }
        public Nullable<short> TSepFlag2 { get; set; }
        public Nullable<System.DateTime> TSepFlag3 { get; set; }
    
        public virtual ICollection<VS4TJobMethod> VS4TJobMethod { get; set; }
        public virtual ICollection<VS4TJobProductionM> VS4TJobProductionM { get; set; }
        /// <summary>
        /// Not kept in step with TSepTSecCode; setting one leaves the other unchanged.
        /// </summary>
        public virtual VS4TSection VS4TSection { get; set; }
        public virtual ICollection<VS4TProductMethod> VS4TProductMethod { get; set; }
    }
}
