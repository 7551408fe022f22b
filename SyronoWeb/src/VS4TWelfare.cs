/*
 * Holds one VS4TWelfare record: code, names and group code, side and type flags, fee and cost
 * amounts, office and employee rates and pay, start and end values, and custom text and number
 * slots.
 */
namespace Syrono.Web
{
    using System;
    
    public partial class VS4TWelfare
    {
        public string TWelCode { get; set; }
        public string TWelName { get; set; }
        public string TWelName2 { get; set; }
        public string TWelTWfGCode { get; set; }
        public Nullable<short> TWelSide { get; set; }
        public Nullable<short> TWelType { get; set; }
        public Nullable<double> TWelFee { get; set; }
        public Nullable<double> TWelOtherCost { get; set; }
        /// <summary>
        /// Each rate and its pay amount are separate nullable doubles; this class derives neither
        /// from the other, so callers must set both.
        /// </summary>
        public Nullable<double> TWelOfficeRate { get; set; }
        public Nullable<double> TWelOfficePay { get; set; }
        public Nullable<double> TWelEmployeeRate { get; set; }
        public Nullable<double> TWelEmployeePay { get; set; }
        /// <summary>
        /// Held as nullable doubles, unlike the DateTime in TWelFlag3.
        /// </summary>
        public Nullable<double> TWelStartDate { get; set; }
        public Nullable<double> TWelEndDate { get; set; }
        public string TWelCustomText1 { get; set; }
        public string TWelCustomText2 { get; set; }
        public Nullable<double> TWelCustomValue1 { get; set; }
        public Nullable<double> TWelCustomValue2 { get; set; }
        public Nullable<short> TWelFlag1 { get; set; }
        public Nullable<short> TWelFlag2 { get; set; }
        public Nullable<System.DateTime> TWelFlag3 { get; set; }
    }
}
