<%@ Application Codebehind="Global.asax.vb" Inherits="DaysTilEOM.Global" %>
