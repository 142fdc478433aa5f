<%@ Page Title="ログインログ" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="LoginLog.aspx.vb" Inherits="WebFormManagerASP4.LoginLog" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>ログインログ</h2>
    <asp:ValidationSummary ID="errorMessage" runat="server" />
    <p>オペレータID：<asp:TextBox ID="operatorId" runat="server" />
        <asp:CustomValidator ID="cusValOperatorId" runat="server" ControlToValidate="operatorId" Display="None" /></p>
    <p>日付：<asp:TextBox ID="fromDate" runat="server" />
        <asp:CustomValidator ID="cusValFromDate" runat="server" ControlToValidate="fromDate" Display="None" />
        ～<asp:TextBox ID="toDate" runat="server" />
        <asp:CustomValidator ID="cusValToDate" runat="server" ControlToValidate="toDate" Display="None" />（例 2024/01/31）</p>
    <p>表示件数：<asp:DropDownList ID="viewCount" runat="server">
            <asp:ListItem>50</asp:ListItem>
            <asp:ListItem Selected="True">100</asp:ListItem>
            <asp:ListItem>500</asp:ListItem>
            <asp:ListItem>1000</asp:ListItem>
        </asp:DropDownList>
        <asp:Button ID="search" runat="server" Text="検索" CausesValidation="false" /></p>
    <asp:GridView ID="loginLogList" runat="server" AutoGenerateColumns="false" AllowPaging="true">
        <Columns>
            <asp:BoundField DataField="LOGIN_DATE" HeaderText="日時" DataFormatString="{0:yyyy/MM/dd HH:mm:ss}" />
            <asp:BoundField DataField="OPERATOR_ID" HeaderText="オペレータID" />
            <asp:BoundField DataField="LOGIN_SUCCESSFUL" HeaderText="成功" />
            <asp:BoundField DataField="IP_ADDRESS" HeaderText="IPアドレス" />
            <asp:BoundField DataField="SESSION_ID" HeaderText="セッションID" />
        </Columns>
    </asp:GridView>
</asp:Content>
