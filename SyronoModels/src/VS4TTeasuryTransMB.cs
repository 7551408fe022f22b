/*
 * Holds one detail row with a currency, money amounts in and out, from and to codes, rates,
 * cheque, status and reconsign fields. It has virtual references to a VS4TCompanyBank, a
 * VS4TCurrency and its VS4TTeasuryTrans header. It has no logic: neither net values nor
 * rate-converted amounts are computed from the amounts stored.
 */
using System;

namespace Syrono.Models
{
    public class VS4TTeasuryTransMB
    {
        /// <summary>
        /// The row is identified by the header number string plus an int. Being a value type, the
        /// int reads 0 until set.
        /// </summary>
        public string TTTMTTeTNo { get; set; }
        public int TTTMLn { get; set; }
        public string TTTMTCurCode { get; set; }
        /// <summary>
        /// All money and rate values are nullable decimals, so arithmetic on them gives null if
        /// either side is null, for example 10m + null gives null.
        /// </summary>
        public Nullable<decimal> TTTMMoney { get; set; }
        public string TTTMFromTCBBNo { get; set; }
        public Nullable<decimal> TTTMFromRate { get; set; }
        public Nullable<decimal> TTTMMoneyRateFrom { get; set; }
        public Nullable<decimal> TTTMMoneyRate { get; set; }
        /// <summary>
        /// These two are nullable here but non-nullable in VS4TTeasuryMove.
        /// </summary>
        public Nullable<int> TTTMTACPTACYID { get; set; }
        public Nullable<int> TTTMTACPID { get; set; }
        public string TTTMToTCBBNo { get; set; }
        public Nullable<decimal> TTTMRate { get; set; }
        public Nullable<decimal> TTTMAdjustTotal { get; set; }
        public Nullable<decimal> TTTMFee { get; set; }
        public Nullable<decimal> TTTMNetTotal { get; set; }
        public Nullable<decimal> TTTMMoneyInCard { get; set; }
        public Nullable<decimal> TTTMMoneyInCheque { get; set; }
        public Nullable<decimal> TTTMMoneyOutCheque { get; set; }
        public string TTTMChequeNo { get; set; }
        public Nullable<decimal> TTTMMoneyIn { get; set; }
        public Nullable<decimal> TTTMMoneyOut { get; set; }
        public Nullable<decimal> TTTMMoneyAmount { get; set; }
        public Nullable<decimal> TTTMMoneyNet { get; set; }
        public Nullable<decimal> TTTMMoneyNetSafe { get; set; }
        public Nullable<short> TTTMMode { get; set; }
        public Nullable<System.DateTime> TTTMValidDate { get; set; }
        public Nullable<short> TTTMChequeStatus { get; set; }
        public Nullable<short> TTTMCutMode { get; set; }
        public Nullable<short> TTTMShow { get; set; }
        public Nullable<short> TTTMStatus { get; set; }
        public Nullable<short> TTTMReconsign { get; set; }
        public Nullable<System.DateTime> TTTMReconsignDate { get; set; }
        public string TTTMRecTEmpCode { get; set; }
        public string TTTMReconsignNote { get; set; }
        public string TTTMTypeList { get; set; }
        public string TTTMNote { get; set; }
        public Nullable<short> TTTMFlag1 { get; set; }
        public Nullable<short> TTTMFlag2 { get; set; }
        public Nullable<System.DateTime> TTTMFlag3 { get; set; }
        public Nullable<short> TTTMType { get; set; }
        public string TTTMRefNo { get; set; }
        public string TTTMRefNo2 { get; set; }
    
        /// <summary>
        /// All three references start null and are not filled from TTTMTCurCode, the bank codes or
        /// TTTMTTeTNo.
        /// </summary>
        public virtual VS4TCompanyBank VS4TCompanyBank { get; set; }
        public virtual VS4TCurrency VS4TCurrency { get; set; }
        public virtual VS4TTeasuryTrans VS4TTeasuryTrans { get; set; }
    }
}
