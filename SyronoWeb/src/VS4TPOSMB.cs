/*
 * Holds one record that links a VS4TPOS to a VS4TProduct, with a line number, three quantities and
 * flags, all as plain auto-properties with no logic.
 */
using System;
using System.Web;

namespace Syrono.Web
{
    public class VS4TPOSMB
    {
        public string TPoMTPOSCode { get; set; }
        public string TPoMTPdtCode { get; set; }
        public Nullable<int> TPoMLn { get; set; }
        public Nullable<double> TPoMQuantity { get; set; }
        public Nullable<double> TPoMQuantity2 { get; set; }
        public Nullable<double> TPoMQuantity3 { get; set; }
        public Nullable<short> TPoMFlag1 { get; set; }
        public Nullable<short> TPoMFlag2 { get; set; }
        public Nullable<System.DateTime> TPoMFlag3 { get; set; }
        public Nullable<short> TPoMIsPremium { get; set; }
        /// <summary>
        /// These references are virtual, so a derived class can override them, and nothing here
        /// keeps them in step with the TPoMTPOSCode and TPoMTPdtCode strings.
        /// </summary>
        public virtual VS4TPOS VS4TPOS { get; set; }
        public virtual VS4TProduct VS4TProduct { get; set; }
    }
}
