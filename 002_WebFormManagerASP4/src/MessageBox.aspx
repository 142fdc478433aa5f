<%@ Page Title="完了" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="MessageBox.aspx.vb" Inherits="WebFormManagerASP4.MessageBox" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>処理が完了しました</h2>
    <p><a href="Default.aspx">トップへ戻る</a></p>
</asp:Content>
