<%@ WebService Language="vb" Codebehind="DaysTilEomService.vb" Class="DaysTilEOM.DaysTilEomService" %>
