' Holds the settings of a file-related user control. Some values are stored in ViewState, so they
' survive postbacks once set. Two overridable properties return fixed defaults and discard
' assignments, leaving derived controls to supply real behaviour.
Namespace samm_controles
Public Class controlArchivo
    Inherits System.Web.UI.UserControl

#Region "Propiedades"
    ''' <summary>
    ''' The base version always reads False and ignores any value set; only an override can change
    ''' it.
    ''' </summary>
    Public Overridable Property a_bln_ocultarExaminar() As Boolean
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' The base version always reads an empty string and discards assignments.
    ''' </summary>
    Public Overridable Property a_str_titulo() As String
        Get
            Return ""
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Property a_str_tabla() As String
        Get
            Return ViewState("a_str_tabla")
        End Get
        Set(ByVal value As String)
            ViewState("a_str_tabla") = value
        End Set
    End Property

    Public Property a_int_id() As Integer
        Get
            ' Before any assignment, the missing ViewState entry converts to 0.
            Return ViewState("a_int_id")
        End Get
        Set(ByVal value As Integer)
            ViewState("a_int_id") = value
        End Set
    End Property

    Public Property a_str_archivoPrincipal() As String
        Get
            Return ViewState("a_str_archivoPrincipal")
        End Get
        Set(ByVal value As String)
            ViewState("a_str_archivoPrincipal") = value
        End Set
    End Property
    
    Public Property a_str_archivoPrincipalLogo() As String
        Get
            Return ViewState("a_str_archivoPrincipalLogo")
        End Get
        Set(ByVal value As String)
            ViewState("a_str_archivoPrincipalLogo") = value
        End Set
    End Property
    
    Public Overridable Property a_bln_esEditable() As Boolean
        Get
            ' Reads False until a value is first stored.
            Return ViewState("a_bln_esEditable")
        End Get
        Set(ByVal value As Boolean)
            ViewState("a_bln_esEditable") = value
        End Set
    End Property

#End Region

End Class
End Namespace
