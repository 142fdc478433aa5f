<%@ Page Title="パスワード変更" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="PasswordChange.aspx.vb" Inherits="WebFormManagerASP4.PasswordChange" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>パスワード変更</h2>
    <asp:ValidationSummary ID="errorMessage" runat="server" />
    <p>オペレータID：<asp:TextBox ID="operatorId" runat="server" MaxLength="50" />
        <asp:RequiredFieldValidator ID="reqValOperatorId" runat="server" ControlToValidate="operatorId" Display="None" /></p>
    <p>現在のパスワード：<asp:TextBox ID="oldPassword" runat="server" TextMode="Password" MaxLength="20" />
        <asp:RequiredFieldValidator ID="reqValOldPassword" runat="server" ControlToValidate="oldPassword" Display="None" />
        <asp:CustomValidator ID="cusValOldPassword" runat="server" ControlToValidate="oldPassword" Display="None" /></p>
    <p>新パスワード：<asp:TextBox ID="newPassword1" runat="server" TextMode="Password" MaxLength="20" />
        <asp:RequiredFieldValidator ID="reqValNewPassword" runat="server" ControlToValidate="newPassword1" Display="None" />
        <asp:CustomValidator ID="cusValNewPassword" runat="server" ControlToValidate="newPassword1" ValidateEmptyText="true" Display="None" /></p>
    <p>新パスワード（確認）：<asp:TextBox ID="newPassword2" runat="server" TextMode="Password" MaxLength="20" />
        <asp:CompareValidator ID="compValPassword" runat="server" ControlToValidate="newPassword1" ControlToCompare="newPassword2" Display="None" /></p>
    <p><asp:Button ID="back" runat="server" Text="戻る" CausesValidation="false" />
        <asp:Button ID="next" runat="server" Text="確認" CausesValidation="false" /></p>
</asp:Content>
