<%@ Page Language="C#" AutoEventWireup="false" Inherits="WebPageSamples.ASPNETMenu" %>
<html>
<head><title>Members Menu</title></head>
<body>
  <h1>Members Menu</h1>
  <p>Welcome, member. You are logged in.</p>
</body>
</html>
