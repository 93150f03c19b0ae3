<%@ Page Language="C#" AutoEventWireup="false" Inherits="solrazo.WebForm1" %>
<html>
<head><title>Login</title></head>
<body>
<form id="Form1" method="post" runat="server">
<asp:Label id="Label1" runat="server">Login</asp:Label><br>
<asp:Label id="Label2" runat="server">User Id</asp:Label> <asp:TextBox id="txtuid" runat="server" /><br>
<asp:Label id="Label3" runat="server">Password</asp:Label> <asp:TextBox id="txtpwd" runat="server" TextMode="Password" /><br>
<asp:Label id="Label4" runat="server">Category</asp:Label>
<asp:DropDownList id="ddlcat" runat="server">
<asp:ListItem>Manager</asp:ListItem>
<asp:ListItem>Cashier</asp:ListItem>
<asp:ListItem>Customer</asp:ListItem>
</asp:DropDownList><br>
<asp:Button id="btnlog" runat="server" Text="Login" /> <asp:Button id="btncan" runat="server" Text="Cancel" /><br>
<asp:Label id="Label5" runat="server" />
</form>
</body>
</html>
