<%@ Page Title="お申し込み完了" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="Thankyou.aspx.vb" Inherits="WebFormASP4.Thankyou" %>
<asp:Content ContentPlaceHolderID="MainContent" runat="server">
    <p><asp:Label ID="siteLabel" runat="server" /></p>
    <h2>お申し込みありがとうございました</h2>
    <p>受付番号：<asp:Label ID="requestNo" runat="server" /></p>
    <p>お問い合わせの際は受付番号をお知らせください。</p>
</asp:Content>
