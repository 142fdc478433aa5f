<%@ Page Title="お申し込み入力" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="Entry.aspx.vb" Inherits="WebFormASP4.Entry" %>
<asp:Content ContentPlaceHolderID="MainContent" runat="server">
    <p><asp:Label ID="siteLabel" runat="server" /></p>
    <h2>お申し込み内容の入力</h2>
    <asp:ValidationSummary ID="errorPanel" runat="server" HeaderText="入力内容に誤りがあります" ForeColor="Red" />
    <p><asp:Button ID="testButton" runat="server" Text="自動入力" CausesValidation="false" /></p>
    <table>
        <tr><th>姓（漢字）</th><td><asp:TextBox ID="seiKanji" runat="server" />
            <asp:RequiredFieldValidator ID="reqValSeiKanji" runat="server" ControlToValidate="seiKanji" Text="*" Display="Dynamic" />
            <asp:CustomValidator ID="cusValSeiKanji" runat="server" ControlToValidate="seiKanji" Text="*" Display="Dynamic" /></td></tr>
        <tr><th>名（漢字）</th><td><asp:TextBox ID="meiKanji" runat="server" />
            <asp:RequiredFieldValidator ID="reqValMeiKanji" runat="server" ControlToValidate="meiKanji" Text="*" Display="Dynamic" />
            <asp:CustomValidator ID="cusValMeiKanji" runat="server" ControlToValidate="meiKanji" Text="*" Display="Dynamic" /></td></tr>
        <tr><th>姓（カナ）</th><td><asp:TextBox ID="seiKana" runat="server" />
            <asp:RequiredFieldValidator ID="reqValSeiKana" runat="server" ControlToValidate="seiKana" Text="*" Display="Dynamic" />
            <asp:RegularExpressionValidator ID="regValSeiKana" runat="server" ControlToValidate="seiKana" Text="*" Display="Dynamic" />
            <asp:RegularExpressionValidator ID="regValSeiKana2" runat="server" ControlToValidate="seiKana" Text="*" Display="Dynamic" /></td></tr>
        <tr><th>名（カナ）</th><td><asp:TextBox ID="meiKana" runat="server" />
            <asp:RequiredFieldValidator ID="reqValMeiKana" runat="server" ControlToValidate="meiKana" Text="*" Display="Dynamic" />
            <asp:RegularExpressionValidator ID="regValMeiKana" runat="server" ControlToValidate="meiKana" Text="*" Display="Dynamic" />
            <asp:RegularExpressionValidator ID="regValMeiKana2" runat="server" ControlToValidate="meiKana" Text="*" Display="Dynamic" /></td></tr>
        <tr><th>生年月日</th><td>
            <asp:TextBox ID="birthYear" runat="server" MaxLength="4" Columns="4" />年
            <asp:TextBox ID="birthMonth" runat="server" MaxLength="2" Columns="2" />月
            <asp:TextBox ID="birthDay" runat="server" MaxLength="2" Columns="2" />日
            <asp:RequiredFieldValidator ID="reqValBirthYear" runat="server" ControlToValidate="birthYear" Text="*" Display="Dynamic" />
            <asp:CustomValidator ID="cusValBirthYear" runat="server" ControlToValidate="birthYear" Text="*" Display="Dynamic" />
            <asp:RequiredFieldValidator ID="reqValBirthMonth" runat="server" ControlToValidate="birthMonth" Text="*" Display="Dynamic" />
            <asp:CustomValidator ID="cusValBirthMonth" runat="server" ControlToValidate="birthMonth" Text="*" Display="Dynamic" />
            <asp:RequiredFieldValidator ID="reqValBirthDay" runat="server" ControlToValidate="birthDay" Text="*" Display="Dynamic" />
            <asp:CustomValidator ID="cusValBirthDay" runat="server" ControlToValidate="birthDay" Text="*" Display="Dynamic" />
            <asp:CustomValidator ID="cusValBirthDate" runat="server" Text="*" Display="Dynamic" /></td></tr>
        <tr><th>性別</th><td><asp:RadioButtonList ID="gender" runat="server" RepeatDirection="Horizontal" RepeatLayout="Flow" />
            <asp:CustomValidator ID="cusValGender" runat="server" Text="*" Display="Dynamic" /></td></tr>
        <tr><th>郵便番号</th><td>
            <asp:TextBox ID="zip1" runat="server" MaxLength="3" Columns="3" />－<asp:TextBox ID="zip2" runat="server" MaxLength="4" Columns="4" />
            <asp:RequiredFieldValidator ID="reqValZip1" runat="server" ControlToValidate="zip1" Text="*" Display="Dynamic" />
            <asp:CustomValidator ID="cusValZip1" runat="server" ControlToValidate="zip1" Text="*" Display="Dynamic" />
            <asp:RequiredFieldValidator ID="reqValZip2" runat="server" ControlToValidate="zip2" Text="*" Display="Dynamic" />
            <asp:CustomValidator ID="cusValZip2" runat="server" ControlToValidate="zip2" Text="*" Display="Dynamic" /></td></tr>
        <tr><th>都道府県</th><td><asp:TextBox ID="address1" runat="server" />
            <asp:RequiredFieldValidator ID="reqValAddress1" runat="server" ControlToValidate="address1" Text="*" Display="Dynamic" />
            <asp:CustomValidator ID="cusValAddress1" runat="server" ControlToValidate="address1" Text="*" Display="Dynamic" /></td></tr>
        <tr><th>市区郡</th><td><asp:TextBox ID="address2" runat="server" />
            <asp:RequiredFieldValidator ID="reqValAddress2" runat="server" ControlToValidate="address2" Text="*" Display="Dynamic" />
            <asp:CustomValidator ID="cusValAddress2" runat="server" ControlToValidate="address2" Text="*" Display="Dynamic" /></td></tr>
        <tr><th>町名・番地</th><td><asp:TextBox ID="address3" runat="server" />
            <asp:RequiredFieldValidator ID="reqValAddress3" runat="server" ControlToValidate="address3" Text="*" Display="Dynamic" />
            <asp:CustomValidator ID="cusValAddress3" runat="server" ControlToValidate="address3" Text="*" Display="Dynamic" /></td></tr>
        <tr><th>アパート・マンション名</th><td><asp:TextBox ID="address4" runat="server" />
            <asp:CustomValidator ID="cusValAddress4" runat="server" ControlToValidate="address4" Text="*" Display="Dynamic" /></td></tr>
        <tr><th>自宅電話番号</th><td>
            <asp:TextBox ID="tel1" runat="server" MaxLength="10" Columns="5" />－<asp:TextBox ID="tel2" runat="server" MaxLength="10" Columns="5" />－<asp:TextBox ID="tel3" runat="server" MaxLength="10" Columns="5" />
            <asp:RequiredFieldValidator ID="reqValTel1" runat="server" ControlToValidate="tel1" Text="*" Display="Dynamic" />
            <asp:CustomValidator ID="cusValTel1" runat="server" ControlToValidate="tel1" Text="*" Display="Dynamic" />
            <asp:RequiredFieldValidator ID="reqValTel2" runat="server" ControlToValidate="tel2" Text="*" Display="Dynamic" />
            <asp:CustomValidator ID="cusValTel2" runat="server" ControlToValidate="tel2" Text="*" Display="Dynamic" />
            <asp:RequiredFieldValidator ID="reqValTel3" runat="server" ControlToValidate="tel3" Text="*" Display="Dynamic" />
            <asp:CustomValidator ID="cusValTel3" runat="server" ControlToValidate="tel3" Text="*" Display="Dynamic" />
            <asp:CustomValidator ID="cusValTel" runat="server" Text="*" Display="Dynamic" /></td></tr>
        <tr><th>携帯電話番号</th><td>
            <asp:TextBox ID="mtel1" runat="server" MaxLength="3" Columns="3" />－<asp:TextBox ID="mtel2" runat="server" MaxLength="4" Columns="4" />－<asp:TextBox ID="mtel3" runat="server" MaxLength="4" Columns="4" />
            <asp:RequiredFieldValidator ID="reqValMtel1" runat="server" ControlToValidate="mtel1" Text="*" Display="Dynamic" />
            <asp:CustomValidator ID="cusValMtel1" runat="server" ControlToValidate="mtel1" Text="*" Display="Dynamic" />
            <asp:RequiredFieldValidator ID="reqValMtel2" runat="server" ControlToValidate="mtel2" Text="*" Display="Dynamic" />
            <asp:CustomValidator ID="cusValMtel2" runat="server" ControlToValidate="mtel2" Text="*" Display="Dynamic" />
            <asp:RequiredFieldValidator ID="reqValMtel3" runat="server" ControlToValidate="mtel3" Text="*" Display="Dynamic" />
            <asp:CustomValidator ID="cusValMtel3" runat="server" ControlToValidate="mtel3" Text="*" Display="Dynamic" />
            <asp:CustomValidator ID="cusValMtel" runat="server" Text="*" Display="Dynamic" /></td></tr>
        <tr><th>メールアドレス</th><td><asp:TextBox ID="email1" runat="server" Columns="40" />
            <asp:RequiredFieldValidator ID="reqValEmail1" runat="server" ControlToValidate="email1" Text="*" Display="Dynamic" />
            <asp:RegularExpressionValidator ID="regValEmail1" runat="server" ControlToValidate="email1" Text="*" Display="Dynamic" /></td></tr>
        <tr><th>メールアドレス（確認）</th><td><asp:TextBox ID="email2" runat="server" Columns="40" />
            <asp:CompareValidator ID="compValEmail" runat="server" ControlToValidate="email1" ControlToCompare="email2" Text="*" Display="Dynamic" /></td></tr>
        <tr><th>職業</th><td><asp:DropDownList ID="occupation" runat="server"><asp:ListItem Value="">選択してください</asp:ListItem></asp:DropDownList>
            <asp:RequiredFieldValidator ID="reqValOccupation" runat="server" ControlToValidate="occupation" Text="*" Display="Dynamic" /></td></tr>
        <tr><th>画像認証</th><td><asp:Image ID="watermark" runat="server" AlternateText="画像認証コード" /><br />
            画像の数字を入力してください：<asp:TextBox ID="wmnum" runat="server" MaxLength="5" Columns="5" />
            <asp:RequiredFieldValidator runat="server" ControlToValidate="wmnum" ErrorMessage="画像認証コードは必須項目です" Text="*" Display="Dynamic" />
            <asp:CustomValidator ID="cusValWatermark" runat="server" Text="*" Display="Dynamic" /></td></tr>
    </table>
    <p><asp:Button ID="next" runat="server" Text="確認画面へ" CausesValidation="false" /></p>
</asp:Content>
