<%@ Page Language="C#" AutoEventWireup="false" Inherits="WebPageSamples.Login" %>
<html>
<head><title>Log In</title></head>
<body>
  <form id="Form1" method="post" runat="server">
    Member ID <asp:TextBox id="MemberID" runat="server" /><br />
    Password <asp:TextBox id="Password" TextMode="Password" runat="server" /><br />
    <asp:Button id="LogIn" Text="Log In" runat="server" />
  </form>
</body>
</html>
