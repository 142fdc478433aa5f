<%@ Page Title="オペレータ編集確認" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="EditUserConfirm.aspx.vb" Inherits="WebFormManagerASP4.EditUserConfirm" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>オペレータ編集確認</h2>
    <table>
        <tr><th>オペレータID</th><td><asp:Label ID="operatorId" runat="server" /></td></tr>
        <tr><th>オペレータ名</th><td><asp:Label ID="operatorName" runat="server" /></td></tr>
        <tr><th>ロール</th><td><asp:Label ID="role" runat="server" /></td></tr>
        <tr><th>ロック</th><td><asp:Label ID="lock" runat="server" /></td></tr>
        <tr><th>無効</th><td><asp:Label ID="disabled" runat="server" /></td></tr>
    </table>
    <asp:Button ID="back" runat="server" Text="戻る" />
    <asp:Button ID="save" runat="server" Text="更新" />
</asp:Content>
