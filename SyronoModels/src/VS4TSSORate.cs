/*
 * Holds one flat record: a string code, a sort number, a name, a float rate and three flags; every
 * member reads null until set.
 */
namespace Syrono.Models
{
    using System;
    
    public class VS4TSSORate
    {
        public string TSSRCode { get; set; }
        public Nullable<int> TSSRSort { get; set; }
        public string TSSRName { get; set; }
        public Nullable<float> TSSRRate { get; set; }
        public Nullable<short> TSSRFlag1 { get; set; }
        public Nullable<short> TSSRFlag2 { get; set; }
        public Nullable<System.DateTime> TSSRFlag3 { get; set; }
    }
}
