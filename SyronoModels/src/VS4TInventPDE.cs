/*
 * Two string fields, three non-nullable int fields and three nullable flag fields make up one flat
 * record; the ints read 0, not null, until they are set.
 */
namespace Syrono.Models
{
    using System;
    
    public class VS4TInventPDE
    {
        public string TIDPTInMTInvNo { get; set; }
        public int TIDPTInMLn { get; set; }
        public string TIDPTPDETPOBTPODNo { get; set; }
        public int TIDPTPDETPOBLn { get; set; }
        public int TIDPTPDELn { get; set; }
        public Nullable<short> TIDPFlag1 { get; set; }
        public Nullable<short> TIDPFlag2 { get; set; }
        public Nullable<System.DateTime> TIDPFlag3 { get; set; }
    }
}
