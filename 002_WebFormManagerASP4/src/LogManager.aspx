<%@ Page Title="ログ" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="LogManager.aspx.vb" Inherits="WebFormManagerASP4.LogManager" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>ログ</h2>
    <ul>
        <li><a href="LoginLog.aspx">ログインログ</a></li>
        <li><a href="DownloadLog.aspx">ダウンロードログ</a></li>
    </ul>
</asp:Content>
