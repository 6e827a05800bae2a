<%@ Control Language="C#" Inherits="samm_controles.controlArchivo" %>
