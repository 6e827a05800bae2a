''' <summary>
''' User-control base whose one overridable method keeps a string parameter in view state.
''' </summary>
Public Class Componente
    Inherits System.Web.UI.UserControl

    Public Overridable Sub s_establecerParametro(ByVal p_str As String)
        ViewState("str_parametro") = p_str
    End Sub
End Class
