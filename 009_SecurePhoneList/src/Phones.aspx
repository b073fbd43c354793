<%@ Page Language="C#" AutoEventWireup="false" Inherits="SecurePhoneList.Phones" %>
<html>
<head><title>Phones</title></head>
<body>
  <form id="Form1" method="post" runat="server">
    <asp:DataGrid id="DataGrid1" runat="server" />
  </form>
</body>
</html>
