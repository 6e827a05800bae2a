<%@ Page Language="C#" AutoEventWireup="false" Inherits="adjuntos" %>
<%@ Register TagPrefix="uc" TagName="controlArchivo" Src="~/samm_controles/controlArchivo.ascx" %>
<html><body><form runat="server">
<uc:controlArchivo ID="archivo" runat="server" />
<p><%= adj.ID %>|<%= adj.int_id_documento %>|<%= adj.str_nombre_tabla %>|<%= adj.str_tabla %>|<%= archivo.a_str_tabla %>|<%= archivo.a_int_id %>|<%= archivo.a_str_archivoPrincipal %>|<%= archivo.a_str_archivoPrincipalLogo %>|<%= archivo.a_bln_esEditable %>|<%= archivo.a_str_titulo %>|<%= archivo.a_bln_ocultarExaminar %></p>
<asp:Button ID="btn_enviar" Text="Enviar" runat="server" />
</form></body></html>
