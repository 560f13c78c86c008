Imports System.Data
Imports JetOleDb
Imports System.IO
Imports System.Runtime


Namespace SyriRa
''' <summary>
''' Loads and saves the program's records through OLE DB connections to Jet databases and keeps them
''' in module-wide lists that other code reads. initDBs must run first: it extracts data.mdb and
''' local.mdb from embedded resources when they are absent and opens dataConn, which is only read,
''' and localConn, which takes every insert, update and delete. initImportDB opens a third file that
''' readAbonados and getAbonadosTable can read instead of local.mdb. Child rows attach to parents
''' found in lists filled earlier, so panels load before sections, sections before items and values,
''' and configurations before their values. Save methods insert when the key is negative, taking max
''' plus one as the new key, and update otherwise.
''' </summary>
Module databaseModule

    ''' <summary>
    ''' Set by initDBs on data.mdb; every method that uses it only runs select queries.
    ''' </summary>
    Public dataConn As OleDbConnection
    ''' <summary>
    ''' Set by initDBs on local.mdb; all inserts, updates and deletes in this module go through this
    ''' connection.
    ''' </summary>
    Public localConn As OleDbConnection
    ''' <summary>
    ''' Nothing until initImportDB is called; each call closes and replaces the previous one.
    ''' </summary>
    Public importConn As OleDbConnection

    ''' <summary>
    ''' Each read method calls Clear on its list instead of assigning a new one, so any reference to
    ''' these lists held elsewhere sees the reloaded contents.
    ''' </summary>
    Public usuarios As New List(Of usuario)
    Public abonados As New List(Of abonado)
    Public abonadosEventos As New List(Of abonadoEvento)
    Public configuraciones As New List(Of configuracion)
    Public gruposSecciones As New List(Of grupoSecciones)
    Public paneles As New List(Of panel)
    Public provincias As New List(Of provincia)
    Public contactos As New List(Of contacto)
    Public eventos As New List(Of evento)

    ''' <summary>
    ''' Current selections, all Nothing at start. Only abonadoSeleccionado is used here:
    ''' verificaMaximaCantidadEventos passes it to readEventosAbonados, so while it is Nothing the
    ''' event cap counts the events of every subscriber together.
    ''' </summary>
    Public abonadoSeleccionado As abonado = Nothing
    Public panelSeleccionado As panel = Nothing
    Public seccionSeleccionada As seccion = Nothing
    Public configuracionSeleccionada As configuracion = Nothing
    Public grupoSeccionesSeleccionado As grupoSecciones = Nothing

    ''' <summary>
    ''' Returns False at the first step that fails and True only when both connections are open. A
    ''' connection opened before the failure stays open; for example, if data.mdb opens but
    ''' local.mdb cannot be extracted, dataConn is open and localConn is not set.
    ''' </summary>
    Public Function initDBs() As Boolean
        ' APP_DB_PATH is joined to the file name with no separator, so it must already end with
        ' one.
        Dim pathDB As String = APP_DB_PATH & "data.mdb"

        ' The resource is extracted only when the file is missing, so an existing database and the
        ' data in it are never overwritten.
        If Not File.Exists(pathDB) Then
            Try
                ExtractResourceToDisk("data_mdb", pathDB)
                ' Existence is checked again after extraction, because extraction may finish
                ' without an exception and still not have written the file.
                If Not File.Exists(pathDB) Then Return False
            Catch ex As Exception
                Return False
            End Try
        End If

        Try
            ' Jet 4.0 provider with a database password in the connection string; local.mdb below
            ' is opened without one.
            Dim conStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pathDB & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER"

            dataConn = New OleDbConnection(conStr)
            dataConn.Open()
        Catch ex As Exception
            Return False
        End Try

        pathDB = APP_DB_PATH & "local.mdb"
        If Not File.Exists(pathDB) Then
            Try
                ExtractResourceToDisk("local_mdb", pathDB)
                If Not File.Exists(pathDB) Then Return False
            Catch ex As Exception
                Return False
            End Try
        End If

        Try
            Dim conStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pathDB & ";"

            localConn = New OleDbConnection(conStr)
            localConn.Open()
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Returns False without touching importConn when the file does not exist. If Open throws after
    ''' the previous connection was closed, importConn holds the new unopened connection and the
    ''' function returns False.
    ''' </summary>
    Public Function initImportDB(ByVal archivo As String) As Boolean
        If Not File.Exists(archivo) Then Return False

        Try
            Dim conStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & archivo & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER"

            ' The old import connection is closed and disposed before the new one is made, so only
            ' one import file is open at a time.
            If Not importConn Is Nothing Then
                importConn.Close()
                importConn.Dispose()
                importConn = Nothing
            End If

            importConn = New OleDbConnection(conStr)
            importConn.Open()
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Returns -1 when the column is absent (the indexer throws), Null (DBNull is not Integer) or
    ''' not an Int32, so a Short or Double column also gives -1. Many save methods treat a negative
    ''' key as a new record, so a row whose key reads back as -1 is inserted again when saved.
    ''' </summary>
    Private Function getIntegerFromDataReader(ByRef dr As OleDbDataReader, ByVal item As String) As Integer
        Dim ret As Integer = -1

        Try
            Dim obj = dr(item)

            If TypeOf obj Is Integer Then
                ret = CType(obj, Integer)
            Else
                ret = -1
            End If
        Catch ex As Exception
            ret = -1
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Falls back to 1 January 2000 at midnight for an absent, Null or non-date column, so callers
    ''' always get a real Date.
    ''' </summary>
    Private Function getDateFromDataReader(ByRef dr As OleDbDataReader, ByVal item As String) As Date
        Dim ret As Date = New DateTime(2000, 1, 1, 0, 0, 0)

        Try
            Dim obj = dr(item)

            If TypeOf obj Is Date Then
                ret = CType(obj, Date)
            Else
                ret = New DateTime(2000, 1, 1, 0, 0, 0)
            End If
        Catch ex As Exception
            ret = New DateTime(2000, 1, 1, 0, 0, 0)
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Converts an Int32 column to its decimal text, for example 3 becomes "3". Null and
    ''' non-integer values give "", which saveAbonado writes back as Null, so a Null floor survives
    ''' a read and save.
    ''' </summary>
    Private Function getIntegerToStringFromDataReader(ByRef dr As OleDbDataReader, ByVal item As String) As String
        Dim ret As String = ""

        Try
            Dim obj = dr(item)

            If TypeOf obj Is Integer Then
                ret = obj.ToString
            Else
                ret = ""
            End If
        Catch ex As Exception
            ret = ""
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Null, absent or non-string columns become "", so string fields filled through this helper
    ''' are never Nothing.
    ''' </summary>
    Private Function getStringFromDataReader(ByRef dr As OleDbDataReader, ByVal item As String) As String
        Dim ret As String = ""

        Try
            Dim obj = dr(item)

            If TypeOf obj Is String Then
                ret = CType(obj, String)
            Else
                ret = ""
            End If
        Catch ex As Exception
            ret = ""
        End Try

        Return ret
    End Function

    ' Agrega un parametro de texto; si vacioComoNulo, un texto vacio se guarda como Null
    Private Sub agregarParametroTexto(ByVal cmd As OleDbCommand, ByVal valor As String, ByVal vacioComoNulo As Boolean)
        ' The name is "@p" plus the current parameter count, giving @p0, @p1 and so on. OleDb
        ' binds "?" markers by position, so the names only need to differ and the order of the
        ' calls must match the order of the markers in the SQL.
        Dim param As OleDbParameter = cmd.Parameters.Add("@p" & cmd.Parameters.Count, OleDbType.VarWChar)

        ' In Visual Basic a Nothing string equals "", so Nothing is treated as empty here as well.
        If valor = "" Then
            If vacioComoNulo Then
                param.Value = DBNull.Value
            Else
                param.Value = ""
            End If
        Else
            param.Value = valor
        End If
    End Sub


#Region "usuarios"

    ''' <summary>
    ''' Returns False as soon as a row fails, leaving usuarios with only the rows read before it.
    ''' Unlike the other columns, id_usuario and nivel are taken straight from the reader without
    ''' the helper defaults.
    ''' </summary>
    Public Function readUsers() As Boolean
        Dim comm As OleDbCommand = New OleDbCommand("select * from usuarios", localConn)
        Dim dr As OleDbDataReader = comm.ExecuteReader

        ' Cleared only after ExecuteReader succeeds, so a failing query leaves the previous list
        ' in place.
        usuarios.Clear()
        While dr.Read()
            Try
                Dim us As New usuario

                us.id_usuario = dr("id_usuario")
                us.nombre = getStringFromDataReader(dr, "usuario")
                us.password = getStringFromDataReader(dr, "password")
                us.nivel = dr("nivel")

                usuarios.Add(us)

            Catch ex As Exception
                Return False
            End Try
        End While

        Return True
    End Function

    ''' <summary>
    ''' A negative id_usuario means a new user. The new id is written back into the argument, so the
    ''' caller's object holds the stored key. Database errors are not caught and reach the caller.
    ''' </summary>
    Public Function saveUser(ByRef us As usuario) As Boolean
        Dim cmd As New OleDbCommand()
        cmd.CommandType = CommandType.Text

        If us.id_usuario < 0 Then
            ' New key is the current maximum plus one; for ids 1, 2 and 5 the new user gets 6. An
            ' empty table returns Null, which gives 1.
            Dim maxComm As New OleDbCommand("select max(id_usuario) from usuarios", localConn)
            Dim dr As OleDbDataReader = maxComm.ExecuteReader()

            While dr.Read()
                If Not dr(0) Is DBNull.Value Then
                    us.id_usuario = dr(0) + 1
                Else
                    us.id_usuario = 1
                End If
            End While

            ' Id and level are joined into the SQL as numbers, while the two texts are parameters
            ' in the order usuario then password. The password column is in brackets because
            ' PASSWORD is a reserved word in Jet SQL.
            cmd.CommandText = "INSERT INTO usuarios (id_usuario, usuario, [password], nivel) VALUES (" & us.id_usuario & ", ?, ?, " & us.nivel & ")"
            agregarParametroTexto(cmd, us.nombre, False)
            agregarParametroTexto(cmd, us.password, False)

            cmd.Connection = localConn
            cmd.ExecuteNonQuery()
        Else
            ' Updates by id_usuario, with the same parameter order as the insert.
            cmd.CommandText = "UPDATE usuarios SET usuario=?, [password]=?, nivel=" & us.nivel & " where id_usuario=" & us.id_usuario
            agregarParametroTexto(cmd, us.nombre, False)
            agregarParametroTexto(cmd, us.password, False)

            cmd.Connection = localConn
            cmd.ExecuteNonQuery()
        End If
        Return True
    End Function

    ''' <summary>
    ''' Deletes by id only; the usuarios list is not changed, so it keeps the removed user until
    ''' readUsers runs again.
    ''' </summary>
    Public Function deleteUser(ByRef us As usuario) As Boolean
        Dim cmd As New OleDbCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "DELETE FROM usuarios WHERE id_usuario=" & us.id_usuario & ";"
        cmd.Connection = localConn
        cmd.ExecuteNonQuery()
        Return True
    End Function

