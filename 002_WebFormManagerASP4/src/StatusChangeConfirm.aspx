<%@ Page Title="状況の変更確認" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="StatusChangeConfirm.aspx.vb" Inherits="WebFormManagerASP4.StatusChangeConfirm" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>状況の変更確認</h2>
    <table>
        <tr><th>申込番号</th><td><asp:Label ID="seqId" runat="server" /></td></tr>
        <tr><th>変更前</th><td><asp:Label ID="oldStatus" runat="server" /></td></tr>
        <tr><th>変更後</th><td><asp:Label ID="newStatus" runat="server" /></td></tr>
        <tr><th>コメント</th><td><asp:Label ID="comment" runat="server" /></td></tr>
    </table>
    <asp:Button ID="back" runat="server" Text="戻る" />
    <asp:Button ID="save" runat="server" Text="保存" />
</asp:Content>
