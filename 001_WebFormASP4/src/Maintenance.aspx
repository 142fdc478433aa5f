<%@ Page AutoEventWireup="false" CodeBehind="Maintenance.aspx.vb" Inherits="WebFormASP4.Maintenance" %>
<!DOCTYPE html>
<html>
<head><meta charset="utf-8" /><title>メンテナンス中</title></head>
<body>
    <h1>ただいまメンテナンス中です</h1>
    <p>ご迷惑をおかけしております。しばらく経ってから再度お試しください。</p>
</body>
</html>
