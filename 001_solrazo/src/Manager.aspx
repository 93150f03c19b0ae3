<%@ Page Language="C#" AutoEventWireup="false" Inherits="solrazo.Manager" %>
<html>
<head><title>Manager</title></head>
<body>
<form id="Form1" method="post" runat="server">
<asp:Label id="Label1" runat="server">Manager</asp:Label><br>
<asp:Button id="btnca" runat="server" Text="Create account" /><br>
<asp:Button id="btnua" runat="server" Text="Update account" /><br>
<asp:Button id="btnde" runat="server" Text="Delete account" />
</form>
</body>
</html>
