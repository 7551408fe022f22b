/*
 * Holds one bank account entry for an employee: TEmBTEmpCode and a line number TEmBLn, bank and
 * branch codes, and the account type, name, number and branch. It also holds references to a
 * VS4TBank and a VS4TEmployee, and the code strings and those references are set independently of
 * each other.
 */
using System;

namespace Syrono.Models
{
    public class VS4TEmployeeBank
    {
        public string TEmBTEmpCode { get; set; }
        public int TEmBLn { get; set; }
        public string TEmBTBBrCode { get; set; }
        public string TEmBTBnkCode { get; set; }
        public Nullable<short> TEmBAccountType { get; set; }
        public string TEmBAccountName { get; set; }
        public string TEmBAccountNo { get; set; }
        public string TEmBAccountBranch { get; set; }
        public string TEmBDescription { get; set; }
        public Nullable<short> TEmBFlag1 { get; set; }
        public Nullable<short> TEmBFlag2 { get; set; }
        public Nullable<System.DateTime> TEmBFlag3 { get; set; }
    
        public virtual VS4TBank VS4TBank { get; set; }
        public virtual VS4TEmployee VS4TEmployee { get; set; }
    }
}
