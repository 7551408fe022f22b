<%@ Page Language="C#" Inherits="System.Web.Mvc.ViewPage" %>
<!DOCTYPE html>
<html>
<head><title>Reservations</title></head>
<body>
<h1>Reservations</h1>
<table id="list" border="1"></table>
<script>
fetch('<%= Url.Content("~/ReservationList/RList") %>', { method: 'POST' })
    .then(function (r) { return r.json(); })
    .then(function (d) {
        var rows = d.Records || [{ Message: d.Message }];
        var html = '<tr><th>' + Object.keys(rows[0] || {}).join('</th><th>') + '</th></tr>';
        rows.forEach(function (r) { html += '<tr><td>' + Object.values(r).join('</td><td>') + '</td></tr>'; });
        document.getElementById('list').innerHTML = html;
    });
</script>
</body>
</html>
