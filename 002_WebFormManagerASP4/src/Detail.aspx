<%@ Page Title="申し込み詳細" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="Detail.aspx.vb" Inherits="WebFormManagerASP4.Detail" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>申し込み詳細</h2>
    <table>
        <tr><th>申込番号</th><td><asp:Label ID="seqId" runat="server" /></td></tr>
        <tr><th>状況</th><td><asp:Label ID="status" runat="server" /></td></tr>
        <tr><th>氏名</th><td><asp:Label ID="seiKanji" runat="server" />　<asp:Label ID="meiKanji" runat="server" /></td></tr>
        <tr><th>フリガナ</th><td><asp:Label ID="seiKana" runat="server" />　<asp:Label ID="meiKana" runat="server" /></td></tr>
        <tr><th>生年月日</th><td><asp:Label ID="birthDate" runat="server" /></td></tr>
        <tr><th>性別</th><td><asp:Label ID="gender" runat="server" /></td></tr>
        <tr><th>郵便番号</th><td><asp:Label ID="zip1" runat="server" />-<asp:Label ID="zip2" runat="server" /></td></tr>
        <tr><th>都道府県</th><td><asp:Label ID="address1" runat="server" /></td></tr>
        <tr><th>市区町村</th><td><asp:Label ID="address2" runat="server" /></td></tr>
        <tr><th>番地</th><td><asp:Label ID="address3" runat="server" /></td></tr>
        <tr><th>建物名</th><td><asp:Label ID="address4" runat="server" /></td></tr>
        <tr><th>電話番号</th><td><asp:Label ID="tel" runat="server" /></td></tr>
        <tr><th>携帯電話番号</th><td><asp:Label ID="mtel" runat="server" /></td></tr>
        <tr><th>メールアドレス</th><td><asp:Label ID="email" runat="server" /></td></tr>
        <tr><th>職業</th><td><asp:Label ID="occupation" runat="server" /></td></tr>
        <tr><th>IPアドレス</th><td><asp:Label ID="ipAddress" runat="server" /></td></tr>
        <tr><th>セッションID</th><td><asp:Label ID="sessionId" runat="server" /></td></tr>
    </table>
    <h3>状況の履歴</h3>
    <asp:GridView ID="statusList" runat="server" AutoGenerateColumns="false" EmptyDataText="履歴はありません">
        <Columns>
            <asp:BoundField HeaderText="日時" DataField="CREATE_DATE" DataFormatString="{0:yyyy/MM/dd HH:mm:ss}" />
            <asp:BoundField HeaderText="変更前" DataField="OLD_STATUS_TEXT" />
            <asp:BoundField HeaderText="変更後" DataField="NEW_STATUS_TEXT" />
            <asp:BoundField HeaderText="コメント" DataField="COMMENT" />
            <asp:BoundField HeaderText="オペレータ" DataField="OPERATOR_ID" />
        </Columns>
    </asp:GridView>
    <asp:Button ID="back" runat="server" Text="戻る" />
    <asp:Button ID="statusChange" runat="server" Text="状況を変更" />
</asp:Content>
