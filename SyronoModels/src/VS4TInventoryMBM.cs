/*
 * A row with a string and int pair at its head is followed by six parallel slots. Each slot has a
 * material code, two material names, a custom value and its R twin, a custom text, a weight
 * quantity and its R twin with a unit, and an amount quantity and its R twin with a unit. Slot n
 * uses suffix n, or Rn for the twin, and material names use two digits: the slot, then 1 or 2.
 * Every slot field is nullable and stands alone, so nothing here ties a quantity to its unit.
 */
namespace Syrono.Models
{
    using System;
    
    public class VS4TInventoryMBM
    {
        public string TIMMTInMTInvNo { get; set; }
        /// <summary>
        /// The only non-nullable member, so it reads 0 until assigned, while the string beside it
        /// reads null.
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
        /// The first digit is the slot and the second is the name within it: TIMMMatName31 is name
        /// 1 of slot 3, and TIMMMatName32 further down is name 2 of the same slot.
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
        /// <summary>
        /// Slot values are nullable doubles, and summing them with + returns null as soon as one is
        /// null: 2.0 + null + 1.5 yields null, not 3.5.
        /// </summary>
        public Nullable<double> TIMMCustomValue1 { get; set; }
        public Nullable<double> TIMMCustomValue2 { get; set; }
        public Nullable<double> TIMMCustomValue3 { get; set; }
        public Nullable<double> TIMMCustomValue4 { get; set; }
        public Nullable<double> TIMMCustomValue5 { get; set; }
        public Nullable<double> TIMMCustomValue6 { get; set; }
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
        /// <summary>
        /// A weight quantity and its unit are separate properties, and pairing TIMMWeightQty2 with
        /// TIMMWeightUnt2 rests only on matching suffixes. The R quantities have no unit member of
        /// their own in this class.
        /// </summary>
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
        /// <summary>
        /// This trailing group of two nullable shorts and a nullable DateTime has the same shape
        /// found in every model in this set.
        /// </summary>
        public Nullable<short> TIMMFlag1 { get; set; }
        public Nullable<short> TIMMFlag2 { get; set; }
        public Nullable<System.DateTime> TIMMFlag3 { get; set; }
    }
}
