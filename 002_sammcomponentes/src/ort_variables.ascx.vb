''' <summary>
''' Keeps its three integer settings in view state, so after one s_inicializar call they persist
''' across postbacks.
''' </summary>
Public Class controles_ort_ort_variables
    Inherits System.Web.UI.UserControl

    Public Sub s_inicializar(ByVal p_int_id As Integer, ByVal p_int_activo As Integer, ByVal p_int_clonar As Integer)
        ViewState("int_id") = p_int_id
        ViewState("int_activo") = p_int_activo
        ViewState("int_clonar") = p_int_clonar
    End Sub
End Class
