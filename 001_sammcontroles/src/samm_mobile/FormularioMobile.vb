Namespace samm_mobile
Public Class FormularioMobile
    Inherits System.Web.UI.Page

    Private Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Redirect ends the request here, so nothing after this check runs for an expired session.
        If samm_web.web.f_bln_sesionVencida(System.Web.HttpContext.Current.Session.SessionID) Then
            'Sesión vencida. La pasamos de nuevo por el login dejándole un log de lo que hizo 
            Response.Redirect(samm_web.web.f_str_sitioWeb() + "/forms/publica/logout.aspx?url=../../mob")
        End If
    End Sub
End Class
End Namespace
