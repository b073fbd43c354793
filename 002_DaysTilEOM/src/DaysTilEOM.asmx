<%@ WebService Language="vb" Codebehind="DaysTilEOM.vb" Class="DaysTilEOM.DaysTilEOM" %>
