<%@ Page Language="C#" AutoEventWireup="false" Inherits="taldetra.trans" %>
<html>
<head><title>Deposit / Withdraw</title></head>
<body>
<form id="Form1" method="post" runat="server">
<asp:HyperLink id="HyperLink1" runat="server" NavigateUrl="WebForm1.aspx">Open Account</asp:HyperLink>
<asp:HyperLink id="HyperLink2" runat="server" NavigateUrl="trans.aspx">Deposit</asp:HyperLink>
<asp:HyperLink id="HyperLink3" runat="server" NavigateUrl="trans.aspx">Withdraw</asp:HyperLink>
<asp:HyperLink id="HyperLink4" runat="server" NavigateUrl="WebForm1.aspx">Home</asp:HyperLink><br>
<asp:Label id="Label1" runat="server">Deposit / Withdraw</asp:Label><br>
<asp:Label id="Label2" runat="server">Account No</asp:Label> <asp:TextBox id="txtno" runat="server" /><br>
<asp:Label id="Label3" runat="server">Type</asp:Label>
<asp:DropDownList id="ddltyp" runat="server">
<asp:ListItem Value="1">Deposit</asp:ListItem>
<asp:ListItem Value="2">Withdraw</asp:ListItem>
</asp:DropDownList><br>
<asp:Label id="Label5" runat="server">Amount</asp:Label> <asp:TextBox id="txtam" runat="server" /><br>
<asp:Button id="btnok" runat="server" Text="OK" /> <asp:Button id="btncan" runat="server" Text="Cancel" /><br>
<asp:Label id="Label4" runat="server">Message:</asp:Label> <asp:Label id="message" runat="server" />
</form>
</body>
</html>
