<%@ Page Language="C#" %>
<html>
<head><title>customer</title></head>
<body>
<h1>customer page</h1>
</body>
</html>
