<%@ Page Language="C#" AutoEventWireup="false" Inherits="vallavex.updateaccount" %>
<html>
<head><title>Update Account</title></head>
<body>
<form id="Form1" method="post" runat="server">
<asp:Label id="Label1" runat="server">Update Account</asp:Label><br>
<asp:Label id="Label2" runat="server">Account No</asp:Label> <asp:TextBox id="txtacno" runat="server" /> <asp:Button id="btnser" runat="server" Text="Search" /><br>
<asp:Label id="Label3" runat="server">Account Name</asp:Label> <asp:TextBox id="txtaname" runat="server" /><br>
<asp:Label id="Label4" runat="server">User Name</asp:Label> <asp:TextBox id="txtuname" runat="server" /><br>
<asp:Label id="Label5" runat="server">Password</asp:Label> <asp:TextBox id="txtpwd" runat="server" /><br>
<asp:Label id="Label6" runat="server">Confirm Password</asp:Label> <asp:TextBox id="txtcpwd" runat="server" /><br>
<asp:Label id="Label7" runat="server">Account Type</asp:Label>
<asp:DropDownList id="ddlatype" runat="server">
<asp:ListItem>Savings</asp:ListItem>
<asp:ListItem>Current</asp:ListItem>
</asp:DropDownList><br>
<asp:Label id="Label8" runat="server">Opening Date</asp:Label> <asp:TextBox id="txtaod" runat="server" /><br>
<asp:Label id="Label9" runat="server">Opening Balance</asp:Label> <asp:TextBox id="txtobal" runat="server" /><br>
<asp:Label id="Label10" runat="server">Search by account number, change the fields, then Submit</asp:Label><br>
<asp:Button id="btnsub" runat="server" Text="Submit" /> <asp:Button id="btncan" runat="server" Text="Cancel" /><br>
<asp:Label id="Label11" runat="server" /> <asp:Label id="lblmsg" runat="server" />
</form>
</body>
</html>
