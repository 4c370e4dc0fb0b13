<%@ WebService Language="VB" Class="OrderService.WSvcApp" %>
