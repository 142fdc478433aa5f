<%@ Page Title="パスワード変更" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="EditPassword.aspx.vb" Inherits="WebFormManagerASP4.EditPassword" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>パスワード変更</h2>
    <asp:ValidationSummary ID="errorMessage" runat="server" />
    <table>
        <tr><th>オペレータID</th><td><asp:Label ID="operatorId" runat="server" /></td></tr>
        <tr><th>パスワード</th><td><asp:TextBox ID="password1" runat="server" TextMode="Password" />
            <asp:CustomValidator ID="cusValPassword1" runat="server" ControlToValidate="password1" ValidateEmptyText="true" Display="None" /></td></tr>
        <tr><th>パスワード（確認）</th><td><asp:TextBox ID="password2" runat="server" TextMode="Password" />
            <asp:CompareValidator ID="compValPassword" runat="server" ControlToValidate="password1" ControlToCompare="password2" Display="None" /></td></tr>
    </table>
    <asp:Button ID="back" runat="server" Text="戻る" CausesValidation="false" />
    <asp:Button ID="next" runat="server" Text="確認" />
</asp:Content>
