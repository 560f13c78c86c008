' A selectable value of one section of one panel, with a text id and a descripcion. The
' descripcion is its text form. findValorById scans a list and returns the first value with that
' id, or Nothing.
Namespace SyriRa
Public Class seccionValor
#Region "Variables privadas"
   Private _id As String = ""
   Private _idPanel As Long = -1
   Private _idSeccion As Long = -1
   Private _descripcion As String = ""
#End Region

#Region "Propiedades aparentes"
   Public Property id_valor() As String
      Get
         Return _id
      End Get
      Set(ByVal Value As String)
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
   ''' id_valor is text compared with an Integer, so it is converted to a number. "07" matches 7,
   ''' while a non-numeric id_valor, including the default "", throws InvalidCastException.
   ''' </summary>
   Public Shared Function findValorById(ByRef lista As List(Of seccionValor), ByVal id As Integer) As seccionValor
      If lista Is Nothing Then Return Nothing
      For Each instance In lista
         If instance.id_valor = id Then Return instance
      Next
      Return Nothing
   End Function
End Class
End Namespace
