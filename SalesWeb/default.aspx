<%@ Page Language="C#" AutoEventWireup="false" MasterPageFile="~/Site.Master" Inherits="SaleOrder._Default" Title="Log in" %>

<asp:Content ID="MainBody" ContentPlaceHolderID="MainContent" runat="server">
    <p><asp:Label ID="lblErr" runat="server" ForeColor="Red" /></p>

    <asp:Panel ID="PLogin" runat="server">
        <table>
            <tr>
                <td><asp:Label ID="lbl1" runat="server" Text="User name" AssociatedControlID="txtLUserName" /></td>
                <td><asp:TextBox ID="txtLUserName" runat="server" /></td>
            </tr>
            <tr>
                <td><asp:Label ID="Label6" runat="server" Text="Password" AssociatedControlID="txtLpassword" /></td>
                <td><asp:TextBox ID="txtLpassword" runat="server" TextMode="Password" /></td>
            </tr>
            <tr>
                <td></td>
                <td>
                    <asp:Button ID="btnLogin" runat="server" Text="Log in" />
                    <asp:Button ID="btnReset" runat="server" Text="Reset" />
                </td>
            </tr>
            <tr>
                <td></td>
                <td><asp:CheckBox ID="ChkRem" runat="server" Text="Remember me" /></td>
            </tr>
        </table>
        <p>
            <asp:LinkButton ID="BtnChgpW" runat="server" Text="Change password" /> |
            <asp:LinkButton ID="btnForgot" runat="server" Text="Forgot password" /> |
            <asp:LinkButton ID="BtnSgin" runat="server" Text="Sign up" />
        </p>
    </asp:Panel>

    <asp:Panel ID="PCpw" runat="server">
        <table>
            <tr>
                <td><asp:Label ID="Label1" runat="server" Text="User name" AssociatedControlID="txtCuser" /></td>
                <td><asp:TextBox ID="txtCuser" runat="server" /></td>
            </tr>
            <tr>
                <td><asp:Label ID="Label2" runat="server" Text="Old password" AssociatedControlID="txtCOPW" /></td>
                <td><asp:TextBox ID="txtCOPW" runat="server" TextMode="Password" /></td>
            </tr>
            <tr>
                <td><asp:Label ID="Label3" runat="server" Text="New password" AssociatedControlID="txtCNPW" /></td>
                <td><asp:TextBox ID="txtCNPW" runat="server" TextMode="Password" /></td>
            </tr>
            <tr>
                <td><asp:Label ID="Label4" runat="server" Text="Confirm new password" AssociatedControlID="txtCFPE" /></td>
                <td><asp:TextBox ID="txtCFPE" runat="server" TextMode="Password" /></td>
            </tr>
            <tr>
                <td></td>
                <td>
                    <asp:Button ID="btnSubmit" runat="server" Text="Submit" />
                    <asp:Button ID="btnReset2" runat="server" Text="Reset" />
                </td>
            </tr>
        </table>
        <p><asp:LinkButton ID="btnBack" runat="server" Text="Back to log in" /></p>
    </asp:Panel>

    <asp:Panel ID="PFpw" runat="server">
        <table>
            <tr>
                <td><asp:Label ID="Label7" runat="server" Text="E-mail" AssociatedControlID="txtSmail" /></td>
                <td><asp:TextBox ID="txtSmail" runat="server" /></td>
            </tr>
            <tr>
                <td></td>
                <td>
                    <asp:Button ID="btnSubmit0" runat="server" Text="Submit" />
                    <asp:Button ID="btnReset3" runat="server" Text="Reset" />
                </td>
            </tr>
        </table>
        <p><asp:LinkButton ID="btnBack0" runat="server" Text="Back to log in" /></p>
    </asp:Panel>
</asp:Content>
