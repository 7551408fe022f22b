/*
 * Holds text-only extensions for a product as a plain data object: six pack texts, six pack
 * aliases and twenty custom strings, plus the usual flags, keyed by a product code string and a
 * line number.
 */
namespace Syrono.Web
{
    using System;
    
using Newtonsoft.Json;
using Newtonsoft.Json.Converters;
    public class VS4TProduct3
    {
        /// <summary>
        /// Unlike VS4TProduct2, this class has no navigation property back to VS4TProduct, and
        /// VS4TProduct has no collection of it, so any link is only through TPD3TPdtCode.
        /// </summary>
        public string TPD3TPdtCode { get; set; }
        public int TPD3Ln { get; set; }
        public string TPD3PackText11 { get; set; }
        public string TPD3PackText12 { get; set; }
        public string TPD3PackText13 { get; set; }
        public string TPD3PackText14 { get; set; }
        public string TPD3PackText15 { get; set; }
        public string TPD3PackText16 { get; set; }
        public string TPD3PackAlias21 { get; set; }
        public string TPD3PackAlias22 { get; set; }
        public string TPD3PackAlias23 { get; set; }
        public string TPD3PackAlias24 { get; set; }
        public string TPD3PackAlias25 { get; set; }
        public string TPD3PackAlias26 { get; set; }
        public Nullable<short> TPD3Flag1 { get; set; }
        public Nullable<short> TPD3Flag2 { get; set; }
        public Nullable<System.DateTime> TPD3Flag3 { get; set; }
        /// <summary>
        /// The prefix changes from TPD3 to TPd3 here; C# names are case-sensitive, so code that
        /// refers to these properties by name must use each exact spelling.
        /// </summary>
        public string TPd3Custom11 { get; set; }
        public string TPd3Custom12 { get; set; }
        public string TPd3Custom13 { get; set; }
        public string TPd3Custom14 { get; set; }
        public string TPd3Custom15 { get; set; }
        public string TPd3Custom16 { get; set; }
        public string TPd3Custom17 { get; set; }
        public string TPd3Custom18 { get; set; }
        public string TPd3Custom19 { get; set; }
        public string TPd3Custom20 { get; set; }
        public string TPd3Custom21 { get; set; }
        public string TPd3Custom22 { get; set; }
        public string TPd3Custom23 { get; set; }
        public string TPd3Custom24 { get; set; }
        public string TPd3Custom25 { get; set; }
        public string TPd3Custom26 { get; set; }
        public string TPd3Custom27 { get; set; }
        public string TPd3Custom28 { get; set; }
        public string TPd3Custom29 { get; set; }
        public string TPd3Custom30 { get; set; }
    }
}
