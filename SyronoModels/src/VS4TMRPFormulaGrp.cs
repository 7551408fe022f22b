/*
 * Holds a group record with names, ten text fields and flags, plus a collection of its
 * VS4TMRPFormula records. The constructor starts that collection as an empty HashSet, so formulas
 * can be added without a null check.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TMRPFormulaGrp
    {
        public VS4TMRPFormulaGrp()
        {
            // HashSet relies on reference equality here, because VS4TMRPFormula does not override
            // Equals. Two distinct formula objects with the same TMRFID are both kept.
            this.VS4TMRPFormula = new HashSet<VS4TMRPFormula>();
        }
    
        public string TMRGCode { get; set; }
        public string TMRGName { get; set; }
        public string TMRGName2 { get; set; }
        /// <summary>
        /// Ten separate string slots. The class gives them no meaning and does no validation.
        /// </summary>
        public string TMRGField1 { get; set; }
        public string TMRGField2 { get; set; }
        public string TMRGField3 { get; set; }
        public string TMRGField4 { get; set; }
        public string TMRGField5 { get; set; }
        public string TMRGField6 { get; set; }
        public string TMRGField7 { get; set; }
        public string TMRGField8 { get; set; }
        public string TMRGField9 { get; set; }
        public string TMRGField10 { get; set; }
        public Nullable<short> TMRGUseSet { get; set; }
        public Nullable<short> TMRGFlag1 { get; set; }
        public Nullable<short> TMRGFlag2 { get; set; }
        public Nullable<System.DateTime> TMRGFlag3 { get; set; }
    
        /// <summary>
        /// The public setter can swap in another collection or null, which replaces the one the
        /// constructor created.
        /// </summary>
        public virtual ICollection<VS4TMRPFormula> VS4TMRPFormula { get; set; }
    }
}
