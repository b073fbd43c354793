<%@ Page Language="C#" AutoEventWireup="false" Inherits="WebDataSamples.WebForm3" %>
<html>
<head><title>WebForm3</title></head>
<body>
  <form id="Form1" method="post" runat="server">
    ShipperID <asp:TextBox id="TextBox1" runat="server" />
    <asp:Button id="Button1" runat="server" /><br />
    CompanyName <asp:TextBox id="TextBox2" runat="server" /><br />
    Phone <asp:TextBox id="TextBox3" runat="server" /><br />
    <asp:Button id="Button2" runat="server" />
    <asp:Button id="Button3" runat="server" />
    <asp:Button id="Button4" runat="server" />
    <asp:Button id="Button5" runat="server" /><br />
    <asp:DataGrid id="DataGrid1" runat="server" />
  </form>
</body>
</html>
