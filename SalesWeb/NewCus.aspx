<%@ Page Language="C#" AutoEventWireup="false" Inherits="SeldeLin.NewCus" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <meta http-equiv="Content-Type" content="text/html; charset=utf-8" />
    <title>New customer</title>
</head>
<body>
    <form id="FromNewCus" runat="server">
        <%-- Mono writes the code's ScriptManager.RegisterStartupScript scripts only where a ScriptManager is. --%>
        <asp:ScriptManager runat="server" />
        <p><asp:Label ID="lblMessage" runat="server" ForeColor="Red" /></p>
        <table>
            <tr>
                <td><label for="DropDownList1">Type</label></td>
                <td>
                    <asp:DropDownList ID="DropDownList1" runat="server">
                        <asp:ListItem Text="Person" />
                        <asp:ListItem Text="Company" />
                    </asp:DropDownList>
                </td>
            </tr>
            <tr><td><label for="txtARCode">Code</label></td><td><asp:TextBox ID="txtARCode" runat="server" /> <asp:RequiredFieldValidator runat="server" ControlToValidate="txtARCode" Display="Dynamic" ForeColor="Red" ValidationGroup="NewCus" Text="Enter the code." /> <asp:Button ID="Button2" runat="server" Text="Next code" CausesValidation="false" /></td></tr>
            <tr><td><label for="txtGender">Title</label></td><td><asp:TextBox ID="txtGender" runat="server" /></td></tr>
            <tr><td><label for="txtFirstName">First name</label></td><td><asp:TextBox ID="txtFirstName" runat="server" /> <asp:RequiredFieldValidator runat="server" ControlToValidate="txtFirstName" Display="Dynamic" ForeColor="Red" ValidationGroup="NewCus" Text="Enter the first name." /></td></tr>
            <tr><td><label for="txtLastName">Last name</label></td><td><asp:TextBox ID="txtLastName" runat="server" /></td></tr>
            <tr><td><label for="txtMobile">Mobile</label></td><td><asp:TextBox ID="txtMobile" runat="server" /></td></tr>
            <tr><td><label for="txtTel">Phone</label></td><td><asp:TextBox ID="txtTel" runat="server" /> <asp:RequiredFieldValidator runat="server" ControlToValidate="txtTel" Display="Dynamic" ForeColor="Red" ValidationGroup="NewCus" Text="Enter the phone number." /></td></tr>
            <tr><td><label for="txtFax">Fax</label></td><td><asp:TextBox ID="txtFax" runat="server" /></td></tr>
            <tr><td><label for="txtEmail">E-mail</label></td><td><asp:TextBox ID="txtEmail" runat="server" /></td></tr>
            <tr><td><label for="txtAddressBill">Address</label></td><td><asp:TextBox ID="txtAddressBill" runat="server" TextMode="MultiLine" /></td></tr>
        </table>
        <p><asp:Button ID="Button1" runat="server" Text="Save" ValidationGroup="NewCus" /></p>
    </form>
</body>
</html>
