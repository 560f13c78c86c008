' Holds one configuration (id and descripcion) with its list of configuracionValor items, and
' converts one seccion's data between a hex string and those items. cargaDataSeccion parses a hex
' string into bytes and writes them into the section's item values, using the layout its tipo
' selects. dataSeccionToString rebuilds the string from the same items. Both methods find items
' either in configuracionSeleccionada for panelSeleccionado or in abonadoSeleccionado.secciones,
' depending on usarConfiguracionAbonado, so that state must be set before either is called. clone
' and copyTo copy each value, so the copies never share configuracionValor objects with the
' source.
Namespace SyriRa
Public Class configuracion
    ''' <summary>
    ''' This instance owns these values. clone and copyTo refill the target's list with clones of
    ''' each one.
    ''' </summary>
    Public configuracionValores As New List(Of configuracionValor)

#Region "Variables privadas"
    ''' <summary>
    ''' Señala si es sólo lectura
    ''' </summary>
    ''' <remarks></remarks>
    Private _soloLectura As Boolean = False
    ''' <summary>
    ''' campo de la tabla mst_configuracion
    ''' </summary>
    ''' <remarks></remarks>
    Private _id As Long = -1
    ''' <summary>
    ''' campo de la tabla mst_configuracion
    ''' </summary>
    ''' <remarks></remarks>
    Private _descripcion As String = ""
#End Region

