/*
 * Holds one promotion set as a plain data object: a code, two names and three flag fields, with no
 * collection of lines or other links.
 */
namespace Syrono.Web
{
    using System;
    
using Newtonsoft.Json;
using Newtonsoft.Json.Converters;
    public class VS4TPromotionSet
    {
        public string TPrSCode { get; set; }
        public string TPrSName { get; set; }
        public string TPrSName2 { get; set; }
        public Nullable<short> TPrSFlag1 { get; set; }
        public Nullable<short> TPrSFlag2 { get; set; }
        public Nullable<System.DateTime> TPrSFlag3 { get; set; }
    }
}
