<%@ Page Title="CSVダウンロード" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="CSVDownload.aspx.vb" Inherits="WebFormManagerASP4.CSVDownload" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>CSVダウンロード</h2>
    <asp:ValidationSummary ID="errorMessage" runat="server" ForeColor="Red" />
    <p>申込日 <asp:TextBox ID="fromDate" runat="server" />～<asp:TextBox ID="toDate" runat="server" />（yyyy/MM/dd）
        <asp:RequiredFieldValidator ID="reqValFromDate" runat="server" ControlToValidate="fromDate" Display="None" />
        <asp:CustomValidator ID="cusValFromDate" runat="server" ControlToValidate="fromDate" Display="None" />
        <asp:RequiredFieldValidator ID="reqValToDate" runat="server" ControlToValidate="toDate" Display="None" />
        <asp:CustomValidator ID="cusValToDate" runat="server" ControlToValidate="toDate" Display="None" /></p>
    <asp:Button ID="download" runat="server" Text="ダウンロード" />
</asp:Content>
