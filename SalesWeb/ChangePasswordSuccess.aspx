<%@ Page Language="C#" AutoEventWireup="false" MasterPageFile="~/Site.Master" Inherits="SeldeLin.ChangePasswordSuccess" Title="Change password" %>

<asp:Content ID="MainBody" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Change password</h2>
    <p>Your password has been changed successfully.</p>
</asp:Content>
