<%@ Page Title="オペレータ編集" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="EditUser.aspx.vb" Inherits="WebFormManagerASP4.EditUser" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>オペレータ編集</h2>
    <asp:ValidationSummary ID="errorMessage" runat="server" />
    <table>
        <tr><th>オペレータID</th><td><asp:Label ID="operatorId" runat="server" /></td></tr>
        <tr><th>オペレータ名</th><td><asp:TextBox ID="operatorName" runat="server" />
            <asp:RequiredFieldValidator ID="reqValOperatorName" runat="server" ControlToValidate="operatorName" Display="None" />
            <asp:CustomValidator ID="cusValOperatorName" runat="server" ControlToValidate="operatorName" Display="None" /></td></tr>
        <tr><th>ロール</th><td><asp:CheckBoxList ID="role" runat="server" RepeatDirection="Horizontal" />
            <asp:CustomValidator ID="cusValRole" runat="server" Display="None" /></td></tr>
        <tr><th>ロック</th><td><asp:CheckBox ID="lock" runat="server" Text="ロック" /></td></tr>
        <tr><th>無効</th><td><asp:CheckBox ID="disabled" runat="server" Text="無効" /></td></tr>
    </table>
    <asp:Button ID="back" runat="server" Text="戻る" CausesValidation="false" />
    <asp:Button ID="next" runat="server" Text="確認" />
</asp:Content>
