<%@ Page Language="C#" AutoEventWireup="false" MasterPageFile="~/Site.Master" Inherits="SaleOrder.SaleOrderMain" Title="Sale Order" %>
<%@ Register Assembly="BasicFrame.WebControls.BDPLite" Namespace="BasicFrame.WebControls" TagPrefix="BDP" %>

<asp:Content ID="MainBody" ContentPlaceHolderID="MainContent" runat="server">
    <p>
        <asp:LinkButton ID="btnLogOn" runat="server" Text="Log off" /> |
        <asp:LinkButton ID="btnMainMenu" runat="server" Text="Main menu" />
    </p>
    <h2><asp:Label ID="lblSaleOrderMain" runat="server" Text="Sale Order" /></h2>
    <table>
        <tr>
            <td><asp:Label ID="Label4" runat="server" Text="Status" AssociatedControlID="DLAR" /></td>
            <td>
                <asp:DropDownList ID="DLAR" runat="server">
                    <asp:ListItem Value="0" Text="All" />
                    <asp:ListItem Value="1" Text="New (not approved)" />
                    <asp:ListItem Value="2" Text="Checked" />
                    <asp:ListItem Value="3" Text="Approved" />
                    <asp:ListItem Value="4" Text="Cancel" />
                </asp:DropDownList>
            </td>
        </tr>
        <tr>
            <td><asp:Label ID="lblDateStart" runat="server" Text="From date" /></td>
            <td><BDP:BDPLite ID="txtDateStart" runat="server" /></td>
        </tr>
        <tr>
            <td><asp:Label ID="lblDateEnd" runat="server" Text="To date" /></td>
            <td><BDP:BDPLite ID="txtDateEnd" runat="server" /></td>
        </tr>
        <tr>
            <td><asp:Label ID="lblSale" runat="server" Text="Sales" AssociatedControlID="txtSale" /></td>
            <td><asp:TextBox ID="txtSale" runat="server" /></td>
        </tr>
        <tr>
            <td></td>
            <td>
                <asp:Button ID="btnSearch" runat="server" Text="Search" />
                <asp:Button ID="btnAdd" runat="server" Text="New sale order" />
            </td>
        </tr>
    </table>

    <asp:GridView ID="GridSOMain" runat="server" AutoGenerateColumns="false" CellPadding="3"
        EmptyDataText="No sale orders." AlternatingRowStyle-BackColor="#F0F0F0">
        <Columns>
            <asp:TemplateField HeaderText="SO No.">
                <ItemTemplate><asp:HyperLink ID="lblTSODNo" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Date">
                <ItemTemplate><asp:Label ID="lblTSODDate" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Customer code">
                <ItemTemplate><asp:Label ID="lblTSODTARNCode" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Customer name">
                <ItemTemplate><asp:Label ID="lblTSODCustomerName" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Amount" ItemStyle-HorizontalAlign="Right">
                <ItemTemplate><asp:Label ID="lblTSODTaxBase" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Delivery date">
                <ItemTemplate><asp:Label ID="lblTSODDeliveryDate" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Sales">
                <ItemTemplate><asp:Label ID="lblTSODTEmpCode" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Status">
                <ItemTemplate>
                    <asp:Label ID="lblStatus" runat="server" />
                    <asp:Label ID="lblTSODCancelStatus" runat="server" Visible="false" />
                    <asp:Label ID="lblTSODApproveStatus" runat="server" Visible="false" />
                    <asp:Label ID="lblTSODConfirmStatus" runat="server" Visible="false" />
                </ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Description">
                <ItemTemplate><asp:Label ID="TSODDescription" runat="server" /></ItemTemplate>
            </asp:TemplateField>
        </Columns>
    </asp:GridView>
</asp:Content>
