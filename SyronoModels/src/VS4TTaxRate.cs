/*
 * Holds one rate row, with an alias string, a double from-base and a float rate, linked back to
 * its VS4TTax.
 */
using System;

namespace Syrono.Models
{
    public class VS4TTaxRate
    {
        public string TTxRTTaxAlias { get; set; }
        /// <summary>
        /// This is non-nullable, so it reads 0 until set.
        /// </summary>
        public double TTxRFromBase { get; set; }
        public Nullable<float> TTxRRate { get; set; }
        public Nullable<short> TTxRFlag1 { get; set; }
        public Nullable<short> TTxRFlag2 { get; set; }
        public Nullable<System.DateTime> TTxRFlag3 { get; set; }
    
        public virtual VS4TTax VS4TTax { get; set; }
    }
}
