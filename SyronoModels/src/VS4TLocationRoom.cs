/*
 * Plain holder for five strings and three flag values, with no references and no behaviour. All of
 * its members can be null.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TLocationRoom
    {
        public string TRomCode { get; set; }
        public string TRomTBraCode { get; set; }
        public string TRomTWahCode { get; set; }
        public string TRomName { get; set; }
        public string TRomName2 { get; set; }
        public Nullable<short> TRomFlag1 { get; set; }
        public Nullable<short> TRomFlag2 { get; set; }
        public Nullable<System.DateTime> TRomFlag3 { get; set; }
    }
}
