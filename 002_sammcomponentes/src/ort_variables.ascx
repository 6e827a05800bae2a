<%@ Control Language="C#" Inherits="samm_componentes.controles_ort_ort_variables" %>
<p><%= ViewState["int_id"] %> <%= ViewState["int_activo"] %> <%= ViewState["int_clonar"] %></p>
