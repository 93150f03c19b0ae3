<%@ Page Language="C#" %>
<html>
<head><title>Customer</title></head>
<body>
<h1>Customer page</h1>
</body>
</html>
