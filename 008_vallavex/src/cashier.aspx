<%@ Page Language="C#" %>
<% if ((string)Session["cat"] != "cashier") Response.Redirect("WebForm1.aspx"); %>
<html>
<head><title>cashier</title></head>
<body>
<h1>cashier page</h1>
</body>
</html>
