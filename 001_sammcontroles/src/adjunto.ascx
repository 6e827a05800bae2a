<%@ Control Language="C#" Inherits="samm_controles.adjunto" %>
