' One stored setting value: text held in valor and keyed by configuration, panel, section and item
' ids. Each shared finder scans a list in order and returns the first match, or Nothing when
' nothing matches or the list is Nothing. configuracion uses the panel/section/item and
' section/item finders to locate each item it encodes or decodes, and uses clone to copy value
' lists.
Namespace SyriRa
Public Class configuracionValor
#Region "Variables privadas"
    Private _id As Long = -1
    Private _idPanel As Long = -1
    Private _idSeccion As Long = -1
    Private _idItem As Long = -1
    Private _valor As String = ""
    Private _idEstado As Long = -1
#End Region


#Region "Propiedades aparentes"
    Public Property id_configuracion() As Long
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
    Public Property id_item() As Long
        Get
            Return _idItem
        End Get
        Set(ByVal Value As Long)
            _idItem = Value
        End Set
    End Property
    Public Property valor() As String
        Get
            Return _valor
        End Get
        Set(ByVal Value As String)
            _valor = Value
        End Set
    End Property
    Public Property id_estado() As Long
        Get
            Return _idEstado
        End Get
        Set(ByVal Value As Long)
            _idEstado = Value
        End Set
    End Property
#End Region

    Public Overrides Function toString() As String
        ' The text form is the raw valor, for example "1" for a flag item set by configuracion.
        Return _valor
    End Function

    ''' <summary>
    ''' Matches on id_configuracion only, so where several values carry that id, the first one in
    ''' the list is returned.
    ''' </summary>
    Public Shared Function findValorById(ByRef lista As List(Of configuracionValor), ByVal id As Integer) As configuracionValor
        If lista Is Nothing Then Return Nothing
        For Each instance In lista
            If instance.id_configuracion = id Then Return instance
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' All three ids must be equal. Only the first match is ever returned, so later duplicates with
    ''' the same key are never reached.
    ''' </summary>
    Public Shared Function findValorByPanelSeccionItem(ByRef lista As List(Of configuracionValor), ByVal panel As Integer, ByVal seccion As Integer, ByVal item As Integer) As configuracionValor
        If lista Is Nothing Then Return Nothing
        For Each instance In lista
            If instance.id_panel = panel And instance.id_seccion = seccion And instance.id_item = item Then Return instance
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Ignores id_panel. If the list holds values of several panels, the first one in list order
    ''' with this section and item wins.
    ''' </summary>
    Public Shared Function findValorBySeccionItem(ByRef lista As List(Of configuracionValor), ByVal seccion As Integer, ByVal item As Integer) As configuracionValor
        If lista Is Nothing Then Return Nothing
        For Each instance In lista
            If instance.id_seccion = seccion And instance.id_item = item Then Return instance
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies all six fields into a new instance, so later changes to the copy's fields don't touch
    ''' this one.
    ''' </summary>
    Public Function clone() As configuracionValor
        Dim newInst As New configuracionValor

        newInst.id_configuracion = id_configuracion
        newInst.id_estado = id_estado
        newInst.id_item = id_item
        newInst.id_panel = id_panel
        newInst.id_seccion = id_seccion
        newInst.valor = valor

        Return newInst
    End Function

End Class
End Namespace
