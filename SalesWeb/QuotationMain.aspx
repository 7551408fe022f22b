<%@ Page Language="C#" AutoEventWireup="false" MasterPageFile="~/Site.Master" Inherits="SeldeLin.QuotationMain" Title="Quotation" %>
<%@ Register Assembly="BasicFrame.WebControls.BDPLite" Namespace="BasicFrame.WebControls" TagPrefix="BDP" %>

<asp:Content ID="MainBody" ContentPlaceHolderID="MainContent" runat="server">
    <p>
        <asp:LinkButton ID="btnLogOn" runat="server" Text="Log off" /> |
        <asp:LinkButton ID="btnMainMenu" runat="server" Text="Main menu" />
    </p>
    <h2><asp:Label ID="lblSaleOrderMain" runat="server" Text="Quotation" /></h2>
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
                <asp:Button ID="btnAdd" runat="server" Text="New quotation" />
            </td>
        </tr>
    </table>

    <asp:GridView ID="GridSOMain" runat="server" AutoGenerateColumns="false" CellPadding="3"
        EmptyDataText="No quotations." AlternatingRowStyle-BackColor="#F0F0F0">
        <Columns>
            <asp:TemplateField HeaderText="Quotation No.">
                <ItemTemplate><asp:HyperLink ID="lblTQuoNo" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Date">
                <ItemTemplate><asp:Label ID="lblTQuoDate" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Customer code">
                <ItemTemplate><asp:Label ID="lblTQuoTARNCode" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Customer name">
                <ItemTemplate><asp:Label ID="lblTQuoCustomerName" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Grand total" ItemStyle-HorizontalAlign="Right">
                <ItemTemplate><asp:Label ID="lblTQuoGrandTotal" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Delivery date">
                <ItemTemplate><asp:Label ID="lblTQuoDeliveryDate" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Sales">
                <ItemTemplate><asp:Label ID="lblTQuoTEmpCode" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Status">
                <ItemTemplate>
                    <asp:Label ID="lblStatus" runat="server" />
                    <asp:Label ID="lblTQuoCancelStatus" runat="server" Visible="false" />
                    <asp:Label ID="lblTQuoApproveStatus" runat="server" Visible="false" />
                    <asp:Label ID="lblTQuoConfirmStatus" runat="server" Visible="false" />
                </ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Description">
                <ItemTemplate><asp:Label ID="TQuoDescription" runat="server" /></ItemTemplate>
            </asp:TemplateField>
        </Columns>
    </asp:GridView>
</asp:Content>
