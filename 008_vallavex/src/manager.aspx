<%@ Page Language="C#" AutoEventWireup="false" Inherits="vallavex.manager" %>
<html>
<head><title>Manager</title></head>
<body>
<form id="Form1" method="post" runat="server">
<asp:Label id="Label1" runat="server">Manager</asp:Label><br>
<asp:Label id="Label2" runat="server">Accounts</asp:Label><br>
<asp:Button id="btnnew" runat="server" Text="New Account" /><br>
<asp:Button id="btnupd" runat="server" Text="Update Account" /><br>
<asp:Button id="btnclose" runat="server" Text="Close Account" /><br>
<asp:Label id="Label3" runat="server">Choose what to do</asp:Label>
</form>
</body>
</html>
