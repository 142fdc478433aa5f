<%@ Application Inherits="WebFormASP4.Global_asax" %>
