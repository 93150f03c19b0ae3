<%@ Page Language="C#" %>
<% if ((string)Session["cat"] != "customer") Response.Redirect("WebForm1.aspx"); %>
<html>
<head><title>customer</title></head>
<body>
<h1>customer page</h1>
</body>
</html>
