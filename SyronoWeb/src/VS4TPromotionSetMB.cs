/*
 * Plain partial class that holds one record: three string codes, two nullable shorts and a
 * nullable date, with no logic or validation.
 */
using System;
using System.ComponentModel.DataAnnotations;

namespace Syrono.Web
{
    public partial class VS4TPromotionSetMB
    {
        public string TPsBTPrSCode { get; set; }
        public string TPsBTPOSCode { get; set; }
        public Nullable<short> TPsBFlag1 { get; set; }
        public Nullable<short> TPsBFlag2 { get; set; }
        public Nullable<System.DateTime> TPsBFlag3 { get; set; }
        public string TPsBTUntCode { get; set; }
    }
}
