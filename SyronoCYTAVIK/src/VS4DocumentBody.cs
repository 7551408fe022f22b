/*
 * Pairs a DocNo string with an int Line, which defaults to zero; no link to VS4Document is
 * declared beyond the shared DocNo name.
 */
namespace Syrono.CYTAVIK
{
    public class VS4DocumentBody
    {
        public string DocNo { get; set; }
        public int Line { get; set; }
    }
}
