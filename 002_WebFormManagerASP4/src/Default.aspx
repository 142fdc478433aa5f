<%@ Page Title="トップ" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="Default.aspx.vb" Inherits="WebFormManagerASP4._Default" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>申し込み管理へようこそ</h2>
    <p>上のメニューから業務を選んでください。</p>
</asp:Content>
