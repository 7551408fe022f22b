/*
 * Carries one line of values with two virtual navigation references, VS4TAsset and
 * VS4TAssetFixType, next to the plain string codes TAFBTAssCode and TAFBTFITCode, and has no
 * reference to VS4TAssetPM.
 */
namespace Syrono.Models
{
    using System;
    
    public partial class VS4TAssetPMMB
    {
        public string TAFBTAFPNo { get; set; }
        /// <summary>
        /// TAFBLn is the only non-nullable value member, so a new instance starts at 0 rather than
        /// null.
        /// </summary>
        public int TAFBLn { get; set; }
        public string TAFBTAssCode { get; set; }
        public string TAFBTFITCode { get; set; }
        public Nullable<short> TAFBStatus { get; set; }
        public Nullable<System.DateTime> TAFBStartDate { get; set; }
        public Nullable<System.DateTime> TAFBFinishDate { get; set; }
        public string TAFBDescription { get; set; }
        public Nullable<short> TAFBFlag1 { get; set; }
        public Nullable<short> TAFBFlag2 { get; set; }
        public Nullable<System.DateTime> TAFBFlag3 { get; set; }
        public string TAFBTAssName { get; set; }
        public string TAFBAccesories { get; set; }
        public string TAFBTFITName { get; set; }
        public string TAFBStandard { get; set; }
        public string TAFBSymptom { get; set; }
        public string TAFBCause { get; set; }
        public string TAFBEdit { get; set; }
        public string TAFBMethod { get; set; }
        public string TAFBMaintain { get; set; }
        public string TAFBCustom1 { get; set; }
        public string TAFBCustom2 { get; set; }
        public string TAFBCustom3 { get; set; }
        public Nullable<short> TAFBStatusCheck { get; set; }
        public string TAFBSourceNo { get; set; }
        public Nullable<System.DateTime> TAFBSourceDate { get; set; }
        /// <summary>
        /// TAFBCost is decimal?, so adding it to a double needs an explicit cast. When costs are
        /// summed, a null on any line makes the total null unless each cost is coalesced with ??
        /// 0m.
        /// </summary>
        public Nullable<decimal> TAFBCost { get; set; }
        public string TAFBCancelCode { get; set; }
        public Nullable<short> TAFBCancelStatus { get; set; }
        public string TAFBTAsACode { get; set; }
    
        /// <summary>
        /// Both references are virtual, so a derived class can override them. Nothing in these
        /// property definitions keeps them in step with the string codes above, so setting one
        /// leaves the other unchanged.
        /// </summary>
        public virtual VS4TAsset VS4TAsset { get; set; }
        public virtual VS4TAssetFixType VS4TAssetFixType { get; set; }
    }
}
