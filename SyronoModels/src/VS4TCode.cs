/*
 * Plain data holder with no logic: string, nullable number and nullable date properties, plus one
 * virtual reference to a VS4TCodeGroup. The string TCodTCoGAlias and the VS4TCodeGroup reference
 * are set separately, and nothing here keeps them in step, so code that changes one must update
 * the other itself.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TCode
    {
        public string TCodAlias { get; set; }
        public string TCodTCoGAlias { get; set; }
        public string TCodName { get; set; }
        public string TCodName2 { get; set; }
        public Nullable<short> TCodCapture { get; set; }
        public string TCodCaptureWhere { get; set; }
        public Nullable<short> TCodLoad { get; set; }
        public string TCodTable { get; set; }
        public string TCodPrimaryKey { get; set; }
        public string TCodFormat { get; set; }
        public string TCodFormat2 { get; set; }
        public Nullable<short> TCodSupportManual { get; set; }
        public Nullable<short> TCodUserEdit { get; set; }
        /// <summary>
        /// The counter fields are Nullable&lt;int&gt;. Reading .Value while one is null throws
        /// InvalidOperationException. A null plus 1 through the lifted + operator stays null rather
        /// than becoming 1, so an increment must handle null first.
        /// </summary>
        public Nullable<int> TCodCounter { get; set; }
        public Nullable<int> TCodBaseCounter { get; set; }
        public Nullable<int> TCodResetNumber { get; set; }
        public Nullable<short> TCodMethod { get; set; }
        public Nullable<short> TCodDataSource { get; set; }
        public string TCodResetType { get; set; }
        public Nullable<System.DateTime> TCodResetLastDate { get; set; }
        public Nullable<int> TCodResetCount { get; set; }
        public string TCodAcceptChar { get; set; }
        public Nullable<short> TCodNumberOnly { get; set; }
        public Nullable<short> TCodFirstChar { get; set; }
        public Nullable<short> TCodEngLishNumber { get; set; }
        public Nullable<short> TCodAcceptSpace { get; set; }
        public Nullable<int> TCodStartupNumber { get; set; }
        public Nullable<int> TCodStartupNumber2 { get; set; }
        public Nullable<short> TCodFixLength { get; set; }
        public string TCodManualFormat { get; set; }
        public Nullable<short> TCodPrintButton { get; set; }
        public Nullable<short> TCodPrintCancel { get; set; }
        public string TCodCreateCode { get; set; }
        public Nullable<System.DateTime> TCodCreateDate { get; set; }
        public string TCodEditCode { get; set; }
        public Nullable<System.DateTime> TCodEditDate { get; set; }
        public Nullable<short> TCodFlag1 { get; set; }
        public Nullable<short> TCodFlag2 { get; set; }
        public Nullable<System.DateTime> TCodFlag3 { get; set; }
        public Nullable<short> TCodFilterEditor { get; set; }
        /// <summary>
        /// Declared virtual so a derived type can override its accessors.
        /// </summary>
        public virtual VS4TCodeGroup VS4TCodeGroup { get; set; }
    }
}
