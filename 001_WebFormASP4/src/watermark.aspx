<%@ Page AutoEventWireup="false" CodeBehind="watermark.aspx.vb" Inherits="WebFormASP4.watermark" %>
<form id="form1" runat="server"></form>
