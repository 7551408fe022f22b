<%@ Application Language="C#" Inherits="Syrono.Web.WebApiApplication" %>
