/*
 * Holds one link row, an int matching TTxTID's type and two code strings, plus flags; it has no
 * logic.
 */
using System;

namespace Syrono.Models
{
    public class VS4TTaxTrans2AP
    {
        public int TTxPTTxTID { get; set; }
        public string TTxPTAPNCode { get; set; }
        public string TTxPTAPUCode { get; set; }
        public Nullable<short> TTxPFlag1 { get; set; }
        public Nullable<short> TTxPFlag2 { get; set; }
        public Nullable<System.DateTime> TTxPFlag3 { get; set; }
    }
}
