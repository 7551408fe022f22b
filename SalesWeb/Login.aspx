<%@ Page Language="C#" AutoEventWireup="false" MasterPageFile="~/Site.Master" Inherits="SeldeLin.Login" Title="Log in" %>

<asp:Content ID="MainBody" ContentPlaceHolderID="MainContent" runat="server">
    <asp:Login ID="LoginUser" runat="server" />
    <p><asp:HyperLink ID="RegisterHyperLink" runat="server" Text="Register" /> if you don't have an account.</p>
</asp:Content>
