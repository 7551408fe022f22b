<%@ Page Language="C#" AutoEventWireup="false" Inherits="SeldeLin.ARList" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <meta http-equiv="Content-Type" content="text/html; charset=utf-8" />
    <title>Customers</title>
    <script type="text/javascript">
        // A click on a customer's code makes it the chosen one (the Select... fields below).
        function choose(link) {
            var cells = link.parentNode.parentNode.cells, names = ['Code', 'Name', 'Address', 'Phone', 'Mobile'];
            for (var i = 0; i < names.length; i++) document.getElementById('HlblSelect' + names[i]).value = cells[i].innerText;
            document.getElementById('lblSelectCode').innerText = cells[0].innerText;
            document.getElementById('lblSelectName').innerText = cells[1].innerText;
            return false;
        }
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <%-- Mono writes the code's ScriptManager.RegisterStartupScript scripts only where a ScriptManager is. --%>
        <asp:ScriptManager runat="server" />
        <p>
            <label for="txtSales">Sales</label> <asp:TextBox ID="txtSales" runat="server" />
            <label for="txtARSearch">Search</label> <asp:TextBox ID="txtARSearch" runat="server" />
            <asp:DropDownList ID="DRJOINAR" runat="server">
                <asp:ListItem Value="AND" Text="All words" />
                <asp:ListItem Value="OR" Text="Any word" />
            </asp:DropDownList>
            <asp:Button ID="btnSearchAR" runat="server" Text="Search" />
        </p>
        <asp:GridView ID="GridView1" runat="server" AutoGenerateColumns="false" AllowPaging="true"
            OnPageIndexChanging="ShowPageCommand" EmptyDataText="No customers.">
            <Columns>
                <asp:TemplateField HeaderText="Code"><ItemTemplate><a href="#" onclick="return choose(this)"><asp:Label ID="lblCode" runat="server" /></a></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Name"><ItemTemplate><asp:Label ID="lblName" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Address"><ItemTemplate><asp:Label ID="lblAddress" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Phone"><ItemTemplate><asp:Label ID="lblPhone" runat="server" /></ItemTemplate></asp:TemplateField>
                <asp:TemplateField HeaderText="Mobile"><ItemTemplate><asp:Label ID="lblMobile" runat="server" /></ItemTemplate></asp:TemplateField>
            </Columns>
        </asp:GridView>
        <p>
            Chosen: <asp:Label ID="lblSelectCode" runat="server" /> <asp:Label ID="lblSelectName" runat="server" />
            <asp:HiddenField ID="HlblSelectCode" runat="server" />
            <asp:HiddenField ID="HlblSelectName" runat="server" />
            <asp:HiddenField ID="HlblSelectAddress" runat="server" />
            <asp:HiddenField ID="HlblSelectPhone" runat="server" />
            <asp:HiddenField ID="HlblSelectMobile" runat="server" />
            <asp:Button ID="Button4" runat="server" Text="OK" />
        </p>
    </form>
</body>
</html>
