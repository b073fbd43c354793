<%@ WebService Language="vb" Codebehind="OrderIDService.asmx.vb" Class="OrderIDService.OrderIDService" %>
