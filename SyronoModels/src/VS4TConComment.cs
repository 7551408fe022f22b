/*
 * Holds a code with two name strings and three flag fields; every value is optional and none is
 * checked when set.
 */
using System;

namespace Syrono.Models
{
    public class VS4TConComment
    {
        public string TCnCCode { get; set; }
        public string TCnCName1 { get; set; }
        public string TCnCName2 { get; set; }
        public Nullable<short> TCnCFlag1 { get; set; }
        public Nullable<short> TCnCFlag2 { get; set; }
        public Nullable<System.DateTime> TCnCFlag3 { get; set; }
    }
}
