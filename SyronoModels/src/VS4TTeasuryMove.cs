/*
 * Holds one record of decimal amounts keyed by two non-nullable ints and a string, with no logic.
 * Its amounts come as six Begin, Trans and End sets, for plain, CHR, Card, CHS, Net and NetSafe,
 * giving 18 values, plus a separate Cheque amount and a decimal quarter.
 */
using System;

namespace Syrono.Models
{
    public class VS4TTeasuryMove
    {
        /// <summary>
        /// Both ints are non-nullable and read 0 until set. VS4TTeasuryTransMB holds nullable ints
        /// under matching names, so copying from it needs .Value or a default.
        /// </summary>
        public int TTYMTACPTACYID { get; set; }
        public int TTYMTACPID { get; set; }
        public string TTYMTCBBNo { get; set; }
        public Nullable<decimal> TTYMQuarter { get; set; }
        /// <summary>
        /// The class never derives an End from its Begin and Trans. If Begin is 100 and Trans is
        /// 25, End stays whatever the caller stores, such as 125 or null.
        /// </summary>
        public Nullable<decimal> TTYMBeginBalance { get; set; }
        public Nullable<decimal> TTYMTrans { get; set; }
        public Nullable<decimal> TTYMEndBalance { get; set; }
        public Nullable<decimal> TTYMCheque { get; set; }
        public Nullable<decimal> TTYMBeginCHR { get; set; }
        public Nullable<decimal> TTYMTransCHR { get; set; }
        public Nullable<decimal> TTYMEndCHR { get; set; }
        public Nullable<decimal> TTYMBeginCard { get; set; }
        public Nullable<decimal> TTYMTransCard { get; set; }
        public Nullable<decimal> TTYMEndCard { get; set; }
        public Nullable<decimal> TTYMBeginCHS { get; set; }
        public Nullable<decimal> TTYMTransCHS { get; set; }
        public Nullable<decimal> TTYMEndCHS { get; set; }
        public Nullable<decimal> TTYMBeginNet { get; set; }
        public Nullable<decimal> TTYMTransNet { get; set; }
        public Nullable<decimal> TTYMEndNet { get; set; }
        public Nullable<decimal> TTYMBeginNetSafe { get; set; }
        public Nullable<decimal> TTYMTransNetSAfe { get; set; }
        public Nullable<decimal> TTYMEndNetSafe { get; set; }
        public Nullable<short> TTYMFlag1 { get; set; }
        public Nullable<short> TTYMFlag2 { get; set; }
        public Nullable<System.DateTime> TTYMFlag3 { get; set; }
    }
}
