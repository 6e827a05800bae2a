Namespace samm_web
Public Class web
    ''' <summary>
    ''' The site's root URL from the current request, without a trailing slash.
    ''' </summary>
    Public Shared Function f_str_sitioWeb() As String
        Dim req As System.Web.HttpRequest = System.Web.HttpContext.Current.Request
        Return req.Url.GetLeftPart(UriPartial.Authority) + req.ApplicationPath.TrimEnd("/"c)
    End Function

    ''' <summary>
    ''' True when the browser sent a session cookie but the server started a new session for it.
    ''' </summary>
    Public Shared Function f_bln_sesionVencida(ByVal p_str_sessionID As String) As Boolean
        Dim ctx As System.Web.HttpContext = System.Web.HttpContext.Current
        Dim str_cookie As String = ctx.Request.Headers("Cookie")
        Return ctx.Session.IsNewSession AndAlso str_cookie IsNot Nothing AndAlso str_cookie.Contains("ASP.NET_SessionId=")
    End Function
End Class
End Namespace
