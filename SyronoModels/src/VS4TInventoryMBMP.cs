/*
 * VS4TInventoryMBM has the same property names and types, in the same order: a string and int
 * pair, then six slots of material codes and names, custom values and texts, and weight and amount
 * quantities with units. The two classes share no base type or interface, so one cannot be passed
 * where the other is expected. Moving data between them means copying each property, and a member
 * added to one class does not appear in the other.
 */
namespace Syrono.Models
{
    using System;
    
    public class VS4TInventoryMBMP
    {
        /// <summary>
        /// After the TIMM prefix, this name and TIMMTInMLn repeat TInMTInvNo and TInMLn of
        /// VS4TInventoryMBP, with the same string and int types.
        /// </summary>
        public string TIMMTInMTInvNo { get; set; }
        /// <summary>
        /// Non-nullable, so a new instance reads 0 here; comparing it with an int? line number from
        /// another model gives false when that side is null.
        /// </summary>
        public int TIMMTInMLn { get; set; }
        public string TIMMPackText1 { get; set; }
        public string TIMMPackText2 { get; set; }
        public string TIMMPackAlias1 { get; set; }
        public string TIMMPackAlias2 { get; set; }
        public string TIMMMatCode1 { get; set; }
        public string TIMMMatCode2 { get; set; }
        public string TIMMMatCode3 { get; set; }
        public string TIMMMatCode4 { get; set; }
        public string TIMMMatCode5 { get; set; }
        public string TIMMMatCode6 { get; set; }
        /// <summary>
        /// Names run slot-first: 11 through 61 hold the first name of slots 1 to 6, and 12 through
        /// 62 below hold the second.
        /// </summary>
        public string TIMMMatName11 { get; set; }
        public string TIMMMatName21 { get; set; }
        public string TIMMMatName31 { get; set; }
        public string TIMMMatName41 { get; set; }
        public string TIMMMatName51 { get; set; }
        public string TIMMMatName61 { get; set; }
        public string TIMMMatName12 { get; set; }
        public string TIMMMatName22 { get; set; }
        public string TIMMMatName32 { get; set; }
        public string TIMMMatName42 { get; set; }
        public string TIMMMatName52 { get; set; }
        public string TIMMMatName62 { get; set; }
        public Nullable<double> TIMMCustomValue1 { get; set; }
        public Nullable<double> TIMMCustomValue2 { get; set; }
        public Nullable<double> TIMMCustomValue3 { get; set; }
        public Nullable<double> TIMMCustomValue4 { get; set; }
        public Nullable<double> TIMMCustomValue5 { get; set; }
        public Nullable<double> TIMMCustomValue6 { get; set; }
        /// <summary>
        /// These are the R twins of the six custom values, and each is nullable on its own, so
        /// TIMMCustomValueR4 can hold a value while TIMMCustomValue4 is null.
        /// </summary>
        public Nullable<double> TIMMCustomValueR1 { get; set; }
        public Nullable<double> TIMMCustomValueR2 { get; set; }
        public Nullable<double> TIMMCustomValueR3 { get; set; }
        public Nullable<double> TIMMCustomValueR4 { get; set; }
        public Nullable<double> TIMMCustomValueR5 { get; set; }
        public Nullable<double> TIMMCustomValueR6 { get; set; }
        public string TIMMCustomText1 { get; set; }
        public string TIMMCustomText2 { get; set; }
        public string TIMMCustomText3 { get; set; }
        public string TIMMCustomText4 { get; set; }
        public string TIMMCustomText5 { get; set; }
        public string TIMMCustomText6 { get; set; }
        public Nullable<double> TIMMWeightQty1 { get; set; }
        public Nullable<double> TIMMWeightQty2 { get; set; }
        public Nullable<double> TIMMWeightQty3 { get; set; }
        public Nullable<double> TIMMWeightQty4 { get; set; }
        public Nullable<double> TIMMWeightQty5 { get; set; }
        public Nullable<double> TIMMWeightQty6 { get; set; }
        public Nullable<double> TIMMWeightQtyR1 { get; set; }
        public Nullable<double> TIMMWeightQtyR2 { get; set; }
        public Nullable<double> TIMMWeightQtyR3 { get; set; }
        public Nullable<double> TIMMWeightQtyR4 { get; set; }
        public Nullable<double> TIMMWeightQtyR5 { get; set; }
        public Nullable<double> TIMMWeightQtyR6 { get; set; }
        /// <summary>
        /// Units are free strings, and nothing in this class checks that a unit is set when its
        /// weight quantity is.
        /// </summary>
        public string TIMMWeightUnt1 { get; set; }
        public string TIMMWeightUnt2 { get; set; }
        public string TIMMWeightUnt3 { get; set; }
        public string TIMMWeightUnt4 { get; set; }
        public string TIMMWeightUnt5 { get; set; }
        public string TIMMWeightUnt6 { get; set; }
        public Nullable<double> TIMMAmountQty1 { get; set; }
        public Nullable<double> TIMMAmountQty2 { get; set; }
        public Nullable<double> TIMMAmountQty3 { get; set; }
        public Nullable<double> TIMMAmountQty4 { get; set; }
        public Nullable<double> TIMMAmountQty5 { get; set; }
        public Nullable<double> TIMMAmountQty6 { get; set; }
        /// <summary>
        /// Averaging nullable doubles keeps the nulls: (TIMMAmountQtyR1 + TIMMAmountQtyR2) / 2 with
        /// 3.0 and null gives null, not 1.5.
        /// </summary>
        public Nullable<double> TIMMAmountQtyR1 { get; set; }
        public Nullable<double> TIMMAmountQtyR2 { get; set; }
        public Nullable<double> TIMMAmountQtyR3 { get; set; }
        public Nullable<double> TIMMAmountQtyR4 { get; set; }
        public Nullable<double> TIMMAmountQtyR5 { get; set; }
        public Nullable<double> TIMMAmountQtyR6 { get; set; }
        public string TIMMAmountUnt1 { get; set; }
        public string TIMMAmountUnt2 { get; set; }
        public string TIMMAmountUnt3 { get; set; }
        public string TIMMAmountUnt4 { get; set; }
        public string TIMMAmountUnt5 { get; set; }
        public string TIMMAmountUnt6 { get; set; }
        public Nullable<short> TIMMFlag1 { get; set; }
        public Nullable<short> TIMMFlag2 { get; set; }
        public Nullable<System.DateTime> TIMMFlag3 { get; set; }
    }
}
