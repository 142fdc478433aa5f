<%@ Page Title="オペレータ登録確認" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="NewUserConfirm.aspx.vb" Inherits="WebFormManagerASP4.NewUserConfirm" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>オペレータ登録確認</h2>
    <table>
        <tr><th>オペレータID</th><td><asp:Label ID="operatorId" runat="server" /></td></tr>
        <tr><th>オペレータ名</th><td><asp:Label ID="operatorName" runat="server" /></td></tr>
        <tr><th>ロール</th><td><asp:Label ID="role" runat="server" /></td></tr>
        <tr><th>パスワード</th><td><asp:Label ID="password" runat="server" /></td></tr>
    </table>
    <asp:Button ID="back" runat="server" Text="戻る" />
    <asp:Button ID="save" runat="server" Text="登録" />
</asp:Content>
