<%@ Page Title="ログイン" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="Login.aspx.vb" Inherits="WebFormManagerASP4.Login" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>ログイン</h2>
    <asp:ValidationSummary ID="errorMessage" runat="server" />
    <p>オペレータID：<asp:TextBox ID="operatorId" runat="server" MaxLength="50" />
        <asp:RequiredFieldValidator ID="reqValOperatorId" runat="server" ControlToValidate="operatorId" Display="None" /></p>
    <p>パスワード：<asp:TextBox ID="password" runat="server" TextMode="Password" MaxLength="20" />
        <asp:RequiredFieldValidator ID="reqValPassword" runat="server" ControlToValidate="password" Display="None" /></p>
    <asp:CustomValidator ID="cusValLogin" runat="server" Display="None" />
    <p><asp:Button ID="login" runat="server" Text="ログイン" CausesValidation="false" /></p>
    <p><a href="PasswordChange.aspx">パスワード変更</a></p>
</asp:Content>