#End Region

#Region "abonados"
    ''' <summary>
    ''' importada chooses the import file instead of local.mdb. Returns a disconnected table with
    ''' the raw columns, filled under the name abonados in a new DataSet.
    ''' </summary>
    Public Function getAbonadosTable(ByVal importada As Boolean) As DataTable
        Dim comm As OleDbCommand = Nothing
        Dim con As OleDbConnection = localConn

        If importada Then con = importConn

        comm = New OleDbCommand("select * from abonados", con)
        Dim ds As New DataSet()
        Dim dt As DataTable = Nothing

        Dim adp As New OleDbDataAdapter(comm)
        adp.Fill(ds, "abonados")
        dt = ds.Tables("abonados")

        Return dt
    End Function

    ''' <summary>
    ''' Same source choice as getAbonadosTable. Every column goes through the helpers, so Null ids
    ''' read as -1 and Null texts as "". piso is stored as an integer and is read back as its text.
    ''' </summary>
    Public Function readAbonados(ByVal importada As Boolean) As Boolean
        Dim comm As OleDbCommand = Nothing
        Dim con As OleDbConnection = localConn

        If importada Then con = importConn

        comm = New OleDbCommand("select * from abonados", con)
        Dim dr As OleDbDataReader = comm.ExecuteReader

        abonados.Clear()
        While dr.Read()
            Try
                Dim ab As New abonado

                ab.id_abonado = getIntegerFromDataReader(dr, "id_abonado")
                ab.codigo = getStringFromDataReader(dr, "codigo")
                ab.id_panel = getIntegerFromDataReader(dr, "id_panel")
                ab.id_configuracion = getIntegerFromDataReader(dr, "id_configuracion")
                ab.apellido = getStringFromDataReader(dr, "apellido")
                ab.nombre = getStringFromDataReader(dr, "nombre")
                ab.calle = getStringFromDataReader(dr, "calle")
                ab.numero = getStringFromDataReader(dr, "numero")
                ab.piso = getIntegerToStringFromDataReader(dr, "piso")
                ab.depto = getStringFromDataReader(dr, "depto")
                ab.localidad = getStringFromDataReader(dr, "localidad")
                ab.id_provincia = getIntegerFromDataReader(dr, "id_provincia")
                ab.cp = getStringFromDataReader(dr, "cp")
                ab.tel1 = getStringFromDataReader(dr, "tel_1")
                ab.tel2 = getStringFromDataReader(dr, "tel_2")
                ab.ref_contacto1 = getStringFromDataReader(dr, "ref_contacto1")
                ab.id_contacto1 = getIntegerFromDataReader(dr, "id_contacto1")
                ab.tel_contacto1 = getStringFromDataReader(dr, "tel_contacto1")
                ab.ref_contacto2 = getStringFromDataReader(dr, "ref_contacto2")
                ab.id_contacto2 = getIntegerFromDataReader(dr, "id_contacto2")
                ab.tel_contacto2 = getStringFromDataReader(dr, "tel_contacto2")
                ab.ref_contacto3 = getStringFromDataReader(dr, "ref_contacto3")
                ab.id_contacto3 = getIntegerFromDataReader(dr, "id_contacto3")
                ab.tel_contacto3 = getStringFromDataReader(dr, "tel_contacto3")
                ab.observaciones = getStringFromDataReader(dr, "observaciones")

                abonados.Add(ab)
            Catch ex As Exception
                Return False
            End Try
        End While

        Return True
    End Function

    ' Parametros de texto del abonado, en el orden en que aparecen en el INSERT y el UPDATE
    Private Sub agregarParametrosAbonado(ByVal cmd As OleDbCommand, ByVal ab As abonado)
        ' Every text field passes True, so blanks are stored as Null and readAbonados turns them
        ' back into "".
        agregarParametroTexto(cmd, ab.codigo, True)
        agregarParametroTexto(cmd, ab.apellido, True)
        agregarParametroTexto(cmd, ab.nombre, True)
        agregarParametroTexto(cmd, ab.calle, True)
        agregarParametroTexto(cmd, ab.numero, True)
        agregarParametroTexto(cmd, ab.depto, True)
        agregarParametroTexto(cmd, ab.localidad, True)
        agregarParametroTexto(cmd, ab.cp, True)
        agregarParametroTexto(cmd, ab.tel1, True)
        agregarParametroTexto(cmd, ab.tel2, True)
        agregarParametroTexto(cmd, ab.ref_contacto1, True)
        agregarParametroTexto(cmd, ab.tel_contacto1, True)
        agregarParametroTexto(cmd, ab.ref_contacto2, True)
        agregarParametroTexto(cmd, ab.tel_contacto2, True)
        agregarParametroTexto(cmd, ab.ref_contacto3, True)
        agregarParametroTexto(cmd, ab.tel_contacto3, True)
        agregarParametroTexto(cmd, ab.observaciones, True)
    End Sub

    ''' <summary>
    ''' A negative id_abonado means a new subscriber. The new id and any replacement code are
    ''' written back into the argument. Database errors are not caught and reach the caller.
    ''' </summary>
    Public Function saveAbonado(ByRef ab As abonado) As Boolean
        Dim cmd As New OleDbCommand()
        cmd.CommandType = CommandType.Text

        If ab.id_abonado < 0 Then
            ' New id is max plus one, or 1 when the table is empty, exactly as for users.
            Dim maxComm As New OleDbCommand("select max(id_abonado) from abonados", localConn)
            Dim dr As OleDbDataReader = maxComm.ExecuteReader()

            While dr.Read()
                If Not dr(0) Is DBNull.Value Then
                    ab.id_abonado = dr(0) + 1
                Else
                    ab.id_abonado = 1
                End If
            End While

            ' A blank code becomes the id, so a new subscriber given id 12 gets code "12". This
            ' must come after the id is assigned.
            If ab.codigo.Trim = "" Then
                ab.codigo = ab.id_abonado.ToString
            End If

            ' Numeric columns are joined into the text and the 17 text columns are "?" markers in
            ' the order agregarParametrosAbonado adds them. A blank piso is written as Null; any
            ' other value goes through Val, which keeps the leading number, so "3B" gives 3 and
            ' "B" gives 0.
            cmd.CommandText = "INSERT INTO abonados (id_abonado, codigo, id_panel, id_configuracion, apellido, nombre, calle, numero, piso, depto, localidad, id_provincia, cp, tel_1, tel_2, ref_contacto1, id_contacto1, tel_contacto1, ref_contacto2, id_contacto2, tel_contacto2, ref_contacto3, id_contacto3, tel_contacto3, observaciones) VALUES (" & ab.id_abonado & ", ?, " & ab.id_panel & ", " & ab.id_configuracion & ", " & "?, ?, ?, ?," & IIf(ab.piso.Trim = "", "Null", Val(ab.piso)) & ", " & "?, ?, " & ab.id_provincia & ", " & "?, ?, " & "?, ?, " & ab.id_contacto1 & ", ?, ?, " & ab.id_contacto2 & ", ?, ?, " & ab.id_contacto3 & ", ?, ?)"
            agregarParametrosAbonado(cmd, ab)

            cmd.Connection = localConn
            cmd.ExecuteNonQuery()
        Else
            ' An existing subscriber with a blank code also gets its id as code.
            If ab.codigo.Trim = "" Then
                ab.codigo = ab.id_abonado.ToString
            End If

            ' Same 17 markers in the same order as the insert, so one parameter routine serves
            ' both statements.
            cmd.CommandText = "UPDATE abonados SET codigo=?, id_panel=" & ab.id_panel & ", id_configuracion=" & ab.id_configuracion & ", apellido=?, nombre=?, " & "calle=?, numero=?, piso=" & IIf(ab.piso.Trim = "", "Null", Val(ab.piso)) & ", depto=?, " & "localidad=?, id_provincia=" & ab.id_provincia & ", cp=?, tel_1=?, tel_2=?, ref_contacto1=?, id_contacto1=" & ab.id_contacto1 & ", tel_contacto1=?, ref_contacto2=?, " & "id_contacto2=" & ab.id_contacto2 & ", tel_contacto2=?, ref_contacto3=?, id_contacto3=" & ab.id_contacto3 & ", tel_contacto3=?, " & "observaciones=?" & " where id_abonado=" & ab.id_abonado
            agregarParametrosAbonado(cmd, ab)

            cmd.Connection = localConn
            cmd.ExecuteNonQuery()
        End If
    End Function

    ''' <summary>
    ''' Removes only the abonados row; rows in abonados_valores and abonados_eventos for the same id
    ''' are left as they are.
    ''' </summary>
    Public Function deleteAbonado(ByRef ab As abonado) As Boolean
        Dim cmd As New OleDbCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "DELETE FROM abonados WHERE id_abonado=" & ab.id_abonado & ";"
        cmd.Connection = localConn
        cmd.ExecuteNonQuery()
    End Function
