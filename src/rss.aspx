<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="rss.aspx.vb" Inherits="WebApplication1.rss" %>
