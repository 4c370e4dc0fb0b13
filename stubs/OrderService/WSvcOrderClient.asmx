<%@ WebService Language="VB" Class="OrderService.WSvcOrderClient" %>
