/*
 * Holds extra per-product settings as a plain data object: scrap percentages, tax type and rate,
 * standard cost parts, yield, weight and ordering limits, keyed by a product code and a line
 * number and linked back to its product.
 */
namespace Syrono.Web
{
    using System;
    
using Newtonsoft.Json;
using Newtonsoft.Json.Converters;
    public class VS4TProduct2
    {
        public string TPd2TPdtCode { get; set; }
        /// <summary>
        /// TPd2Ln is a non-nullable int and reads 0 when unset.
        /// </summary>
        public int TPd2Ln { get; set; }
        public Nullable<short> TPd2FillNameStock { get; set; }
        /// <summary>
        /// Scrap, tax rate and weight use float, which keeps about seven significant digits, while
        /// yields, quantities and standard costs use double.
        /// </summary>
        public Nullable<float> TPd2ScrapPCMRP { get; set; }
        public Nullable<float> TPd2ScrapPCReceive { get; set; }
        public Nullable<float> TPd2ScrapPCSend { get; set; }
        public Nullable<short> TPd2TaxType { get; set; }
        public Nullable<float> TPd2TaxRate { get; set; }
        public string TPd2CostFormula { get; set; }
        public Nullable<float> TPd2Weight { get; set; }
        public Nullable<short> TPd2SkipSuggest { get; set; }
        public Nullable<double> TPd2QuantityAlert { get; set; }
        public Nullable<double> TPd2TotalQuantity { get; set; }
        public Nullable<double> TPd2Yield { get; set; }
        public Nullable<short> TPd2HasBOM { get; set; }
        public string TPd2TWRMCode { get; set; }
        public Nullable<double> TPd2StdDM { get; set; }
        public Nullable<double> TPd2StdDL { get; set; }
        public Nullable<double> TPd2StdOH { get; set; }
        public Nullable<short> TPd2StdOHType { get; set; }
        public Nullable<short> TPd2ScrapType { get; set; }
        public Nullable<short> TPd2BulkPOrder { get; set; }
        public Nullable<double> TPd2MinimumPOrder { get; set; }
        public Nullable<double> TPd2MultiplePOrder { get; set; }
        public Nullable<short> TPd2Flag1 { get; set; }
        public Nullable<short> TPd2Flag2 { get; set; }
        public Nullable<System.DateTime> TPd2Flag3 { get; set; }
        public Nullable<decimal> TPd2VendorIncent1 { get; set; }
        public Nullable<decimal> TPd2VendorIncent2 { get; set; }
        public string TPd2BOMNote { get; set; }
        public Nullable<short> TPd2SelfMat { get; set; }
        public Nullable<short> TPd2StdDLType { get; set; }
    
        /// <summary>
        /// The back-reference to the owning product is separate from TPd2TPdtCode; setting one
        /// leaves the other unchanged.
        /// </summary>
        public virtual VS4TProduct VS4TProduct { get; set; }
    }
}
