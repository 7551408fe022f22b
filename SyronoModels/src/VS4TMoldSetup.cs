/*
 * Holds one line record keyed by a set code and an int line number, which defaults to 0, with a
 * note, an image string and flags.
 */
using System;

namespace Syrono.Models
{
    public class VS4TMoldSetup
    {
        public string TMSPTMoSCode { get; set; }
        public int TMSPLn { get; set; }
        public string TMSPNote { get; set; }
        public string TMSPImage1 { get; set; }
        public Nullable<short> TMSPFlag1 { get; set; }
        public Nullable<short> TMSPFlag2 { get; set; }
        public Nullable<System.DateTime> TMSPFlag3 { get; set; }
    }
}
