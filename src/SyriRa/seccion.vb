' Describes one section of a panel's configuration. tipo selects how configuracion encodes the
' item values, longitud gives the item count for byte sections, caracteres switches tipo 2 to hex
' text, and posicion holds the section's address. Each section holds its item and value lists. The
' two shared finders return the first section matching an id or an address.
Namespace SyriRa
Public Class seccion

#Region "Variables Privadas"
   Private _id_panel As Int32 = -1
   Private _id_seccion As Int32 = -1
   ''' <summary>
   ''' configuracion reads and writes item values only for tipo 1 to 5. Any other value, including
   ''' the default -1, converts nothing.
   ''' </summary>
   Private _tipo As Int32 = -1
   ''' <summary>
   ''' This is the loop bound for tipo 2 and 3, which visit items 1 to longitud. The default -1
   ''' makes those loops run zero times.
   ''' </summary>
   Private _longitud As Int32 = -1
   ''' <summary>
   ''' Only tested as greater than 0 in tipo 2 sections. At the default -1, values stay as decimal
   ''' text.
   ''' </summary>
   Private _caracteres As Int32 = -1
   Private _posicion As Int32 = -1
   Private _descripcion As String = ""
   Private _filler As String = ""
   Public seccionItems As New List(Of seccionItem)
   Public seccionValores As New List(Of seccionValor)
#End Region

#Region "Propiedades Aparentes"
   Public Property id_panel() As Int32
      Get
         Return _id_panel
      End Get
      Set(ByVal Value As Int32)
         _id_panel = Value
      End Set
   End Property
   Public Property id_seccion() As Int32
      Get
         Return _id_seccion
      End Get
      Set(ByVal Value As Int32)
         _id_seccion = Value
      End Set
   End Property
   Public Property tipo() As Int32
      Get
         Return _tipo
      End Get
      Set(ByVal Value As Int32)
         _tipo = Value
      End Set
   End Property
   Public Property longitud() As Int32
      Get
         Return _longitud
      End Get
      Set(ByVal Value As Int32)
         _longitud = Value
      End Set
   End Property
   Public Property caracteres() As Int32
      Get
         Return _caracteres
      End Get
      Set(ByVal Value As Int32)
         _caracteres = Value
      End Set
   End Property
   Public Property posicion() As Int32
      Get
         Return _posicion
      End Get
      Set(ByVal Value As Int32)
         _posicion = Value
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
   Public Property filler() As String
      Get
         Return _filler
      End Get
      Set(ByVal Value As String)
         _filler = Value
      End Set
   End Property
#End Region
   
   ''' <summary>
   ''' Searches in list order and returns the first section with that id_seccion, or Nothing.
   ''' </summary>
   Public Shared Function findSeccionById(ByRef lista As List(Of seccion), ByVal id_seccion As Integer) As seccion
      If lista Is Nothing Then Return Nothing
      For Each instance In lista
         If instance.id_seccion = id_seccion Then Return instance
      Next
      Return Nothing
   End Function

   ''' <summary>
   ''' Matches address_seccion against posicion, not id_seccion, and returns the first section at
   ''' that address or Nothing.
   ''' </summary>
   Public Shared Function findSeccionByAddress(ByRef lista As List(Of seccion), ByVal address_seccion As Integer) As seccion
      If lista Is Nothing Then Return Nothing
      For Each instance In lista
         If instance.posicion = address_seccion Then Return instance
      Next
      Return Nothing
   End Function

End Class
End Namespace
