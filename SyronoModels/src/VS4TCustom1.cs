/*
 * Holds a type, code and name triple with flags; one class carries entries of any TCS1Type value.
 */
using System;

namespace Syrono.Models
{
    public class VS4TCustom1
    {
        public string TCS1Type { get; set; }
        public string TCS1Code { get; set; }
        public string TCS1Name { get; set; }
        public Nullable<short> TCS1Flag1 { get; set; }
        public Nullable<short> TCS1Flag2 { get; set; }
        public Nullable<System.DateTime> TCS1Flag3 { get; set; }
    }
}
