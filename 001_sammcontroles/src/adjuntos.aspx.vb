''' <summary>
''' Builds an attachments page from two user controls. The adjunto control is loaded and added to
''' the form on every request. Both controls take their settings from the query string only on the
''' first GET. On a postback the page relies on the controls' own state to keep those values, which
''' the postback test checks.
''' </summary>
Public Class adjuntos
    Inherits System.Web.UI.Page

    Protected WithEvents archivo As samm_controles.controlArchivo
    Protected adj As samm_controles.adjunto

    Private Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The control is recreated on every request, postbacks included, so it exists again when
        ' ASP.NET restores view state for dynamically added controls.
        adj = LoadControl("~/adjunto.ascx")
        adj.s_enlazar(0)
        Form.Controls.Add(adj)
        ' A postback may arrive without any query string, so reading it again here would overwrite
        ' the values kept from the first request.
        If Not IsPostBack Then
            adj.int_id_documento = Request.QueryString("int_id_documento")
            adj.str_nombre_tabla = Request.QueryString("str_nombre_tabla")
            adj.str_tabla = Request.QueryString("str_tabla")
            archivo.a_str_tabla = Request.QueryString("a_str_tabla")
            archivo.a_int_id = Request.QueryString("a_int_id")
            archivo.a_str_archivoPrincipal = Request.QueryString("a_str_archivoPrincipal")
            archivo.a_str_archivoPrincipalLogo = Request.QueryString("a_str_archivoPrincipalLogo")
            archivo.a_bln_esEditable = Request.QueryString("a_bln_esEditable")
            archivo.a_str_titulo = Request.QueryString("a_str_titulo")
            archivo.a_bln_ocultarExaminar = Request.QueryString("a_bln_ocultarExaminar")
        End If
    End Sub
End Class
