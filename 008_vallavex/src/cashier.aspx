<%@ Page Language="C#" %>
<html>
<head><title>cashier</title></head>
<body>
<h1>cashier page</h1>
</body>
</html>
