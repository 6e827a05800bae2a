''' <summary>
''' Parses the parameter string into an active value and a clone flag after the base class has
''' handled it, then initializes the embedded variables control with them.
''' </summary>
Public Class controles_equ_pop_registrarParametros
    Inherits Componente

    '''<summary>
    '''Control ort_variables1.
    '''</summary>
    Protected WithEvents ort_variables1 As Global.samm_componentes.controles_ort_ort_variables

    Public Overrides Sub s_establecerParametro(ByVal p_str As String)

        MyBase.s_establecerParametro(p_str)

        Dim int_activo As Integer = 0
        Dim int_clonar As Integer = 0

        'Si es un valor que me indica si está activo
        If p_str.Contains("|") Then
            ' For "3|1" this gives active 3 and clone 1; later parts are ignored.
            int_activo = CInt(p_str.Split("|"c)(0))
            int_clonar = CInt(p_str.Split("|"c)(1))
        Else
            int_clonar = 0
            ' Without a separator, the whole string is the active value and cloning stays 0.
            int_activo = CInt(p_str)
        End If

        ort_variables1.s_inicializar(-1, int_activo, int_clonar)

    End Sub

End Class
