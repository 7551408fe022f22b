/*
 * Carries a reservation post with every field as a string, so dates, counts and seat lists arrive
 * as text and are parsed by whatever reads the model.
 */
namespace Syrono.Reservation.Seat.Models
{
    // What the reservation page posts (bound by name); seats are "seat|product,seat|product".
    public class SeatModel
    {
        public string mSONo { get; set; }
        public string mDate { get; set; }
        public string mPdt { get; set; }
        public string mSeat { get; set; }
        public string mSeatCancel { get; set; }
        public string mGuideName { get; set; }
        public string mTL { get; set; }
        public string mRemark { get; set; }
        public string mAP_Agency { get; set; }
        /// <summary>
        /// The VIP and Deluxe counts come in three sets, plain, Select and Cancel, each held as
        /// text.
        /// </summary>
        public string mCountVIP { get; set; }
        public string mCountDeluxe { get; set; }
        public string mCountVIPSelect { get; set; }
        public string mCountDeluxeSelect { get; set; }
        public string mCountVIPCancel { get; set; }
        public string mCountDeluxeCancel { get; set; }
    }
}
