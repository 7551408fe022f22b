/*
 * Holds one formula record as auto-properties: an int id, string codes, ten free text slots and
 * flags. It also has a navigation reference to its VS4TMRPFormulaGrp, which starts as null and is
 * not synced with the TMRFTMRGCode string.
 */
using System;

namespace Syrono.Models
{
    public class VS4TMRPFormula
    {
        /// <summary>
        /// Non-nullable, so a new instance has id 0 until it is assigned.
        /// </summary>
        public int TMRFID { get; set; }
        public string TMRFTMRGCode { get; set; }
        public string TMRFTAgtCode { get; set; }
        public string TMRFTPdtCode { get; set; }
        public string TMRFCode { get; set; }
        public string TMRFName { get; set; }
        public string TMRFRemark { get; set; }
        public string TMRFTMRSCode { get; set; }
        /// <summary>
        /// Ten separate text slots rather than a collection, so adding an eleventh value means
        /// adding another property.
        /// </summary>
        public string TMRFText1 { get; set; }
        public string TMRFText2 { get; set; }
        public string TMRFText3 { get; set; }
        public string TMRFText4 { get; set; }
        public string TMRFText5 { get; set; }
        public string TMRFText6 { get; set; }
        public string TMRFText7 { get; set; }
        public string TMRFText8 { get; set; }
        public string TMRFText9 { get; set; }
        public string TMRFText10 { get; set; }
        public Nullable<short> TMRFFlag1 { get; set; }
        public Nullable<short> TMRFFlag2 { get; set; }
        public Nullable<System.DateTime> TMRFFlag3 { get; set; }
    
        /// <summary>
        /// Virtual, so a derived type can override it. Setting it does not add this formula to the
        /// group's VS4TMRPFormula collection.
        /// </summary>
        public virtual VS4TMRPFormulaGrp VS4TMRPFormulaGrp { get; set; }
    }
}
