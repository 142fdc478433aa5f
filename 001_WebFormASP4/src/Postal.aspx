<%@ Page AutoEventWireup="false" CodeBehind="Postal.aspx.vb" Inherits="WebFormASP4.Postal" %>
<!DOCTYPE html>
<html>
<head><meta charset="utf-8" /><title>郵便番号検索</title></head>
<body>
    <form id="form1" runat="server">
        <asp:TextBox ID="PostalAddress1" runat="server" />
        <asp:TextBox ID="PostalAddress2" runat="server" />
        <asp:TextBox ID="PostalAddress3" runat="server" />
    </form>
</body>
</html>
