// Stand-in for the Crystal Reports web viewer, a report renderer that can't be had here: a plain
// web control that shows no report; the page that holds it has none to show.
using System.Web.UI.WebControls;

namespace CrystalDecisions.Web
{
    public class CrystalReportViewer : WebControl
    {
    }
}
