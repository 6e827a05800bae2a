<%@ Page Language="C#" AutoEventWireup="false" Inherits="samm_componentes.popup" %>
