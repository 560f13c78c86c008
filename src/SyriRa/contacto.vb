' A contact record with an id and descripcion. Its text form is the descripcion. findContactoById
' scans a list and returns the first contact with that id, or Nothing when none matches or the
' list is Nothing.
Namespace SyriRa
Public Class contacto
#Region "Variables privadas"
    Private _id As Long = -1
    Private _descripcion As String = ""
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
    Public Property descripcion() As String
        Get
            Return _descripcion
        End Get
        Set(ByVal Value As String)
            _descripcion = Value
        End Set
    End Property
#End Region

    Public Overrides Function ToString() As String
        Return _descripcion
    End Function

    ''' <summary>
    ''' Unlike most finders here, it takes a Long id, so it compares the full range of ids without
    ''' narrowing.
    ''' </summary>
    Public Shared Function findContactoById(ByRef lista As List(Of contacto), ByVal id As Long) As contacto
        If lista Is Nothing Then Return Nothing
        For Each instance In lista
            If instance.id = id Then Return instance
        Next
        Return Nothing
    End Function
End Class
End Namespace
