/*
 * Holds one set record of a code, two names, a type, flags and an image string as plain
 * auto-properties, with no navigation.
 */
using System;

namespace Syrono.Models
{
    public class VS4TMoldSet
    {
        public string TMoSCode { get; set; }
        public string TMoSName { get; set; }
        public string TMoSName2 { get; set; }
        public Nullable<short> TMoSType { get; set; }
        public Nullable<short> TMoSFlag1 { get; set; }
        public Nullable<short> TMoSFlag2 { get; set; }
        public Nullable<System.DateTime> TMoSFlag3 { get; set; }
        public string TMoSImage1 { get; set; }
    }
}
