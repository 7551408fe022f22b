<%@ Page Language="C#" AutoEventWireup="false" Inherits="SeldeLin.SONew" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <meta http-equiv="Content-Type" content="text/html; charset=utf-8" />
    <title>New booking</title>
    <script type="text/javascript" src="thickbox.js"></script>
    <style type="text/css">
        #DAll div { display: inline-block; width: 2em; margin: 1px; text-align: center; border: 1px solid #999; cursor: pointer; }
        #DAll div.SelectD { background: #274F7D; color: #fff; }
    </style>
    <script type="text/javascript">
        // A click on a day adds it to the booking's days (HFtxtArray, "D1,D5,...") or takes it out.
        function pickDay(day) {
            var field = document.getElementById('HFtxtArray'), days = field.value ? field.value.split(',') : [], i = days.indexOf(day.id);
            if (i < 0) days.push(day.id); else days.splice(i, 1);
            day.className = i < 0 ? 'SelectD' : '';
            field.value = days.join(',');
        }
        // The customer frame closes through tb_remove(): the customer chosen in ARList (its
        // HlblSelectCode / HlblSelectName), or else the one NewCus saved (its cookies CusCode /
        // CusName, used once), becomes the booking's customer.
        var closeFrame = tb_remove;
        tb_remove = function () {
            var frame = document.getElementById('TB_iframeContent'), doc = frame && frame.contentDocument;
            var chosen = doc && doc.getElementById('HlblSelectCode'), cookie = function (name) {
                return (document.cookie.match('(?:^|; )' + name + '=([^;]*)') || ['', ''])[1];
            };
            var code = chosen ? chosen.value : cookie('CusCode'), name = chosen ? doc.getElementById('HlblSelectName').value : cookie('CusName');
            if (!chosen) document.cookie = 'CusCode=; path=/; max-age=0';
            if (code) { document.getElementById('txtARCode').value = code; document.getElementById('txtARName').value = name; }
            return closeFrame();
        };
    </script>
</head>
<body>
    <form id="FormSONew" runat="server">
        <%-- Mono writes the code's ScriptManager.RegisterStartupScript scripts only where a ScriptManager is. --%>
        <asp:ScriptManager runat="server" />
        <asp:HiddenField ID="HF1" runat="server" />
        <asp:HiddenField ID="HFtxtArray" runat="server" />
        <p><asp:Label ID="lblMessage" runat="server" ForeColor="Red" /></p>
        <div id="DAll" runat="server">
            <div id="D1" runat="server" onclick="pickDay(this)"></div>
            <div id="D2" runat="server" onclick="pickDay(this)"></div>
            <div id="D3" runat="server" onclick="pickDay(this)"></div>
            <div id="D4" runat="server" onclick="pickDay(this)"></div>
            <div id="D5" runat="server" onclick="pickDay(this)"></div>
            <div id="D6" runat="server" onclick="pickDay(this)"></div>
            <div id="D7" runat="server" onclick="pickDay(this)"></div>
            <div id="D8" runat="server" onclick="pickDay(this)"></div>
            <div id="D9" runat="server" onclick="pickDay(this)"></div>
            <div id="D10" runat="server" onclick="pickDay(this)"></div>
            <div id="D11" runat="server" onclick="pickDay(this)"></div>
            <div id="D12" runat="server" onclick="pickDay(this)"></div>
            <div id="D13" runat="server" onclick="pickDay(this)"></div>
            <div id="D14" runat="server" onclick="pickDay(this)"></div>
            <div id="D15" runat="server" onclick="pickDay(this)"></div>
            <div id="D16" runat="server" onclick="pickDay(this)"></div>
            <div id="D17" runat="server" onclick="pickDay(this)"></div>
            <div id="D18" runat="server" onclick="pickDay(this)"></div>
            <div id="D19" runat="server" onclick="pickDay(this)"></div>
            <div id="D20" runat="server" onclick="pickDay(this)"></div>
            <div id="D21" runat="server" onclick="pickDay(this)"></div>
            <div id="D22" runat="server" onclick="pickDay(this)"></div>
            <div id="D23" runat="server" onclick="pickDay(this)"></div>
            <div id="D24" runat="server" onclick="pickDay(this)"></div>
            <div id="D25" runat="server" onclick="pickDay(this)"></div>
            <div id="D26" runat="server" onclick="pickDay(this)"></div>
            <div id="D27" runat="server" onclick="pickDay(this)"></div>
            <div id="D28" runat="server" onclick="pickDay(this)"></div>
            <div id="D29" runat="server" onclick="pickDay(this)"></div>
            <div id="D30" runat="server" onclick="pickDay(this)"></div>
            <div id="D31" runat="server" onclick="pickDay(this)"></div>
        </div>
        <div id="DSelect" runat="server"></div>
        <table>
            <tr><td>Sale order</td><td><asp:TextBox ID="txtSaleNo" runat="server" ReadOnly="true" /> <asp:TextBox ID="txtSaleDate" runat="server" ReadOnly="true" /></td></tr>
            <tr><td>Product</td><td><asp:TextBox ID="txtNPdtCode" runat="server" ReadOnly="true" /> <asp:TextBox ID="txtNPdtName" runat="server" ReadOnly="true" /> <asp:TextBox ID="txtNPdtUnit" runat="server" ReadOnly="true" /></td></tr>
            <tr>
                <td>Customer</td>
                <td>
                    <asp:TextBox ID="txtARCode" runat="server" /> <asp:TextBox ID="txtARName" runat="server" />
                    <asp:HyperLink ID="HyperLink1" runat="server" Text="Choose" /> |
                    <a href="NewCus.aspx?keepThis=true&amp;TB_iframe=true&amp;height=500&amp;width=700" class="thickbox" title="ลูกค้าใหม่">New customer</a>
                </td>
            </tr>
            <tr><td>Address</td><td><asp:TextBox ID="txtAddress" runat="server" TextMode="MultiLine" /></td></tr>
            <tr><td>Phone</td><td><asp:TextBox ID="txtPhone" runat="server" /></td></tr>
            <tr><td>Description</td><td><asp:TextBox ID="txtDescription" runat="server" TextMode="MultiLine" /></td></tr>
            <tr><td>Price a day</td><td><asp:TextBox ID="txtPrice" runat="server" ReadOnly="true" /></td></tr>
            <tr><td>Days</td><td><asp:TextBox ID="txtAmountDay" runat="server" ReadOnly="true" /></td></tr>
            <tr><td>Total</td><td><asp:TextBox ID="txtGrandTotal" runat="server" ReadOnly="true" /></td></tr>
        </table>
        <p><asp:Button ID="save" runat="server" Text="Save" /></p>
        <div style="display: none">
            <asp:TextBox ID="txtDateArr" runat="server" />
            <asp:TextBox ID="txtNCol" runat="server" />
            <asp:TextBox ID="txtNRow" runat="server" />
            <asp:TextBox ID="txtNYear" runat="server" />
            <asp:TextBox ID="txtNMonth" runat="server" />
            <asp:TextBox ID="txtNDay" runat="server" />
        </div>
    </form>
</body>
</html>
