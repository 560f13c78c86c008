' Holds a subscriber record (abonado) and an event record (abonadoEvento). abonado keeps its
' address, two phones, three contact slots and a configuracion object. Its formatting methods turn
' these into display strings, resolving province and contact descriptions from the shared lists in
' databaseModule at call time. findAbonadoByName searches a list by name, and each class's copyTo
' pushes its scalar fields into another instance. abonadoEvento implements IComparable on orden,
' so sorting a List(Of abonadoEvento) puts the events in ascending orden.
Imports System.Linq
Namespace SyriRa
Public Class abonado
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Linear scan that returns the first item whose nombre and apellido both match exactly,
    ''' case-sensitive and with no trimming. It returns Nothing for a Nothing list, an empty list or
    ''' no match. The list is only read.
    ''' </summary>
    Public Shared Function findAbonadoByName(ByRef lista As List(Of abonado), ByVal nombre As String, ByVal apellido As String) As abonado
        If lista Is Nothing Then Return Nothing
        For Each item As abonado In lista
            If item.nombre = nombre And item.apellido = apellido Then
                Return item
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Each instance creates its own configuracion. copyTo does not transfer it, so a destination
    ''' keeps whatever secciones it already had.
    ''' </summary>
    Public secciones As New configuracion
    ''' <summary>
    ''' Integer fields here start at -1 and string fields at an empty string. The Trim calls in the
    ''' formatting methods therefore work on a fresh instance without any assignments.
    ''' </summary>
    Private _id_abonado As Integer = -1
    Property id_abonado() As Integer
        Get
            Return _id_abonado
        End Get
        Set(value As Integer)
            _id_abonado = value
        End Set
    End Property
    Private _codigo As String = ""
    Property codigo() As String
        Get
            Return _codigo
        End Get
        Set(value As String)
            _codigo = value
        End Set
    End Property
    Private _id_panel As Integer = -1
    Property id_panel() As Integer
        Get
            Return _id_panel
        End Get
        Set(value As Integer)
            _id_panel = value
        End Set
    End Property
    Private _id_configuracion As Integer = -1
    Property id_configuracion() As Integer
        Get
            Return _id_configuracion
        End Get
        Set(value As Integer)
            _id_configuracion = value
        End Set
    End Property
    Private _apellido As String = ""
    Property apellido() As String
        Get
            Return _apellido
        End Get
        Set(value As String)
            _apellido = value
        End Set
    End Property
    Private _nombre As String = ""
    Property nombre() As String
        Get
            Return _nombre
        End Get
        Set(value As String)
            _nombre = value
        End Set
    End Property
    Private _calle As String = ""
    Property calle() As String
        Get
            Return _calle
        End Get
        Set(value As String)
            _calle = value
        End Set
    End Property
    Private _numero As String = ""
    Property numero() As String
        Get
            Return _numero
        End Get
        Set(value As String)
            _numero = value
        End Set
    End Property
    Private _piso As String = ""
    Property piso() As String
        Get
            Return _piso
        End Get
        Set(value As String)
            _piso = value
        End Set
    End Property
    Private _depto As String = ""
    Property depto() As String
        Get
            Return _depto
        End Get
        Set(value As String)
            _depto = value
        End Set
    End Property
    Private _localidad As String = ""
    Property localidad() As String
        Get
            Return _localidad
        End Get
        Set(value As String)
            _localidad = value
        End Set
    End Property
    Private _id_provincia As Integer = -1
    Property id_provincia() As Integer
        Get
            Return _id_provincia
        End Get
        Set(value As Integer)
            _id_provincia = value
        End Set
    End Property
    Private _cp As String = ""
    Property cp() As String
        Get
            Return _cp
        End Get
        Set(value As String)
            _cp = value
        End Set
    End Property
    Private _tel1 As String = ""
    Property tel1() As String
        Get
            Return _tel1
        End Get
        Set(value As String)
            _tel1 = value
        End Set
    End Property
    Private _tel2 As String = ""
    Property tel2() As String
        Get
            Return _tel2
        End Get
        Set(value As String)
            _tel2 = value
        End Set
    End Property
    Private _ref_contacto1 As String = ""
    Property ref_contacto1() As String
        Get
            Return _ref_contacto1
        End Get
        Set(value As String)
            _ref_contacto1 = value
        End Set
    End Property
    Private _id_contacto1 As Integer = -1
    Property id_contacto1() As Integer
        Get
            Return _id_contacto1
        End Get
        Set(value As Integer)
            _id_contacto1 = value
        End Set
    End Property
    Private _tel_contacto1 As String = ""
    Property tel_contacto1() As String
        Get
            Return _tel_contacto1
        End Get
        Set(value As String)
            _tel_contacto1 = value
        End Set
    End Property
    Private _ref_contacto2 As String = ""
    Property ref_contacto2() As String
        Get
            Return _ref_contacto2
        End Get
        Set(value As String)
            _ref_contacto2 = value
        End Set
    End Property
    Private _id_contacto2 As Integer = -1
    Property id_contacto2() As Integer
        Get
            Return _id_contacto2
        End Get
        Set(value As Integer)
            _id_contacto2 = value
        End Set
    End Property
    Private _tel_contacto2 As String = ""
    Property tel_contacto2() As String
        Get
            Return _tel_contacto2
        End Get
        Set(value As String)
            _tel_contacto2 = value
        End Set
    End Property
    Private _ref_contacto3 As String = ""
    Property ref_contacto3() As String
        Get
            Return _ref_contacto3
        End Get
        Set(value As String)
            _ref_contacto3 = value
        End Set
    End Property
    Private _id_contacto3 As Integer = -1
    Property id_contacto3() As Integer
        Get
            Return _id_contacto3
        End Get
        Set(value As Integer)
            _id_contacto3 = value
        End Set
    End Property
    Private _tel_contacto3 As String = ""
    Property tel_contacto3() As String
        Get
            Return _tel_contacto3
        End Get
        Set(value As String)
            _tel_contacto3 = value
        End Set
    End Property
    Private _observaciones As String = ""
    ''' <summary>
    ''' There is no As clause, so the property is typed Object. Whatever is assigned is converted to
    ''' String when it is stored in _observaciones.
    ''' </summary>
    Property observaciones()
        Get
            Return _observaciones
        End Get
        Set(value)
            _observaciones = value
        End Set
    End Property
    ''' <summary>
    ''' Last name is upper-cased and first name is proper-cased, both trimmed, and either part is
    ''' dropped when blank. Example: apellido " perez ", nombre "juan carlos" gives "PEREZ, Juan
    ''' Carlos". If only nombre is set, it is upper-cased, for example "JUAN". This logic is
    ''' identical to ToString.
    ''' </summary>
    Function nombreCompleto() As String
        If _apellido.Trim() <> "" Then
            If _nombre.Trim() <> "" Then
                Return _apellido.ToUpper.Trim() & ", " & StrConv(_nombre.Trim(), VbStrConv.ProperCase)
            Else
                Return _apellido.ToUpper.Trim()
            End If
        Else
            If _nombre.Trim() <> "" Then
                Return _nombre.ToUpper.Trim()
            Else
                Return ""
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns exactly two lines: the street line first, then locality, postcode and province.
    ''' </summary>
    Function direccionCompleta() As String()
        Dim ret As New List(Of String)
        Dim sRet As String = ""
        sRet = sRet & StrConv(calle.Trim(), VbStrConv.ProperCase)
        ' Val reads the leading numeric part of numero, so "742" gives "742" and "12bis" gives
        ' "12". A blank number yields " 0" after the street.
        sRet = sRet & " " & Val(numero).ToString()
        If piso.Trim <> "" Then
            sRet = sRet & ", Piso " & piso.Trim
            If depto.Trim <> "" Then sRet = sRet & " Departamento " & depto.Trim
        ElseIf depto.Trim <> "" Then
            sRet = sRet & ", Departamento " & depto.Trim
        End If
        ret.Add(sRet.Trim())
        sRet = StrConv(localidad.Trim(), VbStrConv.ProperCase)
        ' The postcode also goes through Val, so "0123" prints as "(123)". A value starting with
        ' letters, such as "B1900", prints as "(0)".
        sRet = sRet & " (" & Val(cp).ToString() & ")"
        ' The province text comes from looking up id_provincia in databaseModule.provincias, then
        ' trimming and proper-casing its descripcion.
        sRet = sRet & ", " & StrConv(provincia.findProvinciaById(databaseModule.provincias, id_provincia).descripcion.Trim(), VbStrConv.ProperCase)
        ret.Add(sRet.Trim())
        Return ret.ToArray
    End Function
    ''' <summary>
    ''' Builds one line per contact slot whose reference name is non-blank, so it returns between
    ''' zero and three entries. A slot with a phone but a blank reference is skipped. A filled slot
    ''' 3 after empty slots 1 and 2 gives a single-element array.
    ''' </summary>
    Function datosContactos() As String()
        Dim ret As New List(Of String)
        Dim sRet As String = ""
        sRet = StrConv(ref_contacto1, VbStrConv.ProperCase).Trim()
        If sRet <> "" Then
            ' The contact type comes from databaseModule.contactos by id. Example: ref "maria",
            ' descripcion "vecina", tel "4444" gives "Maria (Vecina): 4444".
            sRet = sRet & " (" & StrConv(contacto.findContactoById(databaseModule.contactos, id_contacto1).descripcion, VbStrConv.ProperCase).Trim() & ")"
            sRet = sRet & ": " & tel_contacto1
            ret.Add(sRet.Trim())
        End If
        ' The same pattern is repeated for slot 2 and then slot 3, each read independently of the
        ' others.
        sRet = StrConv(ref_contacto2, VbStrConv.ProperCase).Trim()
        If sRet <> "" Then
            sRet = sRet & " (" & StrConv(contacto.findContactoById(databaseModule.contactos, id_contacto2).descripcion, VbStrConv.ProperCase).Trim() & ")"
            sRet = sRet & ": " & tel_contacto2
            ret.Add(sRet.Trim())
        End If
        sRet = StrConv(ref_contacto3, VbStrConv.ProperCase).Trim()
        If sRet <> "" Then
            sRet = sRet & " (" & StrConv(contacto.findContactoById(databaseModule.contactos, id_contacto3).descripcion, VbStrConv.ProperCase).Trim() & ")"
            sRet = sRet & ": " & tel_contacto3
            ret.Add(sRet.Trim())
        End If
        Return ret.ToArray
    End Function
    ''' <summary>
    ''' This duplicates nombreCompleto, so any change to name formatting has to be made in both
    ''' places to keep them consistent.
    ''' </summary>
    Public Overrides Function ToString() As String
        If _apellido.Trim() <> "" Then
            If _nombre.Trim() <> "" Then
                Return _apellido.ToUpper.Trim() & ", " & StrConv(_nombre.Trim(), VbStrConv.ProperCase)
            Else
                Return _apellido.ToUpper.Trim()
            End If
        Else
            If _nombre.Trim() <> "" Then
                Return _nombre.ToUpper.Trim()
            Else
                Return ""
            End If
        End If
    End Function
    ''' <summary>
    ''' Blankness is tested on trimmed values, but the original untrimmed values are returned.
    ''' Example: tel1 "4321", tel2 "5555" gives "4321 / 5555". tel1 blank and tel2 "5555" gives
    ''' "5555".
    ''' </summary>
    Function telefonos() As String
        If _tel1.Trim() <> "" Then
            If _tel2.Trim() <> "" Then
                Return _tel1 & " / " & _tel2
            Else
                Return _tel1
            End If
        Else
            If _tel2.Trim() <> "" Then
                Return _tel2
            Else
                Return ""
            End If
        End If
    End Function
    ''' <summary>
    ''' Copies all 25 backing fields through the destination's property setters. secciones is left
    ''' untouched, and a Nothing destination makes the call a no-op. The destination reference
    ''' itself is never reassigned.
    ''' </summary>
    Sub copyTo(ByRef destino As abonado)
        If destino Is Nothing Then Return
        With destino
            .apellido = _apellido
            .calle = _calle
            .codigo = _codigo
            .cp = _cp
            .depto = _depto
            .id_abonado = _id_abonado
            .id_configuracion = _id_configuracion
            .id_contacto1 = _id_contacto1
            .id_contacto2 = _id_contacto2
            .id_contacto3 = _id_contacto3
            .id_panel = _id_panel
            .id_provincia = _id_provincia
            .localidad = _localidad
            .nombre = _nombre
            .numero = _numero
            .observaciones = _observaciones
            .piso = _piso
            .ref_contacto1 = _ref_contacto1
            .ref_contacto2 = _ref_contacto2
            .ref_contacto3 = _ref_contacto3
            .tel_contacto1 = _tel_contacto1
            .tel_contacto2 = _tel_contacto2
            .tel_contacto3 = _tel_contacto3
            .tel1 = _tel1
            .tel2 = _tel2
        End With
    End Sub
End Class
''' <summary>
''' Plain event row with -1 defaults for its integer fields, ordered only by orden.
''' </summary>
Public Class abonadoEvento
    Implements IComparable(Of abonadoEvento)
    Public Function CompareTo(other As abonadoEvento) As Integer Implements IComparable(Of abonadoEvento).CompareTo
        ' other must not be Nothing because its field is read directly. Example: orden 2 against 5
        ' gives a negative result, so 2 sorts first. Equal orden values compare as 0, and
        ' List.Sort does not keep their prior relative order.
        Return Me._orden.CompareTo(other._orden)
    End Function

    Public Sub New()
    End Sub
    Private _id_abonado As Integer = -1
    Property id_abonado() As Integer
        Get
            Return _id_abonado
        End Get
        Set(value As Integer)
            _id_abonado = value
        End Set
    End Property
    Private _id_evento As Integer = -1
    Property id_evento() As Integer
        Get
            Return _id_evento
        End Get
        Set(value As Integer)
            _id_evento = value
        End Set
    End Property
    Private _id_tipo As Integer = -1
    Property id_tipo() As Integer
        Get
            Return _id_tipo
        End Get
        Set(value As Integer)
            _id_tipo = value
        End Set
    End Property
    Private _id_panel As Integer = -1
    Property id_panel() As Integer
        Get
            Return _id_panel
        End Get
        Set(value As Integer)
            _id_panel = value
        End Set
    End Property
    ''' <summary>
    ''' With no initializer this starts as the Date default, 1/1/0001 00:00:00, and copyTo copies it
    ''' as is.
    ''' </summary>
    Private _fecha As Date
    Property fecha() As Date
        Get
            Return _fecha
        End Get
        Set(value As Date)
            _fecha = value
        End Set
    End Property
    Private _parametro As Integer = -1
    Property parametro() As Integer
        Get
            Return _parametro
        End Get
        Set(value As Integer)
            _parametro = value
        End Set
    End Property
    ''' <summary>
    ''' The default of -1 makes events with no orden assigned sort before any event with orden zero
    ''' or higher.
    ''' </summary>
    Private _orden As Integer = -1
    Property orden() As Integer
        Get
            Return _orden
        End Get
        Set(value As Integer)
            _orden = value
        End Set
    End Property
    ''' <summary>
    ''' Copies all seven fields. A Nothing destination does nothing.
    ''' </summary>
    Public Sub copyTo(ByRef destino As abonadoEvento)
        If destino Is Nothing Then Return
        With destino
            .id_abonado = _id_abonado
            .id_evento = _id_evento
            .id_tipo = _id_tipo
            .id_panel = _id_panel
            .fecha = _fecha
            .parametro = _parametro
            .orden = _orden
        End With
    End Sub
End Class
End Namespace
