' Shared helpers for the SyriRa forms: closing the program, binding the section, section-group and
' event tables from databaseModule to DataGridViews through a BindingSource, trimming grid
' columns, toggling read/write checkboxes and writing an embedded resource to disk. The grid
' helpers work as a pair. A prepara* call resets the grid and the binding source, binds the table
' for the given panel or abonado and regenerates every column. It also fills eliminarColumnas with
' the names of columns to drop. acomodaColumnas is then called with that list to remove them and
' choose the column that stretches.
Imports serieUSB

Namespace SyriRa
Module mainModule
    Public superuser As Boolean = False

    Public leerSecciones As New List(Of String), escribirSecciones As New List(Of String)
    
#Region "Cerrar programa"
    ''' <summary>
    ''' Returns False only when the user answers No to the confirmation. Passing queryExit False
    ''' skips the dialog, so the method always exits and returns True. The modem instance is killed
    ''' before the configuration is written and Application.Exit is called.
    ''' </summary>
    Public Function endApplication(Optional ByVal queryExit As Boolean = True) As Boolean
        If queryExit AndAlso MsgBox("Seguro que desea salir del programa?", MsgBoxStyle.YesNo, "Salir") = MsgBoxResult.No Then
            Return False
        End If
        modComunicaciones.modemIns.kill()

        writeConfig(APP_CFG_PATH + "config.ini")
        Application.Exit()
        Return True
    End Function
#End Region

#Region "Prepara la tabla de secciones, según se haya seleccionado su uso en la aplicación"
    ''' <summary>
    ''' Either DataSecciones or eliminarColumnas may be Nothing. Without a grid, only the binding
    ''' source is reset and refilled. A Nothing quePanel leaves both the grid and the binding source
    ''' empty.
    ''' </summary>
    Public Sub preparaSecciones(ByRef DataSecciones As DataGridView, _
                                ByRef eliminarColumnas As List(Of String), _
                                ByRef bSource As BindingSource, _
                                ByVal quePanel As panel, _
                                Optional ByVal leerEscribir As Boolean = False, _
                                Optional ByVal seleccionadas As Boolean = False)
        ' usado para la manipulacion de las tablas en SyriRa


        If eliminarColumnas IsNot Nothing Then
            eliminarColumnas.Clear()
        End If

        If DataSecciones IsNot Nothing Then
            ' Discards any pending cell edit so it is not pushed into the table about to be
            ' detached.
            DataSecciones.CancelEdit()
            DataSecciones.AutoGenerateColumns = False
            DataSecciones.DataSource = Nothing
            DataSecciones.Columns.Clear()
            'no queda otra que regenerarlas, y despues eliminar las que hay que eliminar
        End If
        ' Sort and Filter are cleared before the data source changes, because they name columns of
        ' the old table that the new source may lack.
        bSource.Filter = ""
        bSource.Sort = ""
        bSource.DataSource = Nothing
        bSource.Clear()

        If quePanel Is Nothing Then Return

        bSource.DataSource = databaseModule.getSeccionesTable(quePanel)
        ' The table returned for the panel must contain an id_seccion column, or setting this sort
        ' fails.
        bSource.Sort = "id_seccion"
        bSource.Filter = ""

        If DataSecciones IsNot Nothing Then
            ' Turned on before DataSource is set, so that the columns come from the table; the
            ' loop below only marks the unwanted ones.
            DataSecciones.AutoGenerateColumns = True
            DataSecciones.DataSource = bSource
        End If

        If DataSecciones IsNot Nothing Then
            ' Names are matched in lower case, but the list stores fila.Name unchanged so
            ' acomodaColumnas can remove by the grid's own name. Example: columns id_seccion,
            ' descripcion, leer, escribir, seleccionada and id_panel, with leerEscribir True and
            ' seleccionadas False. Only seleccionada and id_panel are listed for removal.
            For Each fila As DataGridViewColumn In DataSecciones.Columns
                Select Case fila.Name.ToLower
                    Case "id_seccion"
                        fila.HeaderText = "Sección"
                    Case "descripcion"
                        fila.HeaderText = "Descripción"
                    Case "leer", "escribir"
                        If leerEscribir = False Then
                            If eliminarColumnas IsNot Nothing Then
                                eliminarColumnas.Add(fila.Name)
                            End If
                        End If
                    Case "seleccionada"
                        If seleccionadas = False Then
                            If eliminarColumnas IsNot Nothing Then
                                eliminarColumnas.Add(fila.Name)
                            End If
                        End If
                    Case Else
                        If eliminarColumnas IsNot Nothing Then
                            eliminarColumnas.Add(fila.Name)
                        End If
                End Select
            Next
        End If
    End Sub


#End Region

