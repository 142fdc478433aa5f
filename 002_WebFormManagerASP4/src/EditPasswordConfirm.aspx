<%@ Page Title="パスワード変更確認" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="EditPasswordConfirm.aspx.vb" Inherits="WebFormManagerASP4.EditPasswordConfirm" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>パスワード変更確認</h2>
    <table>
        <tr><th>オペレータID</th><td><asp:Label ID="operatorId" runat="server" /></td></tr>
        <tr><th>パスワード</th><td><asp:Label ID="password" runat="server" /></td></tr>
    </table>
    <asp:Button ID="back" runat="server" Text="戻る" />
    <asp:Button ID="save" runat="server" Text="更新" />
</asp:Content>
