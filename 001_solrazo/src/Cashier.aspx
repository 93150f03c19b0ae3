<%@ Page Language="C#" %>
<% if ((string)Session["cat"] != "Cashier") Response.Redirect("WebForm1.aspx"); %>
<html>
<head><title>Cashier</title></head>
<body>
<h1>Cashier page</h1>
</body>
</html>
