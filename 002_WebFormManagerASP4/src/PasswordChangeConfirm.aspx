<%@ Page Title="パスワード変更確認" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="PasswordChangeConfirm.aspx.vb" Inherits="WebFormManagerASP4.PasswordChangeConfirm" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>パスワード変更確認</h2>
    <p>オペレータID：<asp:Label ID="operatorId" runat="server" /></p>
    <p>現在のパスワード：<asp:Label ID="oldPassword" runat="server" /></p>
    <p>新パスワード：<asp:Label ID="newPassword" runat="server" /></p>
    <p><asp:Button ID="back" runat="server" Text="戻る" CausesValidation="false" />
        <asp:Button ID="save" runat="server" Text="変更" CausesValidation="false" /></p>
</asp:Content>
