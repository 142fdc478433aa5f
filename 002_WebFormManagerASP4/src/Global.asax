<%@ Application Inherits="WebFormManagerASP4.Global_asax" %>
