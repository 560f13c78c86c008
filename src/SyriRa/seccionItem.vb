' A named item of one section of one panel. Its text form is the descripcion. findItemById scans a
' list and returns the first item with that id, or Nothing when none matches or the list is
' Nothing.
Namespace SyriRa
Public Class seccionItem
#Region "Variables privadas"
   Private _id As Long = -1
   Private _idPanel As Long = -1
   Private _idSeccion As Long = -1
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
   Public Property id_panel() As Long
      Get
         Return _idPanel
      End Get
      Set(ByVal Value As Long)
         _idPanel = Value
      End Set
   End Property
   Public Property id_seccion() As Long
      Get
         Return _idSeccion
      End Get
      Set(ByVal Value As Long)
         _idSeccion = Value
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

   Public Overrides Function toString() As String
      Return _descripcion
   End Function

   ''' <summary>
   ''' Compares id only, so items of different sections that share an id are told apart only by list
   ''' order: the first one wins.
   ''' </summary>
   Public Shared Function findItemById(ByRef lista As List(Of seccionItem), ByVal id As Integer) As seccionItem
      If lista Is Nothing Then Return Nothing
      For Each instance In lista
         If instance.id = id Then Return instance
      Next
      Return Nothing
   End Function
End Class
End Namespace
