<%@ Page Title="状況の変更" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="StatusChange.aspx.vb" Inherits="WebFormManagerASP4.StatusChange" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>状況の変更</h2>
    <asp:ValidationSummary ID="errorMessage" runat="server" ForeColor="Red" />
    <table>
        <tr><th>申込番号</th><td><asp:Label ID="seqId" runat="server" /></td></tr>
        <tr><th>状況</th><td><asp:DropDownList ID="status" runat="server" /></td></tr>
        <tr><th>コメント</th><td><asp:TextBox ID="comment" runat="server" TextMode="MultiLine" Rows="4" Columns="50" /><asp:CustomValidator ID="cusValComment" runat="server" ControlToValidate="comment" Display="None" /></td></tr>
    </table>
    <asp:Button ID="back" runat="server" Text="戻る" CausesValidation="false" />
    <asp:Button ID="next" runat="server" Text="確認" />
</asp:Content>
