<%@ Page Language="C#" AutoEventWireup="false" MasterPageFile="~/Site.Master" Inherits="SeldeLin.MainMenu" Title="Main menu" %>

<asp:Content ID="MainBody" ContentPlaceHolderID="MainContent" runat="server">
    <p>
        <asp:LinkButton ID="btnLogOn" runat="server" Text="Log off" />
    </p>
    <h2><asp:Label ID="lblSaleName" runat="server" /></h2>
    <ul>
        <li><asp:LinkButton ID="btnQuotation" runat="server" Text="Quotation" /></li>
        <li><asp:LinkButton ID="btnSOMain" runat="server" Text="Sale Order" /></li>
        <li><asp:LinkButton ID="btnSOBooking" runat="server" Text="Booking" PostBackUrl="Machine.aspx" /></li>
        <li><asp:LinkButton ID="btnSOReport" runat="server" Text="Sale Order Report" /></li>
    </ul>
</asp:Content>
