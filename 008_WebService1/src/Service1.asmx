<%@ WebService Language="vb" Codebehind="Service1.asmx.vb" Class="WebService1.Service1" %>
