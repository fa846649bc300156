<%@ Page Language="C#" AutoEventWireup="false" Inherits="WebCDR.test" %>
