<%@ Page Title="オペレータ管理" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="UserManager.aspx.vb" Inherits="WebFormManagerASP4.UserManager" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>オペレータ管理</h2>
    <asp:ValidationSummary ID="errorMessage" runat="server" />
    <p>
        オペレータID <asp:TextBox ID="operatorId" runat="server" />
        <asp:CustomValidator ID="cusValOperatorId" runat="server" ControlToValidate="operatorId" Display="None" />
        <asp:Button ID="search" runat="server" Text="検索" />
        <asp:Button ID="newUser" runat="server" Text="新規登録" CausesValidation="false" />
    </p>
    <asp:GridView ID="userList" runat="server" AllowPaging="true" AutoGenerateColumns="false" EmptyDataText="該当するオペレータはいません">
        <Columns>
            <asp:BoundField DataField="OPERATOR_ID" HeaderText="オペレータID" />
            <asp:BoundField DataField="OPERATOR_NAME" HeaderText="オペレータ名" />
            <asp:BoundField DataField="ROLE_TEXT" HeaderText="ロール" />
            <asp:CheckBoxField DataField="LOCK" HeaderText="ロック" />
            <asp:CheckBoxField DataField="DISABLED" HeaderText="無効" />
            <asp:HyperLinkField Text="編集" DataNavigateUrlFields="OPERATOR_ID" DataNavigateUrlFormatString="EditUser.aspx?id={0}" />
            <asp:HyperLinkField Text="パスワード変更" DataNavigateUrlFields="OPERATOR_ID" DataNavigateUrlFormatString="EditPassword.aspx?id={0}" />
        </Columns>
    </asp:GridView>
</asp:Content>
