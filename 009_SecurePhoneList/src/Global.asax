<%@ Application Inherits="SecurePhoneList.Global" %>
