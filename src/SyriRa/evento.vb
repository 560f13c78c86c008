' An event text record keyed by event, type and panel ids, carrying a descripcion and a
' textoParametro. The two shared finders run the same three-id search over a list and each returns
' one of those texts from the first match.
Namespace SyriRa
Public Class evento

#Region "Variables privadas"
   Private _id_evento As Long = -1
   Private _id_tipo As Long = -1
   Private _id_panel As Long = -1
   Private _descripcion As String = ""
   Private _textoParametro As String = ""
#End Region

#Region "Propiedades aparentes"
   Public Property id_evento() As Long
      Get
         Return _id_evento
      End Get
      Set(ByVal Value As Long)
         _id_evento = Value
      End Set
   End Property
   Public Property id_tipo() As Long
      Get
         Return _id_tipo
      End Get
      Set(ByVal Value As Long)
         _id_tipo = Value
      End Set
   End Property
   Public Property id_panel() As Long
      Get
         Return _id_panel
      End Get
      Set(ByVal Value As Long)
         _id_panel = Value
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
   Public Property textoParametro() As String
      Get
         Return _textoParametro
      End Get
      Set(ByVal Value As String)
         _textoParametro = Value
      End Set
   End Property
#End Region

   Public Overrides Function ToString() As String
      Return _descripcion
   End Function

   ''' <summary>
   ''' Returns Nothing when lista is Nothing but "" when nothing matches, so callers that test only
   ''' for "" or only for Nothing miss one of the two cases.
   ''' </summary>
   Public Shared Function findDescripcion(ByRef lista As List(Of evento), ByVal id_evento As Integer, ByVal id_tipo As Integer, ByVal id_panel As Integer) As String
      If lista Is Nothing Then Return Nothing
      For Each instance In lista
         ' A record counts only when all three ids are equal. An event with the right id but
         ' another panel is skipped.
         If instance.id_evento = id_evento And instance.id_tipo = id_tipo And instance.id_panel = id_panel Then Return instance.descripcion
      Next
      Return ""
   End Function

   ''' <summary>
   ''' Same search and same Nothing-or-"" results as findDescripcion, but returns textoParametro
   ''' from the match.
   ''' </summary>
   Public Shared Function findTextoParametro(ByRef lista As List(Of evento), ByVal id_evento As Integer, ByVal id_tipo As Integer, ByVal id_panel As Integer) As String
      If lista Is Nothing Then Return Nothing
      For Each instance In lista
         If instance.id_evento = id_evento And instance.id_tipo = id_tipo And instance.id_panel = id_panel Then Return instance.textoParametro
      Next
      Return ""
   End Function

End Class
End Namespace
