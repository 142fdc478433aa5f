<%@ Page Title="オペレータ登録" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="NewUser.aspx.vb" Inherits="WebFormManagerASP4.NewUser" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>オペレータ登録</h2>
    <asp:ValidationSummary ID="errorMessage" runat="server" />
    <table>
        <tr><th>オペレータID</th><td><asp:TextBox ID="operatorId" runat="server" />
            <asp:RequiredFieldValidator ID="reqValOperatorId" runat="server" ControlToValidate="operatorId" Display="None" />
            <asp:CustomValidator ID="cusValOperatorId" runat="server" ControlToValidate="operatorId" Display="None" /></td></tr>
        <tr><th>オペレータ名</th><td><asp:TextBox ID="operatorName" runat="server" />
            <asp:RequiredFieldValidator ID="reqValOperatorName" runat="server" ControlToValidate="operatorName" Display="None" />
            <asp:CustomValidator ID="cusValOperatorName" runat="server" ControlToValidate="operatorName" Display="None" /></td></tr>
        <tr><th>ロール</th><td><asp:CheckBoxList ID="role" runat="server" RepeatDirection="Horizontal" />
            <asp:CustomValidator ID="cusValRole" runat="server" Display="None" /></td></tr>
        <tr><th>パスワード</th><td><asp:TextBox ID="password1" runat="server" TextMode="Password" />
            <asp:CustomValidator ID="cusValPassword1" runat="server" ControlToValidate="password1" ValidateEmptyText="true" Display="None" /></td></tr>
        <tr><th>パスワード（確認）</th><td><asp:TextBox ID="password2" runat="server" TextMode="Password" />
            <asp:CompareValidator ID="compValPassword" runat="server" ControlToValidate="password1" ControlToCompare="password2" Display="None" /></td></tr>
    </table>
    <asp:Button ID="back" runat="server" Text="戻る" CausesValidation="false" />
    <asp:Button ID="next" runat="server" Text="確認" />
</asp:Content>
