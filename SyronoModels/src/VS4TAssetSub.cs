/*
 * Holds one record with an int key, a string link code and a virtual VS4TAsset reference, followed
 * by five numbered groups. Each group has six fields, Capture, Type, Text, Value, Decimal and
 * TUnit, with suffixes 1 through 5. The groups are separate properties rather than a list. Code
 * that walks them must name each suffix or use reflection, and a sixth group would need six new
 * properties. Display settings and the usual three flags close the record.
 */
namespace Syrono.Models
{
    using System;
    
    public partial class VS4TAssetSub
    {
        /// <summary>
        /// TASuID is a non-nullable int, so an instance that has not been given a key reports 0.
        /// </summary>
        public int TASuID { get; set; }
        public string TASuAlias { get; set; }
        public string TASuTAssCode { get; set; }
        public string TASuName { get; set; }
        /// <summary>
        /// Only the suffix ties a group together. TASuCapture1 belongs with TASuType1, TASuText1,
        /// TASuValue1, TASuDecimal1 and TASuTUnit1, and nothing stops them being set
        /// inconsistently.
        /// </summary>
        public string TASuCapture1 { get; set; }
        public Nullable<short> TASuType1 { get; set; }
        public string TASuText1 { get; set; }
        public Nullable<double> TASuValue1 { get; set; }
        public Nullable<short> TASuDecimal1 { get; set; }
        public string TASuTUnit1 { get; set; }
        public string TASuCapture2 { get; set; }
        public Nullable<short> TASuType2 { get; set; }
        public string TASuText2 { get; set; }
        public Nullable<double> TASuValue2 { get; set; }
        public Nullable<short> TASuDecimal2 { get; set; }
        public string TASuTUnit2 { get; set; }
        public string TASuCapture3 { get; set; }
        public Nullable<short> TASuType3 { get; set; }
        public string TASuText3 { get; set; }
        public Nullable<double> TASuValue3 { get; set; }
        public Nullable<short> TASuDecimal3 { get; set; }
        public string TASuTUnit3 { get; set; }
        public string TASuCapture4 { get; set; }
        public Nullable<short> TASuType4 { get; set; }
        public string TASuText4 { get; set; }
        public Nullable<double> TASuValue4 { get; set; }
        public Nullable<short> TASuDecimal4 { get; set; }
        public string TASuTUnit4 { get; set; }
        public string TASuCapture5 { get; set; }
        public Nullable<short> TASuType5 { get; set; }
        public string TASuText5 { get; set; }
        public Nullable<double> TASuValue5 { get; set; }
        public Nullable<short> TASuDecimal5 { get; set; }
        public string TASuTUnit5 { get; set; }
        public Nullable<int> TASuDisplayFormat { get; set; }
        public string TASuDisplayText { get; set; }
        public Nullable<short> TASuFlag1 { get; set; }
        public Nullable<short> TASuFlag2 { get; set; }
        public Nullable<System.DateTime> TASuFlag3 { get; set; }
    
        public virtual VS4TAsset VS4TAsset { get; set; }
    }
}
