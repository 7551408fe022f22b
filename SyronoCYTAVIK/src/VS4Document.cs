/*
 * Carries a document number and a date; DocDate is a value type, so it reads as DateTime.MinValue
 * until set.
 */
using System;


namespace Syrono.CYTAVIK
{
    public class VS4Document
    {
        public string DocNo { get; set; }
        public DateTime DocDate { get; set; }
    }
}
