<%@ Page Language="C#" Inherits="System.Web.Mvc.ViewPage" %>
<%@ Import Namespace="System.Web.Mvc" %>
<%@ Import Namespace="System.Web.Mvc.Html" %>
<!DOCTYPE html>
<html>
<head><title>Seat reservation</title></head>
<body>
<h1>Seat reservation</h1>
<form id="f">
Order <input name="mSONo" /> Date <input name="mDate" placeholder="d/m/yyyy" />
Program <%= Html.DropDownList("mPdt", (SelectList)ViewData["ddlProduct"]) %>
Agency <%= Html.DropDownList("mAP_Agency", (SelectList)ViewData["ddlAP"]) %><br />
Seats <input name="mSeat" placeholder="seat|product,..." /> Seats to cancel <input name="mSeatCancel" /><br />
Guide <input name="mGuideName" /> TL <input name="mTL" /> Remark <input name="mRemark" /><br />
VIP <input name="mCountVIP" size="3" /> Deluxe <input name="mCountDeluxe" size="3" />
chosen VIP <input name="mCountVIPSelect" size="3" /> Deluxe <input name="mCountDeluxeSelect" size="3" />
cancelled VIP <input name="mCountVIPCancel" size="3" /> Deluxe <input name="mCountDeluxeCancel" size="3" />
</form>
<button onclick="go('LoadSeat?TCode=' + v('mDate') + ',' + v('mPdt'))">Seats taken</button>
<button onclick="go('LoadContract?TData=' + v('mDate') + ',' + v('mPdt') + ',' + v('mAP_Agency'))">Contract</button>
<button onclick="go('ChkSeatAva')">Check seats</button>
<button onclick="go('Index2')">Keep order</button>
<button onclick="go('InsertSeat')">Book</button>
<button onclick="go('CancelAllSeat')">Cancel order</button>
<button onclick="go('GetServerTime')">Server time</button>
<button onclick="go('PostExample?count=1')">Post example</button>
<pre id="out"></pre>
<script>
function v(n) { return encodeURIComponent(document.forms.f[n].value); }
function go(action) {
    fetch('<%= Url.Content("~/Reservation/") %>' + action, { method: 'POST', body: new URLSearchParams(new FormData(document.forms.f)) })
        .then(function (r) { return r.text(); })
        .then(function (t) { document.getElementById('out').textContent = t; });
}
</script>
</body>
</html>
