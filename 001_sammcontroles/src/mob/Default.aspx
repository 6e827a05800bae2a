<%@ Page Language="C#" AutoEventWireup="false" Inherits="samm_mobile.FormularioMobile" %>
Sitio mobile
