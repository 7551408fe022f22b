/*
 * Holds one row of settings for a group: two int keys, five nullable short settings, a password
 * string, three flag fields and a reference back to a VS4TGroup.
 */
using System;

namespace Syrono.Models
{
    public class VS4TGroupPermiss
    {
        /// <summary>
        /// Both int keys default to 0 until set, so an unassigned key cannot be told apart from a
        /// key of 0.
        /// </summary>
        public int TGrPTCmdID { get; set; }
        public int TGrPTGroID { get; set; }
        public Nullable<short> TGrPDisplay { get; set; }
        public Nullable<short> TGrPDatabase { get; set; }
        public Nullable<short> TGrPExport { get; set; }
        public Nullable<short> TGrPPrint { get; set; }
        public Nullable<short> TGrPGrantPermiss { get; set; }
        public string TGrPPassword { get; set; }
        public Nullable<short> TGrPFlag1 { get; set; }
        public Nullable<short> TGrPFlag2 { get; set; }
        public Nullable<System.DateTime> TGrPFlag3 { get; set; }
    
        public virtual VS4TGroup VS4TGroup { get; set; }
    }
}
