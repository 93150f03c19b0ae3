<%@ Page Language="C#" AutoEventWireup="false" Inherits="taldetra.WebForm1" %>
<html>
<head><title>Open Account</title></head>
<body>
<form id="Form1" method="post" runat="server">
<asp:HyperLink id="HyperLink1" runat="server" NavigateUrl="WebForm1.aspx">Open Account</asp:HyperLink>
<asp:HyperLink id="HyperLink2" runat="server" NavigateUrl="trans.aspx">Deposit</asp:HyperLink>
<asp:HyperLink id="HyperLink3" runat="server" NavigateUrl="trans.aspx">Withdraw</asp:HyperLink>
<asp:HyperLink id="HyperLink4" runat="server" NavigateUrl="WebForm1.aspx">Home</asp:HyperLink><br>
<asp:Label id="Label1" runat="server">Open Account</asp:Label><br>
<asp:Label id="Label2" runat="server">Account No</asp:Label> <asp:TextBox id="txtno" runat="server" /><br>
<asp:Label id="Label4" runat="server">First Name</asp:Label> <asp:TextBox id="txtnf" runat="server" /><br>
<asp:Label id="Label5" runat="server">Last Name</asp:Label> <asp:TextBox id="txtlf" runat="server" /><br>
<asp:Label id="Label6" runat="server">Address</asp:Label> <asp:TextBox id="txtad" runat="server" /><br>
<asp:Label id="Label7" runat="server">Balance</asp:Label> <asp:TextBox id="txtba" runat="server" /><br>
<asp:Label id="Label8" runat="server">Date</asp:Label> <asp:TextBox id="txtdp" runat="server" /><br>
<asp:Button id="btnsav" runat="server" Text="Save" /> <asp:Button id="btncan" runat="server" Text="Cancel" /><br>
<asp:Label id="Label3" runat="server">Message:</asp:Label> <asp:Label id="message" runat="server" />
</form>
</body>
</html>
