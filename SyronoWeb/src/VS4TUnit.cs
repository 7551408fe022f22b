/*
 * Holds one VS4TUnit record: a string code and group alias, names, display symbol and decimal
 * count, a conversion factor, and weight and per-pallet quantities. It has no constructor or
 * navigation properties, so every member starts at null.
 */
namespace Syrono.Web
{
    using System;
    
    public partial class VS4TUnit
    {
        public string TUntCode { get; set; }
        public string TUntTUnGAlias { get; set; }
        public string TUntName { get; set; }
        public string TUntName2 { get; set; }
        public string TUntInSlip { get; set; }
        public Nullable<short> TUntDecimal { get; set; }
        public string TUntSymbol { get; set; }
        public string TUntMultiCode { get; set; }
        public string TUntMultiCode2 { get; set; }
        /// <summary>
        /// A double, while the weight and pallet fields below are decimal, so arithmetic mixing
        /// them needs an explicit cast.
        /// </summary>
        public Nullable<double> TUntFactor { get; set; }
        public Nullable<short> TUntFlag1 { get; set; }
        public Nullable<short> TUntFlag2 { get; set; }
        public Nullable<System.DateTime> TUntFlag3 { get; set; }
        public Nullable<decimal> TUntNW { get; set; }
        public Nullable<decimal> TUntGW { get; set; }
        public Nullable<short> TUntShowSFC { get; set; }
        public Nullable<decimal> TUntWeight { get; set; }
        public Nullable<decimal> TUntMinWeight { get; set; }
        public Nullable<decimal> TUntMaxWeight { get; set; }
        public Nullable<decimal> TUntPerPallet { get; set; }
        public Nullable<decimal> TUntPerCPallet { get; set; }
    }
}
