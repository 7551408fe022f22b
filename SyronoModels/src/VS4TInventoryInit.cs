/*
 * Holds one entry made of an int ID, a group alias, many text codes, a float sort key and flags,
 * plus object references to its group and to a location.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInventoryInit
    {
        public int TInIID { get; set; }
        public string TInITInGAlias { get; set; }
        public string TInITHPfCode { get; set; }
        public string TInITEmpCode { get; set; }
        public string TInITGCnCode { get; set; }
        public string TInITTCnCode { get; set; }
        public string TInITPSECode { get; set; }
        public string TInITPG1Code { get; set; }
        public string TInITPG2Code { get; set; }
        public string TInITPG3Code { get; set; }
        public string TInITPG4Code { get; set; }
        public string TInITPdtCode { get; set; }
        public string TInITPdLCode { get; set; }
        public string TInITShfCode { get; set; }
        public string TInITLctCode { get; set; }
        public string TInITWahCode { get; set; }
        /// <summary>
        /// Nullable float, so ordering needs an explicit rule for null. A lifted comparison such as
        /// &lt; returns false whenever one side is null.
        /// </summary>
        public Nullable<float> TInISort { get; set; }
        public Nullable<short> TInIFlag1 { get; set; }
        public Nullable<short> TInIFlag2 { get; set; }
        public Nullable<System.DateTime> TInIFlag3 { get; set; }

        /// <summary>
        /// Virtual, so a subclass can override it. Nothing here keeps this object in step with
        /// TInITInGAlias.
        /// </summary>
        public virtual VS4TInventoryInitG VS4TInventoryInitG { get; set; }
        public virtual VS4TLocation VS4TLocation { get; set; }
    }
}
