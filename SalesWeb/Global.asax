<%@ Application Language="C#" Inherits="SaleOrder.Global_asax" %>
