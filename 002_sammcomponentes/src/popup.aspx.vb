''' <summary>
''' Loads the parameter-registration control on each request and passes it the raw "parametro"
''' query-string value through Componente.
''' </summary>
Public Class popup
    Inherits System.Web.UI.Page

    Private Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim ctl As Componente = LoadControl("~/equ_pop_registrarParametros.ascx")
        Controls.Add(ctl)
        ctl.s_establecerParametro(Request.QueryString("parametro"))
    End Sub
End Class
