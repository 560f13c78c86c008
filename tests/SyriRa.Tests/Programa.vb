Imports System.IO
Imports System.Threading

''' <summary>
''' Runs the program's forms on one UI thread shared by every test, starts the program once as
''' its users do (fresh data folder, login) and answers the dialogs it opens.
''' </summary>
<CollectionDefinition("Programa")>
Public Class ProgramaCollection
    Implements ICollectionFixture(Of Programa)
End Class

Public Class Programa
    Implements IDisposable

    Private Shared hilo As Thread
    Private Shared ancla As Control

    ' The main window, as the program itself creates it.
    Public Shared ReadOnly Property Principal As mainForm
        Get
            Return Global.My.MyProject.Forms.mainForm
        End Get
    End Property

    Public Shared Sub EnUI(ByVal accion As Action)
        If hilo Is Nothing Then
            Dim listo As New ManualResetEvent(False)
            hilo = New Thread(Sub()
                                  ancla = New Control()
                                  ancla.CreateControl()
                                  listo.Set()
                                  Application.Run()
                              End Sub)
            hilo.SetApartmentState(ApartmentState.STA)
            hilo.IsBackground = True
            hilo.Start()
            listo.WaitOne()
        End If
        Dim fallo As Exception = Nothing
        ancla.Invoke(Sub()
                         Try
                             accion()
                         Catch ex As Exception
                             fallo = ex
                         End Try
                     End Sub)
        If fallo IsNot Nothing Then Throw New Exception(fallo.ToString(), fallo)
    End Sub

    ''' <summary>
    ''' While accion runs, each modal dialog (a form or a message box) is handed once each time it
    ''' is shown to responder, which fills it in and closes it. Returns the titles of the dialogs
    ''' handed, in order.
    ''' </summary>
    Public Shared Function Respondiendo(ByVal responder As Action(Of Form), ByVal accion As Action) As List(Of String)
        Dim vistos As New List(Of String)
        Dim atendidos As New List(Of Form)
        Dim fallos As New List(Of Exception)
        Dim oculto As EventHandler = Sub(sender, e) If Not CType(sender, Form).Visible Then atendidos.Remove(sender)
        Dim reloj As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler reloj.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.Modal AndAlso f.Visible AndAlso Not atendidos.Contains(f) Then
                                           atendidos.Add(f)
                                           vistos.Add(f.Text)
                                           RemoveHandler f.VisibleChanged, oculto
                                           AddHandler f.VisibleChanged, oculto
                                           ' Run outside the tick, so that a dialog it opens is answered too.
                                           f.BeginInvoke(Sub()
                                                             Try
                                                                 responder(f)
                                                             Catch ex As Exception
                                                                 ' Closed, so that the failure is reported instead of waiting.
                                                                 fallos.Add(ex)
                                                                 f.DialogResult = DialogResult.Cancel
                                                             End Try
                                                         End Sub)
                                           Return
                                       End If
                                   Next
                               End Sub
        reloj.Start()
        Try
            accion()
        Finally
            reloj.Stop()
        End Try
        If fallos.Count > 0 Then Throw New Exception(fallos(0).ToString(), fallos(0))
        Return vistos
    End Function

    ' Closes a message box with its first button (Yes / OK).
    Public Shared Sub Aceptar(ByVal f As Form)
        f.DialogResult = DialogResult.Yes
    End Sub

    ' A click on a control that has no PerformClick.
    Public Shared Sub Clic(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ' Runs a private handler of a form, as the control's event would.
    Public Shared Sub Evento(ByVal f As Object, ByVal nombre As String, ByVal e As EventArgs)
        f.GetType().GetMethod(nombre, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {Nothing, e})
    End Sub

    ''' <summary>
    ''' Starts the program with no earlier data: the main window loads and the seed user logs in.
    ''' </summary>
    Public Sub New()
        EnUI(Sub()
                 defaultConfig()
                 For Each archivo In {APP_DB_PATH & "data.mdb", APP_DB_PATH & "local.mdb", APP_CFG_PATH & "config.ini"}
                     File.Delete(archivo)
                 Next
                 intentosLogin = Respondiendo(AddressOf Login, Sub() Principal.Show())
             End Sub)
    End Sub

    Public Shared intentosLogin As List(Of String)
    Private Shared claves As New Queue(Of String)({"equivocada", "admin"})

    ' The first attempt uses a wrong password, the second the seed one.
    Private Shared Sub Login(ByVal f As Form)
        Dim dialogo = TryCast(f, loginForm)
        If dialogo Is Nothing Then
            Aceptar(f)
            Return
        End If
        Do
            dialogo.TextUsuario.Text = "admin"
            dialogo.TextPass.Text = claves.Dequeue()
            dialogo.Aceptar.PerformClick()
        Loop While dialogo.DialogResult = DialogResult.None AndAlso claves.Count > 0
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        EnUI(Sub()
                 modemIns.kill()
                 ' Under Mono the finalizer of a form left undisposed touches the display as the runner
                 ' ends and kills it, so the program's forms are disposed here, on their own thread.
                 For Each campo In GetType(Global.My.MyProject.MyForms).GetFields()
                     TryCast(campo.GetValue(Global.My.MyProject.Forms), Form)?.Dispose()
                 Next
             End Sub)
    End Sub
End Class
