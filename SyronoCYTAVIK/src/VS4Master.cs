/*
 * Same three string properties as VS4Code, but as a separate type with no shared base, so values
 * must be copied across by hand.
 */
namespace Syrono.CYTAVIK
{
    public class VS4Master
    {
        public string Code { get; set; }
        public string Name { get; set; }
        public string Name2 { get; set; }
    }
}
