<%@ WebService Language="VB" Class="StandIn.DTService" %>
