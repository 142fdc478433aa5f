<%@ Page Title="お申し込み内容の確認" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="Confirm.aspx.vb" Inherits="WebFormASP4.Confirm" %>
<asp:Content ContentPlaceHolderID="MainContent" runat="server">
    <p><asp:Label ID="siteLabel" runat="server" /></p>
    <h2>お申し込み内容の確認</h2>
    <p>以下の内容でよろしければ「申し込む」を押してください。</p>
    <table>
        <tr><th>氏名（漢字）</th><td><asp:Label ID="seiKanji" runat="server" />　<asp:Label ID="meiKanji" runat="server" /></td></tr>
        <tr><th>氏名（カナ）</th><td><asp:Label ID="seiKana" runat="server" />　<asp:Label ID="meiKana" runat="server" /></td></tr>
        <tr><th>生年月日</th><td><asp:Label ID="birthYear" runat="server" />年<asp:Label ID="birthMonth" runat="server" />月<asp:Label ID="birthDay" runat="server" />日</td></tr>
        <tr><th>性別</th><td><asp:Label ID="gender" runat="server" /></td></tr>
        <tr><th>郵便番号</th><td><asp:Label ID="zip1" runat="server" />－<asp:Label ID="zip2" runat="server" /></td></tr>
        <tr><th>住所</th><td><asp:Label ID="address1" runat="server" /><asp:Label ID="address2" runat="server" /><asp:Label ID="address3" runat="server" />　<asp:Label ID="address4" runat="server" /></td></tr>
        <tr><th>自宅電話番号</th><td><asp:Label ID="tel" runat="server" /></td></tr>
        <tr><th>携帯電話番号</th><td><asp:Label ID="mtel" runat="server" /></td></tr>
        <tr><th>メールアドレス</th><td><asp:Label ID="email" runat="server" /></td></tr>
        <tr><th>職業</th><td><asp:Label ID="occupation" runat="server" /></td></tr>
    </table>
    <p><asp:Button ID="back" runat="server" Text="戻る" /> <asp:Button ID="next" runat="server" Text="申し込む" /></p>
</asp:Content>
