/*
 * Holds a code-and-name record: TCOBCode, two names, a document code and the flag trio, with no
 * behaviour or navigation properties.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TCOABook
    {
        public string TCOBCode { get; set; }
        public string TCOBName { get; set; }
        public string TCOBName2 { get; set; }
        public string TCOBDocCode { get; set; }
        public Nullable<short> TCOBFlag1 { get; set; }
        public Nullable<short> TCOBFlag2 { get; set; }
        public Nullable<System.DateTime> TCOBFlag3 { get; set; }
    }
}