#End Region

#Region "eventos"
    ''' <summary>
    ''' With no subscriber, every event row is returned. Evento and texto_parametro are added and
    ''' filled from the eventos list by event, type and panel, so readEventos must have run first or
    ''' the lookups have nothing to match.
    ''' </summary>
    Public Function getEventosTable(Optional ByVal abonado As abonado = Nothing) As DataTable
        Dim comm As OleDbCommand = Nothing
        If abonado Is Nothing Then
            comm = New OleDbCommand("select * from abonados_eventos", localConn)
        Else
            comm = New OleDbCommand("select * from abonados_eventos where id_abonado=" & abonado.id_abonado, localConn)
        End If
        Dim ds As New DataSet()
        Dim dt As DataTable = Nothing

        Dim adp As New OleDbDataAdapter(comm)
        adp.Fill(ds, "abonados_eventos")
        dt = ds.Tables("abonados_eventos")

        dt.Columns.Add("texto_parametro", GetType(System.String))
        dt.Columns.Add("Evento", GetType(System.String))
        For Each row As DataRow In dt.Rows
            row("Evento") = evento.findDescripcion(eventos, row("id_evento"), row("id_tipo"), row("id_panel"))
            row("texto_parametro") = evento.findTextoParametro(eventos, row("id_evento"), row("id_tipo"), row("id_panel"))
        Next

        Return dt
    End Function

    ''' <summary>
    ''' Replaces abonadosEventos with the events of one subscriber, or of all subscribers when the
    ''' argument is Nothing. All fields use the helpers, so Null ids read as -1 and a Null date as 1
    ''' January 2000.
    ''' </summary>
    Public Function readEventosAbonados(Optional ByVal abonado As abonado = Nothing) As Boolean
        Dim comm As OleDbCommand = Nothing
        If abonado Is Nothing Then
            comm = New OleDbCommand("select * from abonados_eventos", localConn)
        Else
            comm = New OleDbCommand("select * from abonados_eventos where id_abonado=" & abonado.id_abonado, localConn)
        End If
        Dim dr As OleDbDataReader = comm.ExecuteReader

        abonadosEventos.Clear()
        While dr.Read()
            Try
                Dim eventoAbonado As New abonadoEvento

                eventoAbonado.id_abonado = getIntegerFromDataReader(dr, "id_abonado")
                eventoAbonado.id_evento = getIntegerFromDataReader(dr, "id_evento")
                eventoAbonado.id_tipo = getIntegerFromDataReader(dr, "id_tipo")
                eventoAbonado.id_panel = getIntegerFromDataReader(dr, "id_panel")
                eventoAbonado.fecha = getDateFromDataReader(dr, "fecha")
                eventoAbonado.parametro = getIntegerFromDataReader(dr, "parametro")
                eventoAbonado.orden = getIntegerFromDataReader(dr, "orden")

                abonadosEventos.Add(eventoAbonado)
            Catch ex As Exception
                Return False
            End Try
        End While

        Return True
    End Function

    ''' <summary>
    ''' orden is the key of abonados_eventos; a negative value means a new event. It is numbered
    ''' across the whole table, not per subscriber, so each orden identifies one row in all of
    ''' abonados_eventos.
    ''' </summary>
    Public Function saveEventos(ByRef ab As abonadoEvento) As Boolean
        Dim cmd As New OleDbCommand()
        cmd.CommandType = CommandType.Text

        If ab.orden < 0 Then
            Dim maxComm As New OleDbCommand("select max(orden) from abonados_eventos", localConn)
            Dim dr As OleDbDataReader = maxComm.ExecuteReader()

            While dr.Read()
                If Not dr(0) Is DBNull.Value Then
                    ab.orden = dr(0) + 1
                Else
                    ab.orden = 1
                End If
            End While

            cmd.CommandText = "INSERT INTO abonados_eventos (id_abonado, id_evento, id_tipo, id_panel, fecha, parametro, orden) VALUES (" & ab.id_abonado & ", " & ab.id_evento & ", " & ab.id_tipo & ", " & ab.id_panel & ", ?, " & ab.parametro & ", " & ab.orden & ")"
            ' The date is the only "?" marker, so it is the only parameter; every other value is
            ' joined into the text.
            cmd.Parameters.Add("@fecha", OleDbType.Date).Value = ab.fecha

            cmd.Connection = localConn
            cmd.ExecuteNonQuery()
        Else
            ' Updates the row matching orden and rewrites all its other columns, so it can also
            ' move the event to another subscriber or panel.
            cmd.CommandText = "UPDATE abonados_eventos SET id_abonado=" & ab.id_abonado & ", id_evento=" & ab.id_evento & ", id_tipo=" & ab.id_tipo & ", id_panel=" & ab.id_panel & ", fecha=?, parametro=" & ab.parametro & " where orden=" & ab.orden
            cmd.Parameters.Add("@fecha", OleDbType.Date).Value = ab.fecha

            cmd.Connection = localConn
            cmd.ExecuteNonQuery()
        End If
    End Function

    ''' <summary>
    ''' Deletes one row by orden, which is unique across the table.
    ''' </summary>
    Public Function deleteEvento(ByRef ab As abonadoEvento) As Boolean
        Dim cmd As New OleDbCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "DELETE FROM abonados_eventos WHERE orden=" & ab.orden & ";"
        cmd.Connection = localConn
        cmd.ExecuteNonQuery()
    End Function

    ''' <summary>
    ''' Keeps at most 5000 events for the selected subscriber, or for all subscribers when none is
    ''' selected. After sorting with abonadoEvento's own ordering, the first entries are deleted one
    ''' at a time until 5000 remain; with 5003 rows, three deletes run. abonadosEventos is left
    ''' holding the trimmed set.
    ''' </summary>
    Public Sub verificaMaximaCantidadEventos()
        readEventosAbonados(abonadoSeleccionado)
        If abonadosEventos.Count > 5000 Then
            abonadosEventos.Sort()
            While abonadosEventos.Count > 5000
                deleteEvento(abonadosEventos(0))
                abonadosEventos.RemoveAt(0)
            End While
        End If
    End Sub

