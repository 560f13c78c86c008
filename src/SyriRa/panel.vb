' A panel model identified by id, codigo and version, owning its list of seccion. Its text form
' joins the trimmed codigo and version with one space, so "AB " and " 2.1" show as "AB 2.1".
' findPanelById scans a list and returns the first panel with that id, or Nothing.
Namespace SyriRa
Public Class panel

#Region "Variables privadas"
    ''' <summary>
    ''' A public list that callers fill and read directly.
    ''' </summary>
    Public secciones As New List(Of seccion)
    Private _id As Long = -1
    Private _codigo As String = ""
    Private _version As String = ""
    Private _cadena As String = ""
    ''' <summary>
    ''' Defaults to 0, unlike the ids here, which default to -1.
    ''' </summary>
    Private _idSeccionPwd As Long = 0
#End Region

#Region "Propiedades aparentes"
    Public Property id() As Long
        Get
            Return _id
        End Get
        Set(ByVal Value As Long)
            _id = Value
        End Set
    End Property
    Public Property codigo() As String
        Get
            Return _codigo
        End Get
        Set(ByVal Value As String)
            _codigo = Value
        End Set
    End Property
    Public Property version() As String
        Get
            Return _version
        End Get
        Set(ByVal Value As String)
            _version = Value
        End Set
    End Property
    Public Property cadena() As String
        Get
            Return _cadena
        End Get
        Set(ByVal Value As String)
            _cadena = Value
        End Set
    End Property
    Public Property idSeccionPwd() As Long
        Get
            Return _idSeccionPwd
        End Get
        Set(ByVal Value As Long)
            _idSeccionPwd = Value
        End Set
    End Property
#End Region

    Public Overrides Function toString() As String
        ' Each part is trimmed before joining. If both parts are empty, the result is a single
        ' space.
        Return _codigo.Trim & " " & _version.Trim
    End Function

    Public Shared Function findPanelById(ByRef lista As List(Of panel), ByVal id As Integer) As panel
        If lista Is Nothing Then Return Nothing
        For Each instance In lista
            If instance.id = id Then Return instance
        Next
        Return Nothing
    End Function
End Class
End Namespace
