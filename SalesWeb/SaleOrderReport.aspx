<%@ Page Language="C#" AutoEventWireup="false" MasterPageFile="~/Site.Master" Inherits="SeldeLin.SaleOrderReport" Title="Sale Order Report" %>
<%@ Register Assembly="BasicFrame.WebControls.BDPLite" Namespace="BasicFrame.WebControls" TagPrefix="BDP" %>

<asp:Content ID="MainBody" ContentPlaceHolderID="MainContent" runat="server">
    <p>
        <asp:LinkButton ID="btnLogOn" runat="server" Text="Log off" /> |
        <asp:LinkButton ID="btnMainMenu" runat="server" Text="Main menu" />
    </p>
    <h2><asp:Label ID="lblSaleOrderMain" runat="server" Text="Sale Order Report" /></h2>
    <table>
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
            <td><asp:Label ID="lblSale0" runat="server" Text="Total quantity" AssociatedControlID="txtTotalBill" /></td>
            <td><asp:TextBox ID="txtTotalBill" runat="server" ReadOnly="true" /></td>
        </tr>
        <tr>
            <td><asp:Label ID="lblSale1" runat="server" Text="Total sales (excl. VAT)" AssociatedControlID="txtTotalSale" /></td>
            <td><asp:TextBox ID="txtTotalSale" runat="server" ReadOnly="true" /></td>
        </tr>
        <tr>
            <td>Product</td>
            <td>
                <asp:DropDownList ID="DLPdt" runat="server">
                    <asp:ListItem Value="0" Text="Code starts with" />
                    <asp:ListItem Value="1" Text="Name contains" />
                    <asp:ListItem Value="2" Text="Name equals" />
                    <asp:ListItem Value="3" Text="Name not equal to" />
                </asp:DropDownList>
                <asp:DropDownList ID="DLProduct" runat="server" Visible="false" />
                <asp:TextBox ID="txtPdtCode" runat="server" />
            </td>
        </tr>
        <tr>
            <td>Product group</td>
            <td><asp:TextBox ID="txtTPS2Code" runat="server" /></td>
        </tr>
        <tr>
            <td>Sort by</td>
            <td>
                <asp:DropDownList ID="DLSORT" runat="server">
                    <asp:ListItem Value="0" Text="Date, SO No." />
                    <asp:ListItem Value="1" Text="Product code, date, SO No." />
                    <asp:ListItem Value="2" Text="Product group, product code, SO No." />
                    <asp:ListItem Value="3" Text="Customer, date, SO No." />
                </asp:DropDownList>
            </td>
        </tr>
        <tr>
            <td></td>
            <td><asp:Button ID="btnSearch" runat="server" Text="Search" /></td>
        </tr>
    </table>

    <asp:GridView ID="GridSOMain" runat="server" AutoGenerateColumns="false" CellPadding="3"
        EmptyDataText="No approved sale orders." AlternatingRowStyle-BackColor="#F0F0F0">
        <Columns>
            <asp:TemplateField HeaderText="SO No.">
                <ItemTemplate><asp:HyperLink ID="lblTSODNo" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Date">
                <ItemTemplate><asp:Label ID="lblTSODDate" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Customer">
                <ItemTemplate><asp:Label ID="lblTSODTARNCode" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Product code">
                <ItemTemplate><asp:Label ID="lblTSOBTPOSCode" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Product group">
                <ItemTemplate><asp:Label ID="lblTPdtTPS2Code" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Product name">
                <ItemTemplate><asp:Label ID="lblTSOBPOSName" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Quantity" ItemStyle-HorizontalAlign="Right">
                <ItemTemplate><asp:Label ID="lblTSOBQuantity" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Unit">
                <ItemTemplate><asp:Label ID="lblTSOBTUntCode" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="VAT type" ItemStyle-HorizontalAlign="Right">
                <ItemTemplate><asp:Label ID="lblTSODVATType" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="VAT rate" ItemStyle-HorizontalAlign="Right">
                <ItemTemplate><asp:Label ID="lblTSODVATRate" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Net amount (excl. VAT)" ItemStyle-HorizontalAlign="Right">
                <ItemTemplate><asp:Label ID="lblTSOBNetAmount" runat="server" /></ItemTemplate>
            </asp:TemplateField>
            <asp:TemplateField HeaderText="Sales">
                <ItemTemplate><asp:Label ID="lblTSODTEmpCode" runat="server" /></ItemTemplate>
            </asp:TemplateField>
        </Columns>
    </asp:GridView>
</asp:Content>
