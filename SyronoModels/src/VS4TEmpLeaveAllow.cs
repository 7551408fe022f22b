/*
 * Stores allowance figures for one employee code, TELAYear and TELAType, laid out as fifteen fixed
 * numbered pairs: a nullable float TELATotalN and a nullable short TELATimeN. No indexer or array
 * covers the pairs, so code that needs slot n must pick the property by name. A slot nobody set
 * reads as null rather than 0.
 */
using System;

namespace Syrono.Models
{
    public class VS4TEmpLeaveAllow
    {
        public string TELATEmpCode { get; set; }
        /// <summary>
        /// TELAYear and TELAType are non-nullable ints, so a new instance has both at 0 until they
        /// are assigned.
        /// </summary>
        public int TELAYear { get; set; }
        public int TELAType { get; set; }
        /// <summary>
        /// Totals are single-precision floats: halves such as 2.5 are stored exactly, but a value
        /// like 0.1 is not, so sums of many totals can drift and should not be compared with ==.
        /// </summary>
        public Nullable<float> TELATotal1 { get; set; }
        public Nullable<short> TELATime1 { get; set; }
        public Nullable<float> TELATotal2 { get; set; }
        public Nullable<short> TELATime2 { get; set; }
        public Nullable<float> TELATotal3 { get; set; }
        public Nullable<short> TELATime3 { get; set; }
        public Nullable<float> TELATotal4 { get; set; }
        public Nullable<short> TELATime4 { get; set; }
        public Nullable<float> TELATotal5 { get; set; }
        public Nullable<short> TELATime5 { get; set; }
        public Nullable<float> TELATotal6 { get; set; }
        public Nullable<short> TELATime6 { get; set; }
        public Nullable<float> TELATotal7 { get; set; }
        public Nullable<short> TELATime7 { get; set; }
        public Nullable<float> TELATotal8 { get; set; }
        public Nullable<short> TELATime8 { get; set; }
        public Nullable<float> TELATotal9 { get; set; }
        public Nullable<short> TELATime9 { get; set; }
        public Nullable<float> TELATotal10 { get; set; }
        public Nullable<short> TELATime10 { get; set; }
        public Nullable<float> TELATotal11 { get; set; }
        public Nullable<short> TELATime11 { get; set; }
        public Nullable<float> TELATotal12 { get; set; }
        public Nullable<short> TELATime12 { get; set; }
        public Nullable<float> TELATotal13 { get; set; }
        public Nullable<short> TELATime13 { get; set; }
        public Nullable<float> TELATotal14 { get; set; }
        public Nullable<short> TELATime14 { get; set; }
        public Nullable<float> TELATotal15 { get; set; }
        public Nullable<short> TELATime15 { get; set; }
        public Nullable<short> TELAFlag1 { get; set; }
        public Nullable<short> TELAFlag2 { get; set; }
        public Nullable<System.DateTime> TELAFlag3 { get; set; }
    
        public virtual VS4TEmployee VS4TEmployee { get; set; }
    }
}
