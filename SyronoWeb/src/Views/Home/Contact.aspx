<%@ Page Language="C#" Inherits="System.Web.Mvc.ViewPage" %>
<!DOCTYPE html>
<html>
<head><title>Contact</title></head>
<body>
<h2>Contact</h2>
<p><%: ViewData["Message"] %></p>
</body>
</html>
