Namespace SyriRa
''' <summary>
''' User record; the property nombre holds the user name.
''' </summary>
Public Class usuario

#Region "campos de la tabla sup_usuario"
   Private _id_usuario As Long
   Private _usuario As String
   Private _password As String
   Private _nivel As Long
#End Region

   Public Property id_usuario() As Long
      Get
         Return _id_usuario
      End Get
      Set(ByVal Value As Long)
         _id_usuario = Value
      End Set
   End Property
   Public Property nombre() As String
      Get
         Return _usuario
      End Get
      Set(ByVal Value As String)
         _usuario = Value
      End Set
   End Property
   Public Property password() As String
      Get
         Return _password
      End Get
      Set(ByVal Value As String)
         _password = Value
      End Set
   End Property
   Public Property nivel() As Long
      Get
         Return _nivel
      End Get
      Set(ByVal Value As Long)
         _nivel = Value
      End Set
   End Property


   ''' <summary>
   ''' Returns the first user whose nombre equals name, or Nothing when there is no match or the list is
   ''' Nothing.
   ''' </summary>
   Public Shared Function findUserByName(ByRef lista As List(Of usuario), ByVal name As String) As usuario
      If lista Is Nothing Then Return Nothing
      For Each instance In lista
         If instance.nombre = name Then Return instance
      Next
      Return Nothing
   End Function

End Class
End Namespace