#End Region

#Region "configuraciones"

    ''' <summary>
    ''' Loads the configuration headers from local.mdb, then the values from local.mdb followed by
    ''' those from data.mdb. Because the read-only pass runs last, a configuration with rows in both
    ''' ends with soloLectura True. The results of the two value readers are not checked, so this
    ''' returns True even if they fail.
    ''' </summary>
    Public Function readConfiguraciones() As Boolean
        Dim comm As New OleDbCommand("select * from configuraciones", localConn)
        Dim dr As OleDbDataReader = comm.ExecuteReader

        configuraciones.Clear()
        While dr.Read()
            Try
                Dim config As New configuracion

                ' Both columns are assigned without the helper defaults.
                config.id = dr("id_configuracion")
                config.descripcion = dr("descripcion")

                configuraciones.Add(config)
            Catch ex As Exception
                Return False
            End Try
        End While

        For Each c As configuracion In configuraciones
            c.configuracionValores.Clear()
        Next

        ' The value readers append to lists that were just cleared, so this order keeps values
        ' from being added twice.
        readConfiguracionValores()
        readConfiguracionValores_ReadOnly()

        Return True
    End Function

    ''' <summary>
    ''' Returns the stored id, or 0 when given Nothing. The values are saved by deleting every
    ''' stored value of the configuration and inserting the current list, so the list is taken as
    ''' the complete set and any entry missing from it is removed from the table.
    ''' </summary>
    Public Function saveConfiguracion(ByRef cf As configuracion) As Integer
        If cf Is Nothing Then Return 0

        Dim cmd As New OleDbCommand()
        cmd.CommandType = CommandType.Text

        ' New id is max plus one, or 1 for an empty table, written back into the argument.
        If cf.id < 0 Then
            Dim maxComm As New OleDbCommand("select max(id_configuracion) from configuraciones", localConn)
            Dim dr As OleDbDataReader = maxComm.ExecuteReader()

            While dr.Read()
                If Not dr(0) Is DBNull.Value Then
                    cf.id = dr(0) + 1
                Else
                    cf.id = 1
                End If
            End While

            cmd.CommandText = "INSERT INTO configuraciones (id_configuracion, descripcion) VALUES (" & cf.id & ", ?)"
            agregarParametroTexto(cmd, cf.descripcion, True)

            cmd.Connection = localConn
            cmd.ExecuteNonQuery()
        Else
            cmd.CommandText = "UPDATE configuraciones SET descripcion=? where id_configuracion=" & cf.id
            agregarParametroTexto(cmd, cf.descripcion, True)

            cmd.Connection = localConn
            cmd.ExecuteNonQuery()
        End If

        deleteConfiguracionValores(cf.id)

        For Each cfval As configuracionValor In cf.configuracionValores
            ' Each value gets the configuration's id before it is inserted, which matters for a
            ' new configuration whose values were built before its id existed.
            cfval.id_configuracion = cf.id
            saveConfiguracionValores(cfval)
        Next

        Return cf.id
    End Function

    ''' <summary>
    ''' Values are deleted before the header, leaving no value rows behind that point to the removed
    ''' id.
    ''' </summary>
    Public Function deleteConfiguracion(ByRef cf As configuracion) As Boolean
        deleteConfiguracionValores(cf.id)

        Dim cmd As New OleDbCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "DELETE FROM configuraciones WHERE id_configuracion=" & cf.id & ";"
        cmd.Connection = localConn
        cmd.ExecuteNonQuery()
    End Function

#Region "configuraciones_valores"

    ''' <summary>
    ''' Does not clear any list itself; readConfiguraciones clears them first. Values whose
    ''' id_configuracion matches no loaded configuration are skipped, and any configuration that
    ''' gets one is marked not read-only.
    ''' </summary>
    Private Function readConfiguracionValores() As Boolean
        Dim comm As New OleDbCommand("select * from configuraciones_valores", localConn)
        Dim dr As OleDbDataReader = comm.ExecuteReader

        While dr.Read()
            Try
                Dim confVal As New configuracionValor

                confVal.id_configuracion = getIntegerFromDataReader(dr, "id_configuracion")
                confVal.id_seccion = getIntegerFromDataReader(dr, "id_seccion")
                confVal.id_panel = getIntegerFromDataReader(dr, "id_panel")
                confVal.id_item = getIntegerFromDataReader(dr, "id_item")
                confVal.valor = getStringFromDataReader(dr, "valor")
                confVal.id_estado = getIntegerFromDataReader(dr, "id_estado")

                Dim conf As configuracion = configuracion.findConfiguracionById(configuraciones, confVal.id_configuracion)
                If Not conf Is Nothing Then
                    conf.soloLectura = False
                    conf.configuracionValores.Add(confVal)
                End If

            Catch ex As Exception
                Return False
            End Try
        End While

        Return True
    End Function

    ''' <summary>
    ''' Inserts one row and has no update path; saveConfiguracion deletes the old rows first. A
    ''' blank value is stored as Null.
    ''' </summary>
    Private Function saveConfiguracionValores(ByRef cf As configuracionValor) As Boolean
        If cf Is Nothing Then Return False

        Dim cmd As New OleDbCommand()
        cmd.CommandType = CommandType.Text

        cmd.CommandText = "INSERT INTO configuraciones_valores (id_configuracion, id_panel, id_seccion, id_item, valor, id_estado) VALUES (" & cf.id_configuracion & ", " & cf.id_panel & ", " & cf.id_seccion & ", " & cf.id_item & ", ?, " & cf.id_estado & ")"
        agregarParametroTexto(cmd, cf.valor, True)
        cmd.Connection = localConn
        cmd.ExecuteNonQuery()

    End Function

    ''' <summary>
    ''' Removes every value of one configuration; used before reinserting and when deleting.
    ''' </summary>
    Private Function deleteConfiguracionValores(ByVal idConfiguracion As Integer) As Boolean
        Dim cmd As New OleDbCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "DELETE FROM configuraciones_valores WHERE id_configuracion=" & idConfiguracion & ";"
        cmd.Connection = localConn
        cmd.ExecuteNonQuery()
    End Function

#End Region

#End Region

#Region "grupos secciones"

    ''' <summary>
    ''' Replaces gruposSecciones with the groups of one panel, or of all panels when none is given.
    ''' secciones is read as plain text.
    ''' </summary>
    Public Function readGruposSecciones(Optional ByVal quePanel As panel = Nothing) As Boolean
        Dim comm As OleDbCommand = Nothing
        If quePanel Is Nothing Then
            comm = New OleDbCommand("select * from grupos_secciones", localConn)
        Else
            comm = New OleDbCommand("select * from grupos_secciones where id_panel=" & quePanel.id, localConn)
        End If

        Dim dr As OleDbDataReader = comm.ExecuteReader

        gruposSecciones.Clear()
        While dr.Read()
            Try
                Dim grupoSec As New grupoSecciones

                grupoSec.id_panel = getIntegerFromDataReader(dr, "id_panel")
                grupoSec.id = getIntegerFromDataReader(dr, "id")
                grupoSec.nombre = getStringFromDataReader(dr, "nombre")
                grupoSec.secciones = getStringFromDataReader(dr, "secciones")

                gruposSecciones.Add(grupoSec)

            Catch ex As Exception
                Return False
            End Try
        End While

        Return True
    End Function

    ''' <summary>
    ''' Every database column is marked read-only, and Leer and Escribir are added afterwards so
    ''' they stay editable and start as False; a grid bound to this table lets only those two boxes
    ''' change.
    ''' </summary>
    Public Function getGruposSeccionesTable(Optional ByVal panel As panel = Nothing) As DataTable
        Dim comm As OleDbCommand = Nothing
        If panel Is Nothing Then
            comm = New OleDbCommand("select * from grupos_secciones", localConn)
        Else
            comm = New OleDbCommand("select * from grupos_secciones where id_panel=" & panel.id, localConn)
        End If

        Dim ds As New DataSet()
        Dim dt As DataTable = Nothing

        Dim adp As New OleDbDataAdapter(comm)
        adp.Fill(ds, "grupos_secciones")
        dt = ds.Tables("grupos_secciones")

        For Each col As DataColumn In dt.Columns
            col.ReadOnly = True
        Next

        dt.Columns.Add("Leer", GetType(System.Boolean))
        dt.Columns.Add("Escribir", GetType(System.Boolean))
        For Each row As DataRow In dt.Rows
            row("Leer") = False
            row("Escribir") = False
        Next

        Return dt
    End Function

    ''' <summary>
    ''' Same pattern as the other saves: a negative id gets max plus one, or 1 for an empty table.
    ''' Blank name and section texts are stored as Null.
    ''' </summary>
    Public Function saveGrupoSecciones(ByRef us As grupoSecciones) As Boolean
        Dim cmd As New OleDbCommand()
        cmd.CommandType = CommandType.Text

        If us.id < 0 Then
            Dim maxComm As New OleDbCommand("select max(id) from grupos_secciones", localConn)
            Dim dr As OleDbDataReader = maxComm.ExecuteReader()

            While dr.Read()
                If Not dr(0) Is DBNull.Value Then
                    us.id = dr(0) + 1
                Else
                    us.id = 1
                End If
            End While

            cmd.CommandText = "INSERT INTO grupos_secciones (id, id_panel, nombre, secciones) VALUES (" & us.id & ", " & us.id_panel & ", ?, ?)"
            agregarParametroTexto(cmd, us.nombre, True)
            agregarParametroTexto(cmd, us.secciones, True)

            cmd.Connection = localConn
            cmd.ExecuteNonQuery()
        Else
            cmd.CommandText = "UPDATE grupos_secciones SET id_panel=" & us.id_panel & ", nombre=?, secciones=? where id=" & us.id
            agregarParametroTexto(cmd, us.nombre, True)
            agregarParametroTexto(cmd, us.secciones, True)

            cmd.Connection = localConn
            cmd.ExecuteNonQuery()
        End If
    End Function

    ''' <summary>
    ''' Deletes by id only; gruposSecciones is not updated.
    ''' </summary>
    Public Function deleteGrupoSecciones(ByRef us As grupoSecciones) As Boolean
        Dim cmd As New OleDbCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "DELETE FROM grupos_secciones WHERE id=" & us.id & ";"
        cmd.Connection = localConn
        cmd.ExecuteNonQuery()
    End Function

#End Region

#Region "abonados_valores"
    ''' <summary>
    ''' Appends the subscriber's stored values to ab.secciones, whose list is not cleared here; if
    ''' ab.secciones is Nothing the rows are read and dropped. Configuration and panel ids come from
    ''' the subscriber instead of from the row.
    ''' </summary>
    Public Function readAbonadoValores(ByRef ab As abonado) As Boolean
        Dim comm As New OleDbCommand("select * from abonados_valores where id_abonado=" & ab.id_abonado, localConn)
        Dim dr As OleDbDataReader = comm.ExecuteReader

        While dr.Read()
            Try
                Dim confVal As New configuracionValor

                confVal.id_configuracion = ab.id_configuracion
                confVal.id_panel = ab.id_panel
                confVal.id_seccion = getIntegerFromDataReader(dr, "id_seccion")
                confVal.id_item = getIntegerFromDataReader(dr, "id_item")
                confVal.valor = getStringFromDataReader(dr, "valor")
                confVal.id_estado = getIntegerFromDataReader(dr, "id_estado")

                Dim conf As configuracion = ab.secciones
                If Not conf Is Nothing Then
                    conf.soloLectura = False
                    conf.configuracionValores.Add(confVal)
                End If

            Catch ex As Exception
                Return False
            End Try
        End While

        Return True
    End Function

    ''' <summary>
    ''' Insert only. Calling it again for the same section and item adds another row, so a
    ''' subscriber's set is replaced by calling deleteAbonadoValores first.
    ''' </summary>
    Public Function saveAbonadoValores(ByRef cf As configuracionValor, ByVal id_abonado As Integer) As Boolean
        If cf Is Nothing Then Return False

        Dim cmd As New OleDbCommand()
        cmd.CommandType = CommandType.Text

        cmd.CommandText = "INSERT INTO abonados_valores (id_abonado, id_seccion, id_item, valor, id_estado) VALUES (" & id_abonado & ", " & cf.id_seccion & ", " & cf.id_item & ", ?, " & cf.id_estado & ")"
        agregarParametroTexto(cmd, cf.valor, True)
        cmd.Connection = localConn
        cmd.ExecuteNonQuery()
    End Function

    ''' <summary>
    ''' Removes every stored value of one subscriber.
    ''' </summary>
    Public Function deleteAbonadoValores(ByVal idAbonado As Integer) As Boolean
        Dim cmd As New OleDbCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "DELETE FROM abonados_valores WHERE id_abonado=" & idAbonado & ";"
        cmd.Connection = localConn
        cmd.ExecuteNonQuery()
    End Function
#End Region

    ' A partir de aca, las de Data.mdb, solo lectura
#Region "panels"
    ''' <summary>
    ''' Must run before readSecciones, readSeccionItems and readSeccionValores, which look up
    ''' parents in paneles. Columns are assigned directly, without the helper defaults.
    ''' </summary>
    Public Function readPanels() As Boolean
        Dim comm As New OleDbCommand("select * from paneles", dataConn)
        Dim dr As OleDbDataReader = comm.ExecuteReader

        paneles.Clear()
        While dr.Read()
            Try
                Dim pan As New panel

                pan.id = dr("id_panel")
                pan.codigo = dr("codigo")
                pan.version = dr("version")
                pan.cadena = dr("cadena")
                pan.idSeccionPwd = dr("id_seccionpwd")

                paneles.Add(pan)
            Catch ex As Exception
                Return False
            End Try
        End While

        Return True
    End Function

#End Region

#Region "secciones"

    ''' <summary>
    ''' Empties every panel's sections, then attaches each row to its panel; rows whose panel is not
    ''' in paneles are skipped. The database column long fills longitud.
    ''' </summary>
    Public Function readSecciones() As Boolean
        Dim comm As New OleDbCommand("select * from secciones", dataConn)
        Dim dr As OleDbDataReader = comm.ExecuteReader

        For Each pan As panel In paneles
            pan.secciones.Clear()
        Next

        While dr.Read()
            Try
                Dim sec As New seccion

                sec.id_panel = getIntegerFromDataReader(dr, "id_panel")
                sec.id_seccion = getIntegerFromDataReader(dr, "id_seccion")
                sec.tipo = getIntegerFromDataReader(dr, "tipo")
                sec.longitud = getIntegerFromDataReader(dr, "long")
                sec.caracteres = getIntegerFromDataReader(dr, "caracteres")
                sec.posicion = getIntegerFromDataReader(dr, "posicion")
                sec.descripcion = getStringFromDataReader(dr, "descripcion")
                sec.filler = getStringFromDataReader(dr, "filler")

                Dim pan As panel = panel.findPanelById(paneles, sec.id_panel)
                If Not pan Is Nothing Then
                    pan.secciones.Add(sec)
                End If

            Catch ex As Exception
                Return False
            End Try
        End While

        Return True
    End Function

    ''' <summary>
    ''' Same layout as getGruposSeccionesTable, with a third editable column, Seleccionada, also
    ''' starting as False.
    ''' </summary>
    Public Function getSeccionesTable(Optional ByVal panel As panel = Nothing) As DataTable
        Dim comm As OleDbCommand = Nothing
        If panel Is Nothing Then
            comm = New OleDbCommand("select * from secciones", dataConn)
        Else
            comm = New OleDbCommand("select * from secciones where id_panel=" & panel.id, dataConn)
        End If

        Dim ds As New DataSet()
        Dim dt As DataTable = Nothing

        Dim adp As New OleDbDataAdapter(comm)
        adp.Fill(ds, "secciones")
        dt = ds.Tables("secciones")

        For Each col As DataColumn In dt.Columns
            col.ReadOnly = True
        Next

        dt.Columns.Add("Leer", GetType(System.Boolean))
        dt.Columns.Add("Escribir", GetType(System.Boolean))
        dt.Columns.Add("Seleccionada", GetType(System.Boolean))
        For Each row As DataRow In dt.Rows
            row("Leer") = False
            row("Escribir") = False
            row("Seleccionada") = False
        Next

        Return dt
    End Function

#End Region

#Region "secciones_items"
    ''' <summary>
    ''' Each item is placed by panel and then by section, so readPanels and readSecciones must have
    ''' run; items with no matching panel or section are dropped.
    ''' </summary>
    Public Function readSeccionItems() As Boolean
        Dim comm As New OleDbCommand("select * from secciones_items", dataConn)
        Dim dr As OleDbDataReader = comm.ExecuteReader

        For Each pan As panel In paneles
            For Each sec As seccion In pan.secciones
                sec.seccionItems.Clear()
            Next
        Next

        While dr.Read()
            Try
                Dim secItem As New seccionItem

                secItem.id = getIntegerFromDataReader(dr, "id_item")
                secItem.id_seccion = getIntegerFromDataReader(dr, "id_seccion")
                secItem.id_panel = getIntegerFromDataReader(dr, "id_panel")
                secItem.descripcion = getStringFromDataReader(dr, "descripcion")

                Dim pan As panel = panel.findPanelById(paneles, secItem.id_panel)
                If Not pan Is Nothing Then
                    Dim sec As seccion = seccion.findSeccionById(pan.secciones, secItem.id_seccion)
                    If Not sec Is Nothing Then
                        sec.seccionItems.Add(secItem)
                    End If
                End If
            Catch ex As Exception
                Return False
            End Try
        End While

        Return True
    End Function
#End Region

#Region "secciones_valores"
    ''' <summary>
    ''' id_valor is read as text. A blank description falls back to it, so a value "05" with no
    ''' description is shown as "05". Placement by panel and section works as in readSeccionItems.
    ''' </summary>
    Public Function readSeccionValores() As Boolean
        Dim comm As New OleDbCommand("select * from secciones_valores", dataConn)
        Dim dr As OleDbDataReader = comm.ExecuteReader

        For Each pan As panel In paneles
            For Each sec As seccion In pan.secciones
                sec.seccionValores.Clear()
            Next
        Next

        While dr.Read()
            Try
                Dim secValor As New seccionValor

                secValor.id_valor = getStringFromDataReader(dr, "id_valor")
                secValor.id_seccion = getIntegerFromDataReader(dr, "id_seccion")
                secValor.id_panel = getIntegerFromDataReader(dr, "id_panel")
                secValor.descripcion = getStringFromDataReader(dr, "descripcion")
                If secValor.descripcion.Trim = "" Then
                    secValor.descripcion = secValor.id_valor
                End If

                Dim pan As panel = panel.findPanelById(paneles, secValor.id_panel)
                If Not pan Is Nothing Then
                    Dim sec As seccion = seccion.findSeccionById(pan.secciones, secValor.id_seccion)
                    If Not sec Is Nothing Then
                        sec.seccionValores.Add(secValor)
                    End If
                End If
            Catch ex As Exception
                Return False
            End Try
        End While

        Return True
    End Function
#End Region

#Region "provincias"

    ''' <summary>
    ''' Both columns are assigned directly, without the helper defaults.
    ''' </summary>
    Public Function readProvincias() As Boolean
        Dim comm As New OleDbCommand("select * from provincias", dataConn)
        Dim dr As OleDbDataReader = comm.ExecuteReader

        provincias.Clear()
        While dr.Read()
            Try
                Dim prov As New provincia

                prov.id = dr("id_provincia")
                prov.descripcion = dr("descripcion")

                provincias.Add(prov)
            Catch ex As Exception
                Return False
            End Try
        End While

        Return True
    End Function

