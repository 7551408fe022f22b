<%@ Page Language="C#" AutoEventWireup="false" MasterPageFile="~/Site.Master" Inherits="SeldeLin.ChangePassword" Title="Change password" %>

<%-- Mono's ChangePassword control neither goes to a SuccessPageUrl nor to a CancelDestinationPageUrl
     (its Cancel button goes to ContinueDestinationPageUrl): its success view links on instead. --%>
<asp:Content ID="MainBody" ContentPlaceHolderID="MainContent" runat="server">
    <asp:ChangePassword ID="ChangeUserPassword" runat="server">
        <SuccessTemplate>
            <asp:HyperLink ID="SuccessLink" runat="server" NavigateUrl="~/ChangePasswordSuccess.aspx" Text="Continue" />
        </SuccessTemplate>
    </asp:ChangePassword>
</asp:Content>
