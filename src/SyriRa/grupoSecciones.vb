' A named group of sections belonging to a panel, with a selection flag. Its section list is kept
' as one string that nothing here parses. findGrupoSeccionesById returns the first group with that
' id, or Nothing when none matches or the list is Nothing.
Namespace SyriRa
Public Class grupoSecciones
#Region "Variables privadas"
    ''' <summary>
    ''' marca si esta seleccionado o no
    ''' </summary>
    ''' <remarks></remarks>
    Private _seleccionado As Boolean = False
    Private _id_panel As Integer = -1
    Private _id As Integer = -1
    Private _nombre As String = ""
    ''' <summary>
    ''' Plain text with no format enforced. Parsing it into sections is left to the code that reads
    ''' it.
    ''' </summary>
    Private _secciones As String = ""
#End Region

#Region "Propiedades aparentes"
    ''' <summary>
    ''' marca si esta seleccionado o no
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property seleccionado As Boolean
        Get
            Return _seleccionado
        End Get
        Set(ByVal value As Boolean)
            _seleccionado = value
        End Set
    End Property
    Public Property id_panel() As Integer
        Get
            Return _id_panel
        End Get
        Set(ByVal Value As Integer)
            _id_panel = Value
        End Set
    End Property
    Public Property id() As Integer
        Get
            Return _id
        End Get
        Set(ByVal Value As Integer)
            _id = Value
        End Set
    End Property
    Public Property nombre() As String
        Get
            Return _nombre
        End Get
        Set(ByVal Value As String)
            _nombre = Value
        End Set
    End Property
    Public Property secciones() As String
        Get
            Return _secciones
        End Get
        Set(ByVal Value As String)
            _secciones = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Compares id only, not id_panel, so when groups of several panels share an id, the first one
    ''' in the list is returned.
    ''' </summary>
    Public Shared Function findGrupoSeccionesById(ByRef lista As List(Of grupoSecciones), ByVal idGrupo As Integer) As grupoSecciones
        If lista Is Nothing Then Return Nothing
        For Each instance In lista
            If instance.id = idGrupo Then Return instance
        Next
        Return Nothing
    End Function
End Class
End Namespace
