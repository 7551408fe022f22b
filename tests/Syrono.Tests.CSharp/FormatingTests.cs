/*
 * Checks that Formating.ThaiBahtText reads each decimal amount as its Thai words. The cases cover
 * zero, whole baht, stang only, a negative amount with stang, and amounts in the millions.
 */
using Syrono.RDL;
using Xunit;

namespace Syrono.Tests
{
    public class FormatingTests
    {
        [Theory]
        [InlineData("0", "ศูนย์บาทถ้วน")]
        [InlineData("21", "ยี่สิบเอ็ดบาทถ้วน")]
        [InlineData("125", "หนึ่งร้อยยี่สิบห้าบาทถ้วน")]
        [InlineData("0.01", "บาทหนึ่งสตางค์")]
        [InlineData("0.21", "บาทยี่สิบเอ็ดสตางค์")]
        [InlineData("-21.50", "ลบยี่สิบเอ็ดบาทห้าสิบสตางค์")]
        [InlineData("1234567.89", "หนึ่งล้านสองแสนสามหมื่นสี่พันห้าร้อยหกสิบเจ็ดบาทแปดสิบเก้าสตางค์")]
        [InlineData("210000000", "สองร้อยสิบล้านบาทถ้วน")]
        public void ThaiBahtTextReadsBahtAndStang(string amount, string expected)
        {
            // The invariant culture keeps the dot as the decimal separator whatever culture the
            // test host runs under, so "-21.50" parses as minus twenty-one and a half.
            Assert.Equal(expected, Formating.ThaiBahtText(decimal.Parse(amount, System.Globalization.CultureInfo.InvariantCulture)));
        }
    }
}
