/*
 * Plain settable holder of a code and two name strings; nothing checks or defaults them, so each
 * may be null.
 */
namespace Syrono.CYTAVIK
{
    public class VS4Code
    {
        public string Code { get; set; }
        public string Name { get; set; }
        public string Name2 { get; set; }
    }
}
