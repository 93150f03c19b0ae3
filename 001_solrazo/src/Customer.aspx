<%@ Page Language="C#" %>
<% if ((string)Session["cat"] != "Customer") Response.Redirect("WebForm1.aspx"); %>
<html>
<head><title>Customer</title></head>
<body>
<h1>Customer page</h1>
</body>
</html>
