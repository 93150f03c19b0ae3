<%@ Page Language="C#" AutoEventWireup="false" Inherits="vallavex.closeaccount" %>
<html>
<head><title>Close Account</title></head>
<body>
<form id="Form1" method="post" runat="server">
<asp:Label id="Label1" runat="server">Close Account</asp:Label><br>
<asp:Label id="Label2" runat="server">Account No</asp:Label> <asp:TextBox id="txtacno" runat="server" /><br>
<asp:Label id="Label3" runat="server">Password</asp:Label> <asp:TextBox id="txtpwd" runat="server" TextMode="Password" /><br>
<asp:Button id="btnsub" runat="server" Text="Submit" /> <asp:Button id="btncan" runat="server" Text="Cancel" /><br>
<asp:Label id="Label4" runat="server" /> <asp:Label id="Label5" runat="server" /> <asp:Label id="lblmgs" runat="server" />
<asp:Label id="lblmsg" runat="server" />
</form>
</body>
</html>
