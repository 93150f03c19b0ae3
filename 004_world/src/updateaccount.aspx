<%@ Page Language="C#" AutoEventWireup="false" Inherits="world.updateaccount" %>
<html>
<head><title>Update Account</title></head>
<body>
<form id="Form1" method="post" runat="server">
<asp:Label id="Label1" runat="server">Update Account</asp:Label><br>
<asp:Label id="Label2" runat="server">Account No</asp:Label> <asp:TextBox id="txtacno" runat="server" /> <asp:Button id="btnsrc" runat="server" Text="Search" /><br>
<asp:Label id="Label3" runat="server">Name</asp:Label> <asp:TextBox id="txtacname" runat="server" /><br>
<asp:Label id="Label4" runat="server">Password</asp:Label> <asp:TextBox id="txtacpwd" runat="server" /><br>
<asp:Label id="Label5" runat="server">Opening Date</asp:Label> <asp:TextBox id="txtacod" runat="server" /><br>
<asp:Label id="Label6" runat="server">Account Type</asp:Label>
<asp:DropDownList id="ddlactype" runat="server">
<asp:ListItem>Savings</asp:ListItem>
<asp:ListItem>Current</asp:ListItem>
</asp:DropDownList><br>
<asp:Label id="Label7" runat="server">Opening Balance</asp:Label> <asp:TextBox id="txtod" runat="server" /><br>
<asp:Button id="btnup" runat="server" Text="Update" /> <asp:Button id="btncan" runat="server" Text="Cancel" /><br>
<asp:Label id="Label8" runat="server" />
</form>
</body>
</html>
