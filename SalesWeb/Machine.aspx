<%@ Page Language="C#" AutoEventWireup="false" Inherits="SeldeLin.Machine" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <meta http-equiv="Content-Type" content="text/html; charset=utf-8" />
    <title>Booking</title>
    <script type="text/javascript" src="thickbox.js"></script>
</head>
<body>
    <form id="FromMain" runat="server">
        <p>
            <label for="txtPdt">Product</label> <asp:TextBox ID="txtPdt" runat="server" />
            <label for="txtDate">From date (d/m/yyyy)</label> <asp:TextBox ID="txtDate" runat="server" />
            <asp:Button ID="Button2" runat="server" Text="Show" />
        </p>
        <asp:GridView ID="GridPdt" runat="server" AutoGenerateColumns="false" AllowPaging="true"
            OnPageIndexChanging="ShowPageCommand" EmptyDataText="No products.">
            <Columns>
                <asp:TemplateField><ItemTemplate><asp:Label ID="lblNo" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField><ItemTemplate><asp:Label ID="lblPdtCode" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField><ItemTemplate><asp:Label ID="lblPdtName" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField ItemStyle-HorizontalAlign="Right"><ItemTemplate><asp:Label ID="lblPrice" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField ItemStyle-HorizontalAlign="Right"><ItemTemplate><asp:Label ID="lblAmount" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField><ItemTemplate><asp:Label ID="lblUnit" runat="server" /></ItemTemplate></asp:TemplateField>
            </Columns>
        </asp:GridView>
    </form>
</body>
</html>
