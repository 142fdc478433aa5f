<%@ Page AutoEventWireup="false" CodeBehind="Maintenance.aspx.vb" Inherits="WebFormManagerASP4.Maintenance" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8" /><title>メンテナンス中</title></head>
<body>
    <form id="form1" runat="server">
        <h1>ただいまメンテナンス中です</h1>
        <p>このページは表示できません。<a href="Default.aspx">トップへ戻る</a></p>
    </form>
</body>
</html>
