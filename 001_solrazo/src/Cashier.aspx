<%@ Page Language="C#" %>
<html>
<head><title>Cashier</title></head>
<body>
<h1>Cashier page</h1>
</body>
</html>
