/*
 * Spells a decimal amount of money in Thai words as baht and stang, so 21.50 becomes
 * ยี่สิบเอ็ดบาทห้าสิบสตางค์. The single static method formats the magnitude to two decimals, reads
 * the whole part digit by digit with place words, reads the two stang digits the same way, and
 * prefixes ลบ when the amount is negative.
 */
using System;

namespace Syrono.RDL
{
    public class Formating
    {
        public static string ThaiBahtText(decimal amount)
        {
            var BahtText = "";
            var strAmount = "";
            var strCh = "";

            // The format always gives two digits after the point, so the split below yields the
            // baht part and a two-character stang part.
            strAmount = Math.Abs(amount).ToString("####.00");

            // Indexed by digit value; the place-word array is indexed by position within a
            // six-digit group, and its index 6 is the million word.
            var strNumber = new string[] { "ศูนย์", "หนึ่ง", "สอง", "สาม", "สี่", "ห้า", "หก", "เจ็ด", "แปด", "เก้า", "สิบ" };
            var strPosition = new string[] { "", "สิบ", "ร้อย", "พัน", "หมื่น", "แสน", "ล้าน" };
            // Baht, Stang

            var strAmt = strAmount.Split(new char[] { '.' });
            var Baht = strAmt[0];
            var Stang = strAmt[1];
            if (Convert.ToDouble(strAmount) == 0)
                BahtText = "ศูนย์บาทถ้วน";
            else
            {
                // BAHT
                for (int i = 0; i < Baht.Length; i++)
                {
                    strCh = Baht.Substring(i, 1);
                    // Digits are read in groups of six from the right, and each group but the
                    // last ends with ล้าน (million): 21000000 reads ยี่สิบเอ็ดล้าน.
                    int position = (Baht.Length - i - 1) % 6;
                    if (strCh != "0")
                    {
                        // A final 1 after other digits reads เอ็ด, a 2 in the tens reads ยี่, and
                        // a 1 in the tens adds no digit word, so 10 reads สิบ and 11 reads
                        // สิบเอ็ด.
                        if (position == 0 && strCh == "1" && i > 0)
                            BahtText += "เอ็ด";
                        else if (position == 1 && strCh == "2")
                            BahtText += "ยี่";
                        else if (position == 1 && strCh == "1")
                            BahtText = BahtText ?? (BahtText = "");
                        else
                            BahtText += strNumber[Convert.ToInt32(strCh)];
                        // The place word comes from the digit's distance from the right of its
                        // group: 125 reads หนึ่งร้อยยี่สิบห้า.
                        BahtText += strPosition[position];
                    }
                    // This also runs for zero digits, so 1000000 reads หนึ่งล้าน.
                    if (position == 0 && i < Baht.Length - 1)
                        BahtText += strPosition[6];
                }
                BahtText += "บาท";
                // STANG
                if (Stang == "00")
                    BahtText += "ถ้วน";
                else
                {
                    for (int j = 0; j < Stang.Length; j++)
                    {
                        strCh = Stang.Substring(j, 1);
                        if (strCh != "0")
                        {
                            // The stang digits follow the same rules, so 21 reads ยี่สิบเอ็ด but
                            // 01 reads หนึ่ง, because its first digit is 0.
                            if (j == Stang.Length - 1 && strCh == "1" && Stang[0] != '0')
                                BahtText += "เอ็ด";
                            else if (j == Stang.Length - 2 && strCh == "2")
                                BahtText += "ยี่";
                            else if (j == Stang.Length - 2 && strCh == "1")
                                BahtText = BahtText ?? (BahtText = "");
                            else
                                BahtText += strNumber[Convert.ToInt32(strCh)];
                            // The first stang digit takes สิบ, and the second takes no place word.
                            BahtText += strPosition[Stang.Length - j - 1];
                        }
                    }
                    BahtText += "สตางค์";
                }
            }
            // A negative amount, such as a refund, is read as its size after ลบ (minus).
            if (amount < 0)
                BahtText = "ลบ" + BahtText;
            return BahtText;
        }
    }
}
