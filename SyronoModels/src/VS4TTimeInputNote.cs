/*
 * Holds one note line, a string with an int TTINLN and a note text, plus flags, with no logic.
 */
using System;

namespace Syrono.Models
{
    public class VS4TTimeInputNote
    {
        public string TTINTTIPNo { get; set; }
        public int TTINLN { get; set; }
        public string TTINNote { get; set; }
        public Nullable<short> TTINFlag1 { get; set; }
        public Nullable<short> TTINFlag2 { get; set; }
        public Nullable<System.DateTime> TTINFlag3 { get; set; }
    }
}
