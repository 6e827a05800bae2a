' Keeps a document id and two table names in ViewState so they survive postbacks, and lets
' s_enlazar give the control a default ID built from its runtime type name.
Imports System.Data.OleDb
Imports System.Web.UI.WebControls
Imports System.Web.UI

Namespace samm_controles
Public Class adjunto
    Inherits System.Web.UI.UserControl
#Region "Propiedades"
    Public Property int_id_documento() As Integer
        Get
            ' An unset key yields Nothing, which converts to 0 here.
            Return ViewState("int_id_documento")
        End Get
        Set(ByVal Value As Integer)
            ViewState("int_id_documento") = Value
        End Set
    End Property

    Public Property str_nombre_tabla() As String
        Get
            Return ViewState("str_nombre_tabla")
        End Get
        Set(ByVal Value As String)
            ViewState("str_nombre_tabla") = Value
        End Set
    End Property

    Public Property str_tabla() As String
        Get
            Return ViewState("str_tabla")
        End Get
        Set(ByVal Value As String)
            ViewState("str_tabla") = Value
        End Set
    End Property
#End Region

    Public Overridable Sub s_enlazar(ByVal p_id As Integer)
        ' This only fills an ID the page left unset: for a type name "a.bcdefghi" the ID becomes
        ' "bcd", the second dot-separated segment minus its last five characters.
        If Me.ID Is Nothing Then
            Me.ID = Me.GetType.ToString
            If Me.ID.Contains(".") Then
                Me.ID = Me.ID.Split("."c)(1)
            End If
            Me.ID = Me.ID.Substring(0, ID.Length - 5)
        End If
    End Sub
End Class
End Namespace