#Region "Propiedades aparentes"
    ''' <summary>
    ''' Señala si es sólo lectura
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property soloLectura As Boolean
        Get
            Return _soloLectura
        End Get
        Set(ByVal value As Boolean)
            _soloLectura = value
        End Set
    End Property
    ''' <summary>
    ''' campo de la tabla mst_configuracion
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property id() As Long
        Get
            Return _id
        End Get
        Set(ByVal Value As Long)
            _id = Value
        End Set
    End Property
    ''' <summary>
    ''' campo de la tabla mst_configuracion
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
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
        ' The text form is the descripcion alone, so two configurations with the same descripcion
        ' look the same.
        Return _descripcion
    End Function

    ''' <summary>
    ''' Searches in list order and returns the first configuracion whose Long id equals the Integer
    ''' id. It returns Nothing when nothing matches or lista is Nothing.
    ''' </summary>
    Public Shared Function findConfiguracionById(ByRef lista As List(Of configuracion), ByVal id As Integer) As configuracion
        If lista Is Nothing Then Return Nothing
        For Each instance In lista
            If instance.id = id Then Return instance
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' soloLectura is not copied, so the clone always starts with False whatever this instance
    ''' holds.
    ''' </summary>
    Public Function clone() As configuracion
        Dim newCnf As New configuracion
        newCnf.descripcion = descripcion
        newCnf.id = id

        newCnf.configuracionValores.Clear()
        For Each conf In configuracionValores
            newCnf.configuracionValores.Add(conf.clone)
        Next
        Return newCnf
    End Function

    ''' <summary>
    ''' Overwrites descripcion, id and the value list of c but leaves its soloLectura as it was. If
    ''' c is Nothing, the first assignment throws.
    ''' </summary>
    Public Sub copyTo(ByVal c As configuracion)
        c.descripcion = descripcion
        c.id = id

        ' Clearing first makes c end with exactly this instance's values rather than its old ones
        ' followed by these.
        c.configuracionValores.Clear()
        For Each conf In configuracionValores
            c.configuracionValores.Add(conf.clone)
        Next
    End Sub

    ''' <summary>
    ''' Reads datos as pairs of hex digits, one byte per pair. For example, "1F0A" gives bytes 31
    ''' and 10. Any pair that is not hex becomes 0 through Val, and an odd length makes Substring
    ''' throw on the last pair. The string is parsed before tipo is checked, so this also holds for
    ''' tipo 4 and 5.
    ''' </summary>
    Public Sub cargaDataSeccion(ByVal datos As String, ByVal sec As seccion, ByVal usarConfiguracionAbonado As Boolean)

        Dim lista As New List(Of Byte)
        For i As Integer = 0 To datos.Length - 1 Step 2
            lista.Add(CByte(Val("&h" & datos.Substring(i, 2))))
        Next

        ' When sec is Nothing, nothing is written, although datos has already been parsed.
        If Not sec Is Nothing Then


            ' Tipo 1 stores bit flags in one byte, tipo 2 and 3 store one byte per item up to
            ' longitud, and tipo 4 and 5 store the whole string in item 1. For any other tipo, no
            ' item is written.
            Select Case sec.tipo

                Case 1

                    ' Item j + 1 takes bit j of the first byte. For example, byte 05 sets items 1
                    ' and 3 to "1" and the other six to "0". An empty datos makes lista.Item(0)
                    ' throw.
                    For j As Integer = 0 To 7
                        Dim confVal As configuracionValor

                        If usarConfiguracionAbonado = False Then
                            confVal = configuracionValor.findValorByPanelSeccionItem(configuracionSeleccionada.configuracionValores, panelSeleccionado.id, sec.id_seccion, j + 1)
                        Else
                            confVal = configuracionValor.findValorBySeccionItem(abonadoSeleccionado.secciones.configuracionValores, sec.id_seccion, j + 1)
                        End If
                        If Not confVal Is Nothing Then
                            ' Byte And Integer yields an Integer, and any nonzero result counts as
                            ' True.
                            If lista.Item(0) And (1 << j) Then
                                confVal.valor = "1"
                            Else
                                confVal.valor = "0"
                            End If
                        End If
                    Next

                Case 2

                    ' Item k + 1 takes byte k, stored as its decimal text. For example, byte 1F
                    ' gives "31". A section with caracteres keeps the two hex digits that
                    ' seccionForm edits: "1F".
                    For k As Integer = 0 To sec.longitud - 1
                        Dim confVal As configuracionValor
                        If usarConfiguracionAbonado = False Then
                            confVal = configuracionValor.findValorByPanelSeccionItem(configuracionSeleccionada.configuracionValores, panelSeleccionado.id, sec.id_seccion, k + 1)
                        Else
                            confVal = configuracionValor.findValorBySeccionItem(abonadoSeleccionado.secciones.configuracionValores, sec.id_seccion, k + 1)
                        End If

                        If Not confVal Is Nothing Then
                            ' Items past the last parsed byte keep their old valor. With longitud
                            ' 4 and datos "0102", items 3 and 4 are left unchanged.
                            If k < lista.Count Then
                                If sec.caracteres > 0 Then confVal.valor = Right("00" & Hex(lista.Item(k)), 2) Else confVal.valor = lista.Item(k)
                            End If
                        End If
                    Next

                ' Works like tipo 2 but always stores decimal text and has no bound check. A found
                ' item whose index is at or past the byte count makes lista.Item throw.
                Case 3
                    For k As Integer = 0 To sec.longitud - 1
                        Dim confVal As configuracionValor

                        If usarConfiguracionAbonado = False Then
                            confVal = configuracionValor.findValorByPanelSeccionItem(configuracionSeleccionada.configuracionValores, panelSeleccionado.id, sec.id_seccion, k + 1)
                        Else
                            confVal = configuracionValor.findValorBySeccionItem(abonadoSeleccionado.secciones.configuracionValores, sec.id_seccion, k + 1)
                        End If

                        If Not confVal Is Nothing Then
                            ' Assigning a Byte to the String valor stores its decimal text, so 255
                            ' becomes "255".
                            confVal.valor = lista.Item(k)
                        End If
                    Next

                ' Item 1 receives datos exactly as given, hex text included. The parsed bytes are
                ' not used.
                Case 4
                    Dim confVal As configuracionValor
                    If usarConfiguracionAbonado = False Then
                        confVal = configuracionValor.findValorByPanelSeccionItem(configuracionSeleccionada.configuracionValores, panelSeleccionado.id, sec.id_seccion, 1)
                    Else
                        confVal = configuracionValor.findValorBySeccionItem(abonadoSeleccionado.secciones.configuracionValores, sec.id_seccion, 1)
                    End If

                    If Not confVal Is Nothing Then
                        confVal.valor = datos
                    End If

                Case 5
                    Dim confVal As configuracionValor
                    If usarConfiguracionAbonado = False Then
                        confVal = configuracionValor.findValorByPanelSeccionItem(configuracionSeleccionada.configuracionValores, panelSeleccionado.id, sec.id_seccion, 1)
                    Else
                        confVal = configuracionValor.findValorBySeccionItem(abonadoSeleccionado.secciones.configuracionValores, sec.id_seccion, 1)
                    End If

                    If Not confVal Is Nothing Then
                        confVal.valor = datos
                    End If

            End Select

        End If
    End Sub

    ''' <summary>
    ''' The inverse of cargaDataSeccion for the same tipo layouts. The result builds up in the
    ''' function name, so it is "" when sec is Nothing or tipo is not 1 to 5.
    ''' </summary>
    Public Function dataSeccionToString(ByVal sec As seccion, ByVal usarConfiguracionAbonado As Boolean) As String
        dataSeccionToString = ""

        If Not sec Is Nothing Then

            Select Case sec.tipo

                Case 1
                    ' Each found item that is true sets bit j. For example, items 1 and 3 set to
                    ' "1" give 5, which is returned as "05". Missing items leave their bit at 0.
                    ' CBool accepts "1", "0", "True" and "False", but throws on empty or
                    ' non-numeric text.
                    Dim value As Byte = 0
                    For j As Integer = 0 To 7
                        Dim confVal As configuracionValor
                        If usarConfiguracionAbonado = False Then
                            confVal = configuracionValor.findValorByPanelSeccionItem(configuracionSeleccionada.configuracionValores, panelSeleccionado.id, sec.id_seccion, j + 1)
                        Else
                            confVal = configuracionValor.findValorBySeccionItem(abonadoSeleccionado.secciones.configuracionValores, sec.id_seccion, j + 1)
                        End If

                        If Not confVal Is Nothing AndAlso CBool(confVal.valor) = True Then value = value Or (1 << j)
                    Next
                    ' Hex(5) is "5", and padding it then keeping the right two characters gives
                    ' "05".
                    dataSeccionToString = Right("00" & Hex(value), 2)

                Case 2
                    For k As Integer = 0 To sec.longitud - 1
                        Dim confVal As configuracionValor
                        If usarConfiguracionAbonado = False Then
                            confVal = configuracionValor.findValorByPanelSeccionItem(configuracionSeleccionada.configuracionValores, panelSeleccionado.id, sec.id_seccion, k + 1)
                        Else
                            confVal = configuracionValor.findValorBySeccionItem(abonadoSeleccionado.secciones.configuracionValores, sec.id_seccion, k + 1)
                        End If

                        ' Each item becomes two hex digits of its decimal text, so "31" gives
                        ' "1F" (of its hex text when the section has caracteres). Items not found
                        ' are skipped, which can make the result shorter than two digits per item.
                        ' Right keeps only the low two digits, so "256" gives "00".
                        If Not confVal Is Nothing Then dataSeccionToString &= Right("00" & Hex(Val(If(sec.caracteres > 0, "&H", "") & confVal.valor)), 2)
                    Next

                Case 3
                    For k As Integer = 0 To sec.longitud - 1
                        Dim confVal As configuracionValor
                        If usarConfiguracionAbonado = False Then
                            confVal = configuracionValor.findValorByPanelSeccionItem(configuracionSeleccionada.configuracionValores, panelSeleccionado.id, sec.id_seccion, k + 1)
                        Else
                            confVal = configuracionValor.findValorBySeccionItem(abonadoSeleccionado.secciones.configuracionValores, sec.id_seccion, k + 1)
                        End If

                        ' Decimal text becomes two hex digits, so "10" gives "0A". Text that Val
                        ' cannot read counts as 0 and gives "00", and values above 255 keep only
                        ' their low two digits.
                        If Not confVal Is Nothing Then dataSeccionToString &= Right("00" & Hex(Val(confVal.valor)), 2)
                    Next

                ' Item 1's stored string is returned unchanged, or "" when that item is not found.
                Case 4
                    Dim confVal As configuracionValor
                    If usarConfiguracionAbonado = False Then
                        confVal = configuracionValor.findValorByPanelSeccionItem(configuracionSeleccionada.configuracionValores, panelSeleccionado.id, sec.id_seccion, 1)
                    Else
                        confVal = configuracionValor.findValorBySeccionItem(abonadoSeleccionado.secciones.configuracionValores, sec.id_seccion, 1)
                    End If
                    If Not confVal Is Nothing Then dataSeccionToString = confVal.valor

                Case 5
                    Dim confVal As configuracionValor
                    If usarConfiguracionAbonado = False Then
                        confVal = configuracionValor.findValorByPanelSeccionItem(configuracionSeleccionada.configuracionValores, panelSeleccionado.id, sec.id_seccion, 1)
                    Else
                        confVal = configuracionValor.findValorBySeccionItem(abonadoSeleccionado.secciones.configuracionValores, sec.id_seccion, 1)
                    End If

                    If Not confVal Is Nothing Then dataSeccionToString = confVal.valor

            End Select

        End If
    End Function
End Class
End Namespace
