' Requests the site that ./run.sh serves.
Public Class SitioTests
    Const URL As String = "http://127.0.0.1:8080"
    ''' <summary>
    ''' Cookies and redirects are off, so each test sets the Cookie header itself and can read a 302
    ''' and its Location header directly.
    ''' </summary>
    Shared ReadOnly cliente As New HttpClient(New HttpClientHandler With {.UseCookies = False, .AllowAutoRedirect = False, .UseProxy = False})

    ''' <summary>
    ''' Sends a POST with form-encoded fields when p_form is given and a GET otherwise, blocking
    ''' until the response arrives.
    ''' </summary>
    Private Shared Function f_pedir(ByVal p_str_ruta As String, Optional ByVal p_str_cookie As String = Nothing, Optional ByVal p_form As Dictionary(Of String, String) = Nothing) As HttpResponseMessage
        Dim req As New HttpRequestMessage(If(p_form Is Nothing, HttpMethod.Get, HttpMethod.Post), URL + p_str_ruta)
        If p_form IsNot Nothing Then req.Content = New FormUrlEncodedContent(p_form)
        If p_str_cookie IsNot Nothing Then req.Headers.Add("Cookie", p_str_cookie)
        Return cliente.SendAsync(req).Result
    End Function

    Private Shared Function f_texto(ByVal p_resp As HttpResponseMessage) As String
        Return p_resp.Content.ReadAsStringAsync().Result
    End Function

    <Fact>
    Public Sub FormularioMobile_SesionViva()
        Dim resp As HttpResponseMessage = f_pedir("/mob/Default.aspx")
        Assert.Equal(HttpStatusCode.OK, resp.StatusCode)
        Assert.Contains("Sitio mobile", f_texto(resp))
        ' Keeps only the name=value pair of the first Set-Cookie header and sends it back, so the
        ' second request belongs to the session just created and must not be redirected.
        Dim str_cookie As String = resp.Headers.GetValues("Set-Cookie").First().Split(";"c)(0)
        Assert.Equal(HttpStatusCode.OK, f_pedir("/mob/Default.aspx", str_cookie).StatusCode)
    End Sub

    <Fact>
    Public Sub FormularioMobile_SesionVencida_RedirigeAlLogout()
        ' The server does not know this session id, so it starts a new session even though the
        ' request carries a session cookie, which is the case f_bln_sesionVencida reports.
        Dim resp As HttpResponseMessage = f_pedir("/mob/Default.aspx", "ASP.NET_SessionId=AAAAAAAAAAAAAAAAAAAAAAAA")
        Assert.Equal(HttpStatusCode.Found, resp.StatusCode)
        Assert.Equal(URL + "/forms/publica/logout.aspx?url=../../mob", resp.Headers.Location.ToString())
    End Sub

    ''' <summary>
    ''' The "x" row expects a 500 status with no particular body text, while the numeric values must
    ''' render the given paragraph.
    ''' </summary>
    <Theory>
    <InlineData("1|1", HttpStatusCode.OK, "<p>-1 1 1</p>")>
    <InlineData("0", HttpStatusCode.OK, "<p>-1 0 0</p>")>
    <InlineData("x", HttpStatusCode.InternalServerError, "")>
    Public Sub Popup_RegistrarParametros(ByVal p_str As String, ByVal p_estado As HttpStatusCode, ByVal p_str_esperado As String)
        Dim resp As HttpResponseMessage = f_pedir("/componentes/popup.aspx?parametro=" + p_str)
        Assert.Equal(p_estado, resp.StatusCode)
        Assert.Contains(p_str_esperado, f_texto(resp))
    End Sub

    <Fact>
    Public Sub Adjuntos_ValoresSobrevivenAlPostback()
        Const VALORES As String = "<p>adjunto|7|Documentos|doc|arch|8|a.pdf|logo.png|True||False</p>"
        Dim str_html As String = f_texto(f_pedir("/adjuntos.aspx?int_id_documento=7&str_nombre_tabla=Documentos&str_tabla=doc&a_str_tabla=arch&a_int_id=8" +
            "&a_str_archivoPrincipal=a.pdf&a_str_archivoPrincipalLogo=logo.png&a_bln_esEditable=True&a_str_titulo=Titulo&a_bln_ocultarExaminar=True"))
        Assert.Contains(VALORES, str_html)
        Dim form As New Dictionary(Of String, String)
        ' Collects the hidden fields whose names start with two underscores, such as __VIEWSTATE,
        ' from the first response.
        For Each m As Match In Regex.Matches(str_html, "name=""(__\w+)"" id=""\w+"" value=""([^""]*)""")
            form(m.Groups(1).Value) = m.Groups(2).Value
        Next
        ' This postback carries no query string, so the same values can only come back from the
        ' state posted in those hidden fields.
        Assert.Contains(VALORES, f_texto(f_pedir("/adjuntos.aspx", Nothing, form)))
    End Sub
End Class
