namespace Syrono.ObsaNix
{
    /// <summary>
    /// All document behaviour comes from CYTAVIK.VS4Document; this type only names it.
    /// </summary>
    public class VS4TSO : CYTAVIK.VS4Document
    {
        /// <summary>
        /// Empty constructor; any setup happens in the base constructor.
        /// </summary>
        public VS4TSO()
        {

        }
    }
}
