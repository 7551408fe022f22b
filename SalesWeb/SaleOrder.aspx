<%@ Page Language="C#" AutoEventWireup="false" EnableEventValidation="false" MasterPageFile="~/Site.Master" Inherits="SaleOrder.SaleOrder" Title="Sale Order" %>
<%@ Register Assembly="BasicFrame.WebControls.BDPLite" Namespace="BasicFrame.WebControls" TagPrefix="BDP" %>

<asp:Content ID="MainBody" ContentPlaceHolderID="MainContent" runat="server">
    <p>
        <asp:LinkButton ID="btnLogOn" runat="server" Text="Log off" /> |
        <asp:LinkButton ID="btnMainMenu" runat="server" Text="Main menu" /> |
        <asp:LinkButton ID="btnSOMain" runat="server" Text="Sale orders" />
    </p>
    <h2><asp:Label ID="lblSaleOrder" runat="server" Text="Sale Order" /></h2>
    <asp:ScriptManager ID="ScriptManager1" runat="server" />
    <asp:UpdatePanel ID="UpdatePanel1" runat="server">
    <ContentTemplate>

    <asp:Panel ID="pAR" runat="server" Visible="false">
        <h3>Customers</h3>
        Sales <asp:TextBox ID="txtSale" runat="server" Width="80" />
        Search <asp:TextBox ID="txtARSearch" runat="server" />
        <asp:DropDownList ID="DRJOINAR" runat="server">
            <asp:ListItem Text="And" />
            <asp:ListItem Text="Or" />
        </asp:DropDownList>
        <asp:Button ID="btnSearchAR" runat="server" Text="Search" />
        <asp:Button ID="btnCloseAR" runat="server" Text="Close" />
        <asp:GridView ID="GridAR" runat="server" AutoGenerateColumns="false" CellPadding="3" AllowPaging="true" PageSize="10"
            OnPageIndexChanging="ShowPageCommand" EmptyDataText="No customers." AlternatingRowStyle-BackColor="#F0F0F0">
            <Columns>
                <asp:TemplateField HeaderText="Code"><ItemTemplate><asp:Label ID="lblTARNCode" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Name"><ItemTemplate><asp:Label ID="lblTARNName" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Address"><ItemTemplate><asp:Label ID="lblAddress" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Phone"><ItemTemplate><asp:Label ID="lblTel" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Sales"><ItemTemplate><asp:Label ID="lblAR2SaleCode" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Price channel"><ItemTemplate><asp:Label ID="lblPriceChannel" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Discount"><ItemTemplate><asp:Label ID="lblTARNDiscount" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Contact"><ItemTemplate><asp:Label ID="lblTARNContactName" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Credit days"><ItemTemplate><asp:Label ID="lblTARNCreditDay" runat="server" /></ItemTemplate></asp:TemplateField>
            </Columns>
        </asp:GridView>
    </asp:Panel>

    <asp:Panel ID="pPdt" runat="server" Visible="false">
        <h3>Products</h3>
        Search <asp:TextBox ID="txtPdtCode" runat="server" />
        <asp:DropDownList ID="DRJOINPDT" runat="server">
            <asp:ListItem Text="And" />
            <asp:ListItem Text="Or" />
        </asp:DropDownList>
        <asp:Button ID="btnSearchPdt" runat="server" Text="Search" />
        <asp:Button ID="Button3" runat="server" Text="OK" />
        <asp:Button ID="btnPdtClose" runat="server" Text="Close" />
        <asp:GridView ID="GridPdt" runat="server" AutoGenerateColumns="false" CellPadding="3" AllowPaging="true" PageSize="10"
            DataKeyNames="TPLPTPOSCode" OnPageIndexChanging="ShowPageCommandGridPdt" EmptyDataText="No products." AlternatingRowStyle-BackColor="#F0F0F0">
            <Columns>
                <asp:TemplateField HeaderText="Code"><ItemTemplate><asp:Label ID="lblSelect2" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Name"><ItemTemplate><asp:Label ID="lblTPLPName" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Price"><ItemTemplate><asp:Label ID="lblPrice" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Bar code"><ItemTemplate><asp:Label ID="lblTPLPBarCode" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Unit"><ItemTemplate><asp:Label ID="lblTPLPTUntCode" runat="server" /></ItemTemplate></asp:TemplateField>
            </Columns>
        </asp:GridView>
        <h3>Selected</h3>
        <asp:GridView ID="GridPdtSelect" runat="server" AutoGenerateColumns="false" CellPadding="3" AllowPaging="true" PageSize="10"
            OnPageIndexChanging="ShowPageCommandGridPdtSelect" AlternatingRowStyle-BackColor="#F0F0F0">
            <Columns>
                <asp:TemplateField HeaderText="Code"><ItemTemplate><asp:Label ID="lblSelect2" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Name"><ItemTemplate><asp:Label ID="lblTPLPName" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Price"><ItemTemplate><asp:Label ID="lblPrice" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Unit"><ItemTemplate><asp:Label ID="lblUM" runat="server" /></ItemTemplate></asp:TemplateField>
            </Columns>
        </asp:GridView>
    </asp:Panel>

    <asp:Panel ID="panelSO" runat="server">
        <table>
            <tr>
                <td>Customer</td>
                <td><asp:TextBox ID="txtARCode" runat="server" ReadOnly="true" Width="80" />
                    <asp:TextBox ID="txtARName" runat="server" ReadOnly="true" Width="250" />
                    <asp:Button ID="btnAR" runat="server" Text="..." /></td>
                <td>SO No.</td>
                <td><asp:TextBox ID="txtSaleNo" runat="server" ReadOnly="true" />
                    <asp:TextBox ID="txtRunID" runat="server" Visible="false" /></td>
            </tr>
            <tr>
                <td>Address</td>
                <td><asp:TextBox ID="txtAddress" runat="server" Width="350" /></td>
                <td>Date</td>
                <td><asp:TextBox ID="txtSaleDate" runat="server" /></td>
            </tr>
            <tr>
                <td>Credit days</td>
                <td><asp:TextBox ID="txtCredit" runat="server" Width="50" />
                    Discount <asp:TextBox ID="txtgetDisc" runat="server" Width="80" /></td>
                <td>Sales</td>
                <td><asp:TextBox ID="txtContactName" runat="server" ReadOnly="true" /></td>
            </tr>
            <tr>
                <td>Reference</td>
                <td><asp:TextBox ID="txtRefNo" runat="server" /></td>
                <td>Delivery date</td>
                <td><BDP:BDPLite ID="txtDeliveryDate" runat="server" /></td>
            </tr>
            <tr>
                <td><asp:Button ID="btnAddProduct" runat="server" Text="Products..." /></td>
                <td></td>
                <td>Reference date</td>
                <td><BDP:BDPLite ID="txtRefDate" runat="server" /></td>
            </tr>
        </table>

        <asp:GridView ID="GridSO" runat="server" AutoGenerateColumns="false" CellPadding="3" AlternatingRowStyle-BackColor="#F0F0F0">
            <Columns>
                <asp:TemplateField HeaderText="Line"><ItemTemplate><asp:Label ID="lblSelect2" runat="server" Text='<%# Eval("TSOBLn") %>' /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Item"><ItemTemplate><asp:CheckBox ID="lblItemNumber" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Description"><ItemTemplate><asp:TextBox ID="lblDescription" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Qty"><ItemTemplate><asp:TextBox ID="lblQTY" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Unit"><ItemTemplate><asp:Label ID="lblUM" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Pay type">
                    <ItemTemplate><asp:Label ID="lblPayType" runat="server" Visible="false" /><asp:DropDownList ID="lblPayTypeDP" runat="server" /></ItemTemplate>
                </asp:TemplateField>
                <asp:TemplateField HeaderText="Free code">
                    <ItemTemplate><asp:Label ID="lblCode" runat="server" Visible="false" /><asp:DropDownList ID="lblCodeDP" runat="server" /></ItemTemplate>
                </asp:TemplateField>
                <asp:TemplateField HeaderText="Price">
                    <ItemTemplate><asp:TextBox ID="lblPriceShow" runat="server" /><asp:Label ID="lblPriceNotShow" runat="server" Visible="false" /></ItemTemplate>
                </asp:TemplateField>
                <asp:TemplateField HeaderText="Discount"><ItemTemplate><asp:TextBox ID="lblDisc" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Discount amount" ItemStyle-HorizontalAlign="Right"><ItemTemplate><asp:Label ID="lblDiscNumber" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Total" ItemStyle-HorizontalAlign="Right"><ItemTemplate><asp:Label ID="lblTotal" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Welfare">
                    <ItemTemplate><asp:Label ID="TSOBTARWCode" runat="server" Visible="false" /><asp:DropDownList ID="TSOBTARWCodeDP" runat="server" /></ItemTemplate>
                </asp:TemplateField>
                <asp:TemplateField HeaderText="Welfare rate"><ItemTemplate><asp:TextBox ID="TSOBWelfareRate" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Campaign">
                    <ItemTemplate><asp:Label ID="TSOBTRCACode" runat="server" Visible="false" /><asp:DropDownList ID="TSOBTRCACodeDP" runat="server" /></ItemTemplate>
                </asp:TemplateField>
                <asp:TemplateField HeaderText="Stock"><ItemTemplate><asp:CheckBox ID="TSOBStockFlag" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Active"><ItemTemplate><asp:CheckBox ID="TSOBFlag1" runat="server" /></ItemTemplate></asp:TemplateField>
            </Columns>
        </asp:GridView>

        <table>
            <tr>
                <td>Description</td>
                <td><asp:TextBox ID="TextBox8" runat="server" TextMode="MultiLine" Rows="2" Width="300" /></td>
                <td>Sub total</td>
                <td><asp:TextBox ID="TextBox3" runat="server" ReadOnly="true" /></td>
            </tr>
            <tr>
                <td></td>
                <td></td>
                <td>Line discounts</td>
                <td><asp:TextBox ID="TextBox4" runat="server" ReadOnly="true" /></td>
            </tr>
            <tr>
                <td></td>
                <td></td>
                <td>Discount</td>
                <td><asp:TextBox ID="TextBox5" runat="server" AutoPostBack="true" /></td>
            </tr>
            <tr>
                <td></td>
                <td></td>
                <td><asp:DropDownList ID="ddlVATType" runat="server" AutoPostBack="true">
                        <asp:ListItem Value="0" Text="No VAT" />
                        <asp:ListItem Value="1" Text="VAT excluded" />
                        <asp:ListItem Value="2" Text="VAT included" />
                    </asp:DropDownList>
                    <asp:TextBox ID="txtVATRate" runat="server" Width="50" AutoPostBack="true" />%</td>
                <td><asp:TextBox ID="TextBox6" runat="server" ReadOnly="true" /></td>
            </tr>
            <tr>
                <td></td>
                <td></td>
                <td>Grand total</td>
                <td><asp:TextBox ID="TextBox7" runat="server" ReadOnly="true" /></td>
            </tr>
        </table>
        <p>
            <asp:Button ID="btnUpdate" runat="server" Text="Save" />
            <asp:Button ID="btnUpdate3" runat="server" Text="Check" />
            <asp:Button ID="btnUpdate5" runat="server" Text="Confirm" />
            <asp:Button ID="btnUpdate7" runat="server" Text="Approve" />
            <asp:Button ID="btnUpdate8" runat="server" Text="Cancel order" />
            <asp:Button ID="btnUpdate6" runat="server" Text="Edit" />
            <asp:Button ID="btnUpdate9" runat="server" Text="Back to list" />
            <asp:Button ID="btnPrint" runat="server" Text="Print" OnClick="PrintCurrentPage" />
            <asp:Image ID="Image2" runat="server" AlternateText="Saving..." />
        </p>
        <p><asp:Label ID="lblMessage" runat="server" ForeColor="Red" /></p>

        <h3>Free codes</h3>
        <asp:GridView ID="GridFreeCode" runat="server" AutoGenerateColumns="false" CellPadding="3" EmptyDataText="No free codes.">
            <Columns>
                <asp:TemplateField HeaderText="Code"><ItemTemplate><asp:Label ID="lblTFreCode" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Name"><ItemTemplate><asp:Label ID="lblTFreName" runat="server" /></ItemTemplate></asp:TemplateField>
            </Columns>
        </asp:GridView>
        <h3>Welfare</h3>
        <asp:GridView ID="GridWelfare" runat="server" AutoGenerateColumns="false" CellPadding="3" EmptyDataText="No welfare codes.">
            <Columns>
                <asp:TemplateField HeaderText="Code"><ItemTemplate><asp:Label ID="lblTARWCode" runat="server" /></ItemTemplate></asp:TemplateField>
            </Columns>
        </asp:GridView>
        <h3>Campaigns</h3>
        <asp:GridView ID="GridCampaign" runat="server" AutoGenerateColumns="false" CellPadding="3" EmptyDataText="No campaigns.">
            <Columns>
                <asp:TemplateField HeaderText="Code"><ItemTemplate><asp:Label ID="lblTRCACode" runat="server" /></ItemTemplate></asp:TemplateField>
            </Columns>
        </asp:GridView>
    </asp:Panel>

    </ContentTemplate>
    <%-- Print answers with a script run on load (ClientScript), which only a full postback runs. --%>
    <Triggers><asp:PostBackTrigger ControlID="btnPrint" /></Triggers>
    </asp:UpdatePanel>
</asp:Content>