#End Region

#Region "contactos"

    ''' <summary>
    ''' The list always starts with an empty entry with id -1, so it holds one more item than the
    ''' table. That entry matches a subscriber contact id of -1, the value getIntegerFromDataReader
    ''' returns for Null.
    ''' </summary>
    Public Function readContactos() As Boolean
        Dim comm As New OleDbCommand("select * from contactos", dataConn)
        Dim dr As OleDbDataReader = comm.ExecuteReader

        contactos.Clear()
        Dim contactoNulo As New contacto
        contactoNulo.id = -1
        contactoNulo.descripcion = ""
        contactos.Add(contactoNulo)
        While dr.Read()
            Try
                Dim contact As New contacto

                contact.id = dr("id_contacto")
                contact.descripcion = dr("descripcion")

                contactos.Add(contact)
            Catch ex As Exception
                Return False
            End Try
        End While

        Return True
    End Function
#End Region

#Region "configuraciones_valores_readonly"
    ''' <summary>
    ''' Reads the table of the same name in data.mdb and marks each configuration that gets a value
    ''' as read-only. Called after readConfiguracionValores, so its flag decides for configurations
    ''' with values in both files.
    ''' </summary>
    Public Function readConfiguracionValores_ReadOnly() As Boolean
        Dim comm As New OleDbCommand("select * from configuraciones_valores", dataConn)
        Dim dr As OleDbDataReader = comm.ExecuteReader

        While dr.Read()
            Try
                Dim confVal As New configuracionValor

                confVal.id_configuracion = getIntegerFromDataReader(dr, "id_configuracion")
                confVal.id_seccion = getIntegerFromDataReader(dr, "id_seccion")
                confVal.id_panel = getIntegerFromDataReader(dr, "id_panel")
                confVal.id_item = getIntegerFromDataReader(dr, "id_item")
                confVal.valor = getStringFromDataReader(dr, "valor")
                confVal.id_estado = getIntegerFromDataReader(dr, "id_estado")

                Dim conf As configuracion = configuracion.findConfiguracionById(configuraciones, confVal.id_configuracion)
                If Not conf Is Nothing Then
                    conf.soloLectura = True
                    conf.configuracionValores.Add(confVal)
                End If

            Catch ex As Exception
                Return False
            End Try
        End While

        Return True
    End Function

#End Region

#Region "eventos"

    ''' <summary>
    ''' Must run before getEventosTable, which looks up descriptions in this list. Key columns and
    ''' description are assigned directly; texto_parametro uses the helper, so a Null becomes "".
    ''' </summary>
    Public Function readEventos() As Boolean
        Dim comm As New OleDbCommand("select * from eventos", dataConn)
        Dim dr As OleDbDataReader = comm.ExecuteReader

        eventos.Clear()
        While dr.Read()
            Try
                Dim ev As New evento

                ev.id_evento = dr("id_evento")
                ev.id_tipo = dr("id_tipo")
                ev.id_panel = dr("id_panel")
                ev.descripcion = dr("descripcion")
                ev.textoParametro = getStringFromDataReader(dr, "texto_parametro")

                eventos.Add(ev)
            Catch ex As Exception
                Return False
            End Try
        End While

        Return True
    End Function

#End Region


End Module
End Namespace
