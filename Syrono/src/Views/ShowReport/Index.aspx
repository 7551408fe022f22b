<%@ Page Language="C#" Inherits="System.Web.Mvc.ViewPage" %>
<!DOCTYPE html>
<html>
<head><title>Ticket report</title></head>
<body>
<h1>Ticket report</h1>
<form action="<%= Url.Content("~/ShowReport/showReport") %>">
Order <input name="SONo" /> <button>PDF</button>
</form>
</body>
</html>
