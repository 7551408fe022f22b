/*
 * Holds one link row, an int matching TTxTID's type and two code strings, plus flags; it has no
 * logic.
 */
using System;

namespace Syrono.Models
{
    public class VS4TTaxTrans2AR
    {
        public int TTxCTTxTID { get; set; }
        public string TTxCTARNCode { get; set; }
        public string TTxCTARDCode { get; set; }
        public Nullable<short> TTxCFlag1 { get; set; }
        public Nullable<short> TTxCFlag2 { get; set; }
        public Nullable<System.DateTime> TTxCFlag3 { get; set; }
    }
}
