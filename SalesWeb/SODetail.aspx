<%@ Page Language="C#" AutoEventWireup="false" Inherits="SeldeLin.SODetail" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <meta http-equiv="Content-Type" content="text/html; charset=utf-8" />
    <title>Booking detail</title>
</head>
<body>
    <form id="form1" runat="server">
        <asp:HiddenField ID="HDSoNo" runat="server" />
        <div id="ttDetail" runat="server">
            <table>
                <tr><td>Sale order</td><td><asp:HyperLink ID="lSaleNo" runat="server" /></td></tr>
                <tr><td>Product</td><td><asp:TextBox ID="tPdtCode" runat="server" ReadOnly="true" /> <asp:TextBox ID="tPdtName" runat="server" ReadOnly="true" /></td></tr>
                <tr><td>Price</td><td><asp:Label ID="lPrice" runat="server" /></td></tr>
                <tr><td>Customer</td><td><asp:TextBox ID="tARCode" runat="server" ReadOnly="true" /> <asp:TextBox ID="tARName" runat="server" ReadOnly="true" /></td></tr>
                <tr><td>Date</td><td><asp:Label ID="lDate" runat="server" /></td></tr>
                <tr><td>Address</td><td><asp:TextBox ID="tAddress" runat="server" ReadOnly="true" /></td></tr>
                <tr><td>Phone</td><td><asp:Label ID="lTel" runat="server" /></td></tr>
                <tr><td>Description</td><td><asp:Label ID="lDescription" runat="server" /></td></tr>
                <tr><td>Delivered</td><td><asp:Label ID="lDelivery" runat="server" /></td></tr>
                <tr><td>Cancelled</td><td><asp:Label ID="lCancel" runat="server" /></td></tr>
                <tr><td>Confirmed</td><td><asp:Label ID="lConfirm" runat="server" /></td></tr>
                <tr><td>Approved</td><td><asp:Label ID="lAppove" runat="server" /></td></tr>
            </table>
            <p>
                <asp:Button ID="Button3" runat="server" Text="Close" OnClientClick="self.parent.tb_remove(); return false;" />
                <asp:Button ID="Button2" runat="server" Text="Confirm" />
                <asp:Button ID="Button7" runat="server" Text="Approve" />
                <asp:Button ID="Button6" runat="server" Text="Cancel booking" />
                <asp:DropDownList ID="DropDownList1" runat="server" Visible="false" />
            </p>
        </div>
        <asp:GridView ID="GV" runat="server" AutoGenerateColumns="false" EmptyDataText="No bookings on this day.">
            <Columns>
                <asp:TemplateField HeaderText="Sale order"><ItemTemplate><asp:Label ID="lblNo" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Line"><ItemTemplate><asp:Label ID="lblLn" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Date"><ItemTemplate><asp:Label ID="lblDate" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Price" ItemStyle-HorizontalAlign="Right"><ItemTemplate><asp:Label ID="lblPrice" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Customer code"><ItemTemplate><asp:Label ID="lblARCode" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Customer"><ItemTemplate><asp:Label ID="lblARName" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Address"><ItemTemplate><asp:Label ID="lblAddress" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Phone"><ItemTemplate><asp:Label ID="lblTel" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Description"><ItemTemplate><asp:Label ID="lblDescription" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Invoiced"><ItemTemplate><asp:Label ID="lblInvoice" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Delivered"><ItemTemplate><asp:Label ID="lblDelivery" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Confirmed"><ItemTemplate><asp:Label ID="lblConfirm" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Approved"><ItemTemplate><asp:Label ID="lblApprove" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Cancelled"><ItemTemplate><asp:Label ID="lblCancel" runat="server" /></ItemTemplate></asp:TemplateField>
            </Columns>
        </asp:GridView>
        <asp:GridView ID="GridView1" runat="server" Visible="false" />
    </form>
</body>
</html>
