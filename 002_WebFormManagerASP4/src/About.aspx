<%@ Page Title="このサイトについて" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="About.aspx.vb" Inherits="WebFormManagerASP4.About" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>このサイトについて</h2>
    <p>申し込みフォームで受け付けた申し込みを管理するサイトです。</p>
</asp:Content>
