<%@ Application Codebehind="Global.asax.vb" Inherits="WebService1.Global" %>
