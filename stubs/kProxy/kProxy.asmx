<%@ WebService Language="VB" Class="StandIn.kProxy" %>
