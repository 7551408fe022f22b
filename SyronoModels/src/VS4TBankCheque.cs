/*
 * Holds one record of string positions, int? switches and font settings as plain auto-properties,
 * with a virtual VS4TBank reference that pairs with the VS4TBankCheque collection on VS4TBank.
 * Optional items come as a Use switch beside a position, for example TBCqUseBearer with
 * TBCqBearerPos or TBCqUseDesc with TBCqDescPos. Items without a switch, such as TBCqDatePos and
 * TBCqMoneyPos, have only a position.
 */
namespace Syrono.Models
{
    using System;
    
    public partial class VS4TBankCheque
    {
        public string TBCqCode { get; set; }
        public string TBCqTBnkCode { get; set; }
        public string TBCqName { get; set; }
        public string TBCqName2 { get; set; }
        public string TBCqChequeFile { get; set; }
        public string TBCqChequeSize { get; set; }
        /// <summary>
        /// Positions are kept as strings, so their format is whatever the code that writes and
        /// reads them agrees on. Each reader must parse them and handle null or empty values.
        /// </summary>
        public string TBCqDatePos { get; set; }
        public Nullable<short> TBCqDateFormat { get; set; }
        public string TBCqPaytoPos { get; set; }
        public string TBCqMoneyPos { get; set; }
        public string TBCqMoneyTextPos { get; set; }
        public string TBCqLogoPos { get; set; }
        /// <summary>
        /// The Use switches are int? rather than bool?, so null is distinct from 0, and a test such
        /// as TBCqUseBearer &gt; 0 is false for null.
        /// </summary>
        public Nullable<int> TBCqUseBearer { get; set; }
        public string TBCqBearerPos { get; set; }
        public Nullable<int> TBCqUseACPayee { get; set; }
        public string TBCqACPos { get; set; }
        public string TBCqXXXPos { get; set; }
        public Nullable<int> TBCqUsePayto2 { get; set; }
        public string TBCqPayTo2Pos { get; set; }
        public Nullable<int> TBCqUsePayFor { get; set; }
        public string TBCqPayForPos { get; set; }
        public Nullable<int> TBCqUseDesc { get; set; }
        public string TBCqDescPos { get; set; }
        public Nullable<int> TBCqUseDate2 { get; set; }
        public string TBCqDate2Pos { get; set; }
        public Nullable<int> TBCqUseMoney2 { get; set; }
        public string TBCqMoney2Pos { get; set; }
        public string TBCqFontName { get; set; }
        public Nullable<int> TBCqFontSize { get; set; }
        /// <summary>
        /// TBCqFontBold is short? while the Use switches are int?, so code that treats them alike
        /// must allow for the differing types.
        /// </summary>
        public Nullable<short> TBCqFontBold { get; set; }
        public string TBCqMargin { get; set; }
        public string TBCqSafeText { get; set; }
        public string TBCqSafeNumber { get; set; }
        public string TBCqBearerText { get; set; }
        public Nullable<int> TBCqLanguageID { get; set; }
        public Nullable<short> TBCqFlag1 { get; set; }
        public Nullable<short> TBCqFlag2 { get; set; }
        public Nullable<System.DateTime> TBCqFlag3 { get; set; }
        /// <summary>
        /// TBCqUseACNO and TBCqACNOPos come after the Flag fields but follow the same
        /// switch-plus-position pairing as the earlier items.
        /// </summary>
        public Nullable<int> TBCqUseACNO { get; set; }
        public string TBCqACNOPos { get; set; }
    
        public virtual VS4TBank VS4TBank { get; set; }
    }
}
