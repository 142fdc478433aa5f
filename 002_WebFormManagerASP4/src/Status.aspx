<%@ Page Title="申し込み状況" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="Status.aspx.vb" Inherits="WebFormManagerASP4.Status" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>申し込み状況</h2>
    <asp:ValidationSummary ID="errorMessage" runat="server" ForeColor="Red" />
    <table>
        <tr><th>申込番号</th><td><asp:TextBox ID="seqId" runat="server" /><asp:CustomValidator ID="cusValSeqId" runat="server" ControlToValidate="seqId" Display="None" /></td></tr>
        <tr><th>姓（漢字）</th><td><asp:TextBox ID="seiKanji" runat="server" /><asp:CustomValidator ID="cusValSeiKanji" runat="server" ControlToValidate="seiKanji" Display="None" /></td></tr>
        <tr><th>名（漢字）</th><td><asp:TextBox ID="meiKanji" runat="server" /><asp:CustomValidator ID="cusValMeiKanji" runat="server" ControlToValidate="meiKanji" Display="None" /></td></tr>
        <tr><th>姓（カナ）</th><td><asp:TextBox ID="seiKana" runat="server" /><asp:CustomValidator ID="cusValSeiKana" runat="server" ControlToValidate="seiKana" Display="None" /></td></tr>
        <tr><th>名（カナ）</th><td><asp:TextBox ID="meiKana" runat="server" /><asp:CustomValidator ID="cusValMeiKana" runat="server" ControlToValidate="meiKana" Display="None" /></td></tr>
        <tr><th>郵便番号</th><td><asp:TextBox ID="zip" runat="server" />（7桁）<asp:CustomValidator ID="cusValZip" runat="server" ControlToValidate="zip" Display="None" /></td></tr>
        <tr><th>メールアドレス</th><td><asp:TextBox ID="email" runat="server" /><asp:CustomValidator ID="cusValEMail" runat="server" ControlToValidate="email" Display="None" /></td></tr>
        <tr><th>申込日</th><td><asp:TextBox ID="fromDate" runat="server" />～<asp:TextBox ID="toDate" runat="server" />（yyyy/MM/dd）<asp:CustomValidator ID="cusValFromDate" runat="server" ControlToValidate="fromDate" Display="None" /><asp:CustomValidator ID="cusValToDate" runat="server" ControlToValidate="toDate" Display="None" /></td></tr>
        <tr><th>表示件数</th><td><asp:DropDownList ID="viewCount" runat="server">
            <asp:ListItem Value="10">10件</asp:ListItem>
            <asp:ListItem Value="100" Selected="True">100件</asp:ListItem>
            <asp:ListItem Value="1000">1000件</asp:ListItem>
        </asp:DropDownList></td></tr>
    </table>
    <asp:Button ID="search" runat="server" Text="検索" />
    <asp:Button ID="clear" runat="server" Text="クリア" CausesValidation="false" />
    <asp:GridView ID="dataList" runat="server" AllowPaging="true" AutoGenerateColumns="false" EmptyDataText="該当する申し込みはありません">
        <Columns>
            <asp:HyperLinkField HeaderText="申込番号" DataTextField="SEQ_ID" DataNavigateUrlFields="SEQ_ID" DataNavigateUrlFormatString="Detail.aspx?id={0}" />
            <asp:BoundField HeaderText="申込日時" DataField="REQUEST_DATE" DataFormatString="{0:yyyy/MM/dd HH:mm:ss}" />
            <asp:BoundField HeaderText="姓" DataField="SEI_KANJI" />
            <asp:BoundField HeaderText="名" DataField="MEI_KANJI" />
            <asp:BoundField HeaderText="セイ" DataField="SEI_KANA" />
            <asp:BoundField HeaderText="メイ" DataField="MEI_KANA" />
            <asp:BoundField HeaderText="メールアドレス" DataField="E_MAIL" />
            <asp:BoundField HeaderText="状況" DataField="STATUS_TEXT" />
        </Columns>
    </asp:GridView>
</asp:Content>
