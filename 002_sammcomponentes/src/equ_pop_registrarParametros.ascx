<%@ Control Language="C#" Inherits="samm_componentes.controles_equ_pop_registrarParametros" %>
<%@ Register TagPrefix="uc" TagName="ort_variables" Src="~/ort_variables.ascx" %>
<uc:ort_variables ID="ort_variables1" runat="server" />