#Region "acomodaColumnas: Elimina las columnas especificadas y hace sitio para las de los parámetros"
    ''' <summary>
    ''' Every name in eliminarColumnas must exist in DataGV, because removing a missing name throws.
    ''' The list itself must not be Nothing. columnaFill is an index counted after the removals.
    ''' Example: 3 columns remain and columnaFill is -1, so index 2 takes the Fill mode. Columns in
    ''' agregarColumnas are appended after the fill column has been chosen, so they are never the
    ''' default fill column.
    ''' </summary>
    Public Sub acomodaColumnas(ByRef DataGV As DataGridView, ByRef eliminarColumnas As List(Of String), Optional ByVal columnaFill As Integer = -1, Optional ByVal agregarColumnas As List(Of DataGridViewColumn) = Nothing)
        DataGV.SuspendLayout()
        For Each nombre As String In eliminarColumnas
            DataGV.Columns.Remove(nombre)
        Next
        ' With no columns left there is no index to fill, so the method returns early.
        ' ResumeLayout is still called to balance the SuspendLayout above.
        If DataGV.Columns.Count = 0 Then DataGV.ResumeLayout(True) : Exit Sub

        If columnaFill < 0 Then _
            columnaFill = DataGV.Columns.Count - 1

        DataGV.Columns(columnaFill).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        If agregarColumnas IsNot Nothing Then
            DataGV.Columns.AddRange(agregarColumnas.ToArray)
        End If
        DataGV.ResumeLayout(True)

    End Sub
#End Region

#Region "Obtiene una tabla de eventos (vacía o con eventos) según prepara, relacionada con un panel/abonado"
    ''' <summary>
    ''' Same reset-and-rebind sequence as preparaSecciones, keyed on an abonado instead of a panel.
    ''' Rows are sorted by orden descending, so the highest orden comes first. Only the five named
    ''' columns survive, and DisplayIndex fixes their order 0 to 4 whatever order the table gives
    ''' them.
    ''' </summary>
    Public Sub preparaEventos(ByRef DataEventos As DataGridView, _
                              ByRef eliminarColumnas As List(Of String), _
                              ByRef bSource As BindingSource, _
                              ByVal queAbonado As abonado)
        ' usado para la manipulación de las tablas de eventos en SyriRa


        If eliminarColumnas IsNot Nothing Then
            eliminarColumnas.Clear()
        End If

        If DataEventos IsNot Nothing Then
            DataEventos.CancelEdit()
            DataEventos.AutoGenerateColumns = False
            DataEventos.DataSource = Nothing
            DataEventos.Columns.Clear()

        End If
        bSource.Filter = ""
        bSource.Sort = ""
        bSource.DataSource = Nothing
        bSource.Clear()

        If queAbonado Is Nothing Then Return

        bSource.DataSource = databaseModule.getEventosTable(queAbonado)
        bSource.Sort = "orden DESC"
        bSource.Filter = ""

        'no queda otra que regenerarlas, y despues eliminar las que hay que eliminar
        If DataEventos IsNot Nothing Then
            DataEventos.AutoGenerateColumns = True
            DataEventos.DataSource = bSource

            For Each fila As DataGridViewColumn In DataEventos.Columns
                Select Case fila.Name.ToLower
                    Case "orden"
                        fila.HeaderText = "ID"
                        fila.DisplayIndex = 0
                    Case "fecha"
                        fila.HeaderText = "Fecha"
                        fila.DisplayIndex = 1
                        ' The format only takes effect when the fecha values are dates. It shows
                        ' day/month/year and 24-hour time, for example 05/03/2021 14:07.
                        fila.DefaultCellStyle.Format = "dd/MM/yyyy HH:mm"
                    Case "evento"
                        fila.DisplayIndex = 2
                    Case "texto_parametro"
                        fila.HeaderText = "Origen"
                        fila.DisplayIndex = 3
                    Case "parametro"
                        fila.HeaderText = "Parámetro"
                        fila.DisplayIndex = 4
                    Case Else
                        If eliminarColumnas IsNot Nothing Then
                            eliminarColumnas.Add(fila.Name)
                        End If
                End Select
            Next
        End If
    End Sub

#End Region

#Region "Prepara la tabla de grupos secciones, según se haya seleccionado su uso en la aplicación"
    ''' <summary>
    ''' Same sequence as preparaSecciones for section groups. It sorts by nombre and keeps nombre,
    ''' plus leer and escribir only when leerEscribir is True. There is no seleccionada case, so
    ''' such a column would fall under Case Else and be removed.
    ''' </summary>
    Public Sub preparaGruposSecciones(ByRef DataGruposSecciones As DataGridView, _
                ByRef eliminarColumnas As List(Of String), _
                ByRef bSource As BindingSource, _
                ByVal quePanel As panel, _
                Optional ByVal leerEscribir As Boolean = False)
        ' usado para la manipulación de las tablas en SyriRa


        If eliminarColumnas IsNot Nothing Then
            eliminarColumnas.Clear()
        End If

        If DataGruposSecciones IsNot Nothing Then
            DataGruposSecciones.CancelEdit()
            DataGruposSecciones.AutoGenerateColumns = False
            DataGruposSecciones.DataSource = Nothing
            DataGruposSecciones.Columns.Clear()
            'no queda otra que regenerarlas, y despues eliminar las que hay que eliminar
        End If
        bSource.Filter = ""
        bSource.Sort = ""
        bSource.DataSource = Nothing
        bSource.Clear()

        If quePanel Is Nothing Then Return

        bSource.DataSource = databaseModule.getGruposSeccionesTable(quePanel)
        bSource.Sort = "nombre"
        bSource.Filter = ""

        If DataGruposSecciones IsNot Nothing Then
            DataGruposSecciones.AutoGenerateColumns = True
            DataGruposSecciones.DataSource = bSource
        End If

        If DataGruposSecciones IsNot Nothing Then
            For Each fila As DataGridViewColumn In DataGruposSecciones.Columns
                Select Case fila.Name.ToLower
                    Case "nombre"
                        fila.HeaderText = "Nombre"
                    Case "leer", "escribir"
                        If leerEscribir = False Then
                            If eliminarColumnas IsNot Nothing Then
                                eliminarColumnas.Add(fila.Name)
                            End If
                        End If
                    Case Else
                        If eliminarColumnas IsNot Nothing Then
                            eliminarColumnas.Add(fila.Name)
                        End If
                End Select
            Next
        End If
    End Sub

    ''' <summary>
    ''' Toggles the Leer or Escribir cell of a sections grid that is about to be edited.
    ''' </summary>
    Public Sub marcaLeerEscribir(ByVal grilla As DataGridView, ByVal e As DataGridViewCellCancelEventArgs)
        ' Intended for a CellBeginEdit handler. The column is recognised by its header text, while
        ' the cells are reached by the names Leer and Escribir. Checking one box first clears the
        ' other, so a row is never marked both read and write.
        If grilla.Columns(e.ColumnIndex).HeaderText.ToUpper = "LEER" Then
            grilla.Rows(e.RowIndex).Cells("Escribir").Value = False
            grilla.Rows(e.RowIndex).Cells("Leer").Value = Not (grilla.Rows(e.RowIndex).Cells("Leer").Value)
        ElseIf grilla.Columns(e.ColumnIndex).HeaderText.ToUpper = "ESCRIBIR" Then
            grilla.Rows(e.RowIndex).Cells("Leer").Value = False
            grilla.Rows(e.RowIndex).Cells("Escribir").Value = Not (grilla.Rows(e.RowIndex).Cells("Escribir").Value)
        End If
        ' Cancelling the edit stops the grid's own toggle, so each click flips the value exactly
        ' once, through the code above.
        e.Cancel = True
        ' Mono still toggles the check cell's own editing copy after the cancelled edit and draws
        ' the box from that copy while it is marked as changed, so once the click is over the mark
        ' is cleared and the box shows the cell's Value again.
        Dim celda As IDataGridViewEditingCell = TryCast(grilla.Rows(e.RowIndex).Cells(e.ColumnIndex), IDataGridViewEditingCell)
        ' Cells that are not editing cells give Nothing from the cast, so nothing is deferred for
        ' them.
        If celda IsNot Nothing Then
            grilla.BeginInvoke(New MethodInvoker(Sub()
                                                     celda.EditingCellValueChanged = False
                                                     grilla.InvalidateCell(CType(celda, DataGridViewCell))
                                                 End Sub))
        End If
    End Sub


#End Region

#Region "Extrae recursos del programa a disco"
    ''' <summary>
    ''' Returns False when the resource name is not found. A resource that exists but is not a byte
    ''' array makes the cast throw instead.
    ''' </summary>
    Public Function ExtractResourceToDisk(ByVal ResourceName As String, ByVal FileToExtractTo As String) As Boolean
        Dim ByteBuffer() As Byte
        ByteBuffer = CType(My.Resources.ResourceManager.GetObject(ResourceName), Byte())
        If ByteBuffer Is Nothing Then Return False

        ' FileMode.Create replaces any existing file at the target path.
        Using oStream As New IO.FileStream(FileToExtractTo, IO.FileMode.Create)
            oStream.Write(ByteBuffer, 0, ByteBuffer.Length)
            oStream.Flush()
            oStream.Close()
        End Using

        Return True
    End Function

#End Region


End Module
End Namespace
