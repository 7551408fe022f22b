// Stand-in for the BasicFrame BDPLite date picker, an outside web control that can't be had
// here: a text box that holds one date, written and read in the current culture's short date.
using System;
using System.Web.UI.WebControls;

namespace BasicFrame.WebControls
{
    public class BDPLite : TextBox
    {
        /// <summary>The date shown; setting it writes the text box.</summary>
        public DateTime SelectedDate
        {
            get { return (DateTime)(SelectedValue ?? DateTime.MinValue); }
            set { Text = value.ToShortDateString(); }
        }

        /// <summary>The date entered, or null when the box holds no date.</summary>
        public object SelectedValue
        {
            get { return DateTime.TryParse(Text, out var date) ? (object)date : null; }
            set { Text = value == null || value is DBNull ? "" : Convert.ToDateTime(value).ToShortDateString(); }
        }
    }
}
