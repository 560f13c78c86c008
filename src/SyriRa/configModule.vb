' Holds the application's data paths and link settings as module-wide shared state and saves them
' to a UTF-8 text file of KEY=value lines. defaultConfig sets the paths, creates the CFG and DB
' folders and resets the link settings. readConfig then overlays whatever keys a file holds, so
' any key the file lacks keeps its earlier value. writeConfig writes the same five keys back. The
' string functions map each enum value to a display label and back.
Option Explicit On
Imports System.IO
Imports System.Text.Encoding
Imports System.Windows.Forms

Namespace SyriRa
Module configModule
    Public APP_DATA_PATH As String = ""
    Public APP_CFG_PATH As String = ""
    Public APP_DB_PATH As String = ""
    Public lastUser As String = ""
    Public currentUser As usuario = Nothing
    Public tipoEnlace As tiposEnlace = tiposEnlace.MODEM
    Public modoEnlace As modosEnlace = modosEnlace.DOBLECALL
    Public numeroCOMM As String = "COM1"
    Public puertoUDP As Integer = 8025
    Public Enum tiposEnlace As Byte
        MODEM = 0
        INTERFAZ = 1
        IP = 2
    End Enum
    Public Enum modosEnlace As Byte
        DIRECTO = 0
        DOBLECALL = 1
        CALLBACK = 2
        ESCUCHAR = 3
    End Enum
    Public Sub defaultConfig()
        ' The "\..\" suffix points one folder above the path that UserAppDataPath returns.
        APP_DATA_PATH = Application.UserAppDataPath() & "\..\"
        APP_CFG_PATH = APP_DATA_PATH & "CFG\"
        If Not Directory.Exists(APP_CFG_PATH) Then Directory.CreateDirectory(APP_CFG_PATH)
        APP_DB_PATH = APP_DATA_PATH & "DB\"
        If Not Directory.Exists(APP_DB_PATH) Then Directory.CreateDirectory(APP_DB_PATH)
        tipoEnlace = tiposEnlace.MODEM
        modoEnlace = modosEnlace.DOBLECALL
        numeroCOMM = "COM1"
        puertoUDP = 8025
    End Sub
    Public Sub readConfig(ByVal archivo As String)
        ' A missing file leaves every setting as it was.
        If Not File.Exists(archivo) Then Return
        Dim cfgFile As StreamReader = New StreamReader(archivo, UTF8)
        Dim linea As String
        Dim tokensLinea() As String
        Dim valor As String
        Do While Not cfgFile.EndOfStream
            linea = cfgFile.ReadLine()
            ' Only the text between the first and second "=" is kept, so a value containing "=" is
            ' cut short. Keys are matched case-insensitively but not trimmed, so " UDP" is
            ' ignored, as is any unknown key.
            tokensLinea = linea.Split("="c)
            valor = ""
            If tokensLinea.Length > 0 Then
                If tokensLinea.Length > 1 Then valor = tokensLinea(1)
                Select Case tokensLinea(0).ToUpper()
                    Case "LASTUSER" : lastUser = valor
                    ' Val reads a leading number, so "2" gives IP and non-numeric text gives 0
                    ' (MODEM). CByte throws on values outside 0–255.
                    Case "TIPO_ENLACE" : tipoEnlace = CType(CByte(Val(valor)), tiposEnlace)
                    Case "MODO_ENLACE" : modoEnlace = CType(CByte(Val(valor)), modosEnlace)
                    Case "COMM" : numeroCOMM = valor
                    ' Val("8025x") yields 8025.
                    Case "UDP" : puertoUDP = CInt(Val(valor))
                End Select
            End If
        Loop
        cfgFile.Close()
    End Sub
    Public Sub writeConfig(ByVal archivo As String)
        ' Passing False overwrites any existing file rather than appending to it.
        Dim cfgFile As StreamWriter = New StreamWriter(archivo, False, UTF8)
        cfgFile.WriteLine("LASTUSER=" & lastUser)
        ' The enums are stored as numbers so readConfig can parse them back with Val.
        cfgFile.WriteLine("TIPO_ENLACE=" & CStr(CByte(tipoEnlace)))
        cfgFile.WriteLine("MODO_ENLACE=" & CStr(CByte(modoEnlace)))
        cfgFile.WriteLine("COMM=" & numeroCOMM)
        cfgFile.WriteLine("UDP=" & CStr(puertoUDP))
        cfgFile.Close()
    End Sub
    Public Function tiposEnlaceToString(ByVal tipoEnlace As tiposEnlace) As String
        Select Case tipoEnlace
            ' The labels carry a leading space, and the FromString functions compare against these
            ' exact strings.
            Case tiposEnlace.MODEM : Return " Modem"
            Case tiposEnlace.INTERFAZ : Return " Interface"
            Case tiposEnlace.IP : Return " IP"
        End Select
        Return ""
    End Function
    ''' <summary>
    ''' Input that matches no label reaches End Function and returns the default value 0, which is
    ''' MODEM.
    ''' </summary>
    Public Function tiposEnlaceFromString(ByVal tipoEnlace As String) As tiposEnlace
        Select Case tipoEnlace.ToUpper
            Case tiposEnlaceToString(tiposEnlace.MODEM).ToUpper : Return tiposEnlace.MODEM
            Case tiposEnlaceToString(tiposEnlace.INTERFAZ).ToUpper : Return tiposEnlace.INTERFAZ
            Case tiposEnlaceToString(tiposEnlace.IP).ToUpper : Return tiposEnlace.IP
        End Select
    End Function
    Public Function modosEnlaceToString(ByVal modoEnlace As modosEnlace) As String
        Select Case modoEnlace
            Case modosEnlace.DIRECTO : Return " Directo"
            Case modosEnlace.DOBLECALL : Return " DobleCall"
            Case modosEnlace.CALLBACK : Return " CallBack"
            Case modosEnlace.ESCUCHAR : Return " Esperar comunicación"
        End Select
        Return ""
    End Function
    ''' <summary>
    ''' As above, unmatched text returns 0, which is DIRECTO.
    ''' </summary>
    Public Function modosEnlaceFromString(ByVal modoEnlace As String) As modosEnlace
        Select Case modoEnlace.ToUpper
            Case modosEnlaceToString(modosEnlace.DIRECTO).ToUpper : Return modosEnlace.DIRECTO
            Case modosEnlaceToString(modosEnlace.DOBLECALL).ToUpper : Return modosEnlace.DOBLECALL
            Case modosEnlaceToString(modosEnlace.CALLBACK).ToUpper : Return modosEnlace.CALLBACK
            Case modosEnlaceToString(modosEnlace.ESCUCHAR).ToUpper : Return modosEnlace.ESCUCHAR
        End Select
    End Function
End Module
End Namespace
