<%@ Application Codebehind="Global.asax.vb" Inherits="WebApplication1.Global_asax" Language="vb" %>
