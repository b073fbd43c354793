<%@ Application Codebehind="Global.asax.vb" Inherits="OrderIDService.Global" %>
