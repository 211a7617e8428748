Imports System.Collections.Concurrent
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: one UI thread for the whole run (the program keeps its configuration in the
''' default instances of its forms, one set per thread), answers for the modal dialogs and message boxes
''' that a job opens, and the login of the seeded administrator.
''' </summary>
Public Module TestSupport
    Private cola As New BlockingCollection(Of Action)
    Private ReadOnly candado As New Object
    Private hilo As Thread
    Private ReadOnly respuestas As New List(Of Func(Of Form, Boolean))
    Private reloj As System.Windows.Forms.Timer
    Private desde As Date
    ''' <summary>Texts of the message boxes answered during the current EnUI call.</summary>
    Public Mensajes As New List(Of String)
    ''' <summary>Modal windows that no answer was given for, closed after a wait.</summary>
    Public SinResponder As New List(Of String)

    ''' <summary>Runs the action on the UI thread and waits for it; an exception fails the test.</summary>
    Public Sub EnUI(ByVal accion As Action)
        SyncLock candado
            If hilo Is Nothing Then
                hilo = New Thread(AddressOf Bucle)
                hilo.SetApartmentState(ApartmentState.STA)
                hilo.IsBackground = True
                hilo.Start()
                AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf CierroVentanas
                AddHandler AppDomain.CurrentDomain.DomainUnload, AddressOf CierroVentanas
            End If
        End SyncLock
        Dim falla As Exception = Nothing
        Dim listo As New ManualResetEventSlim
        cola.Add(Sub()
                     Mensajes.Clear()
                     SinResponder.Clear()
                     desde = Now
                     sinCapturar = Nothing
                     Try
                         accion()
                     Catch ex As Exception
                         falla = ex
                     Finally
                         If sinCapturar IsNot Nothing Then falla = sinCapturar
                         respuestas.Clear()
                         listo.Set()
                     End Try
                 End Sub)
        If Not listo.Wait(TimeSpan.FromMinutes(5)) Then
            ' A job that never returns leaves its thread behind; the next test starts on a new one.
            SyncLock candado
                hilo = Nothing
                cola = New BlockingCollection(Of Action)
            End SyncLock
            Throw New TimeoutException("La prueba no termino en 5 minutos")
        End If
        If falla IsNot Nothing Then Throw New Exception(falla.GetType().Name & ": " & falla.Message, falla)
        If SinResponder.Count > 0 Then Throw New Exception("Sin respuesta: " & String.Join(" / ", SinResponder))
    End Sub

    ''' <summary>
    ''' At the end of the run the windows still open are disposed on the UI thread: Mono's finalizer
    ''' otherwise disposes them after their owner and fails, and the run ends before its results are written.
    ''' </summary>
    Private Sub CierroVentanas(ByVal sender As Object, ByVal e As EventArgs)
        Dim listo As New ManualResetEventSlim
        cola.Add(Sub()
                     Try
                         For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
                             f.Dispose()
                         Next
                     Catch
                     End Try
                     listo.Set()
                 End Sub)
        listo.Wait(10000)
    End Sub

    ''' <summary>
    ''' An exception a handler of the program lets escape on the UI thread fails the current test: with no
    ''' handler, Mono closes every window (Application.Exit) and the next login ends the run (End).
    ''' </summary>
    Private sinCapturar As Exception

    Private Sub NoCapturada(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
        If sinCapturar Is Nothing Then sinCapturar = e.Exception
    End Sub

    Private Sub Bucle()
        RemoveHandler Application.ThreadException, AddressOf NoCapturada
        AddHandler Application.ThreadException, AddressOf NoCapturada
        reloj = New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler reloj.Tick, AddressOf Revisar
        reloj.Start()
        For Each accion In cola.GetConsumingEnumerable()
            accion()
        Next
    End Sub

    ''' <summary>The next window of type T that opens gets this answer (answers go in order).</summary>
    Public Sub Responder(Of T As Form)(ByVal accion As Action(Of T))
        respuestas.Add(Function(f As Form)
                           If Not TypeOf f Is T OrElse Not f.Visible Then Return False
                           accion(CType(f, T))
                           Return True
                       End Function)
    End Sub

    ''' <summary>The next message box is closed with this result; its text goes to Mensajes.</summary>
    Public Sub ResponderMensaje(Optional ByVal resultado As DialogResult = DialogResult.OK)
        respuestas.Add(Function(f As Form)
                           If Not EsMensaje(f) Then Return False
                           Mensajes.Add(TextoMensaje(f))
                           f.DialogResult = resultado
                           Return True
                       End Function)
    End Sub

    Private Function EsMensaje(ByVal f As Form) As Boolean
        Return f.GetType().Name = "MessageBoxForm"
    End Function

    Private Function TextoMensaje(ByVal f As Form) As String
        Dim campo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If campo Is Nothing Then Return f.Text
        Return CStr(campo.GetValue(f))
    End Function

    Private Sub Revisar(ByVal sender As Object, ByVal e As EventArgs)
        Dim abiertas As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()
        For Each f As Form In abiertas
            If respuestas.Count > 0 AndAlso respuestas(0)(f) Then
                respuestas.RemoveAt(0)
                desde = Now
                Exit Sub
            End If
        Next
        ' A modal window nobody answers is closed after a while, so the test fails instead of hanging.
        If (Now - desde).TotalSeconds < 15 Then Exit Sub
        For Each f As Form In abiertas
            If f.Visible AndAlso f.Modal Then
                SinResponder.Add(f.GetType().Name & IIf(EsMensaje(f), ": " & TextoMensaje(f), ""))
                f.DialogResult = DialogResult.Cancel
                desde = Now
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>The main window's default instance of the UI thread, which holds the configuration.</summary>
    Public ReadOnly Property Central() As inicioCentral
        Get
            Return LanteVia.My.MyProject.Forms.inicioCentral
        End Get
    End Property

    ''' <summary>
    ''' Starts the program as a user does: the main window opens its login, which the seeded
    ''' administrator (admin / admin) fills in. Runs again only when the main window it configured
    ''' was closed (a new one holds no configuration).
    ''' </summary>
    Public Sub IngresoAdministrador()
        If CBool(vclass_login.Usuario_Conectado) AndAlso Central Is ingresado Then Exit Sub
        vclass_login.Usuario_Conectado = False
        ' First in line: the answers a test has already queued are for windows that open after the login.
        Responder(Of inicioLogin)(Sub(f)
                                      f.tusu.Text = "admin"
                                      f.tclave.Text = "admin"
                                      f.menuIngresar.PerformClick()
                                  End Sub)
        respuestas.Insert(0, respuestas.Last())
        respuestas.RemoveAt(respuestas.Count - 1)
        Central.Show()
        Dim limite = Now.AddSeconds(120)
        Do While Not CBool(vclass_login.Usuario_Conectado) And Now < limite
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        ingresado = Central
    End Sub

    Private ingresado As inicioCentral

    ''' <summary>First value of a query on the program's connection.</summary>
    Public Function Valor(ByVal sql As String, ByVal ParamArray parametros() As Object) As Object
        Using cmd As New OdbcCommand(sql, class_ConexionODBC.CONN)
            For Each p In parametros
                cmd.Parameters.AddWithValue("?", p)
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Runs the main window's menu handler, as a click on its item does.</summary>
    Public Sub Abrir(ByVal handler As String)
        GetType(inicioCentral).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance) _
            .Invoke(Central, New Object() {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>Runs the SQL; returns the id it inserted.</summary>
    Public Function Ejecuto(ByVal sql As String, ByVal ParamArray parametros() As Object) As Integer
        Valor(sql, parametros)
        Return CInt(Valor("SELECT LAST_INSERT_ID()"))
    End Function

    ''' <summary>The next dialog T gets the action once it shows (BeginInvoke: the action may open dialogs of its own).</summary>
    Public Sub EnDialogo(Of T As Form)(ByVal accion As Action(Of T))
        Responder(Of T)(Sub(f) f.BeginInvoke(Sub() accion(f)))
    End Sub

    ''' <summary>The next file dialog (Mono's) gets this file name and is accepted.</summary>
    Public Sub ElijoArchivo(ByVal ruta As String)
        Dim espera As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler espera.Tick, Sub()
                                    Dim d = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().Name = "DialogForm")
                                    If d Is Nothing Then Exit Sub
                                    espera.Dispose()
                                    Dim campo = Function(o As Object, t As Type, n As String) t.GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(o)
                                    Dim dialogo = campo(d, d.GetType(), "owner")
                                    CType(campo(dialogo, GetType(FileDialog), "fileNameComboBox"), ComboBox).Text = ruta
                                    CType(campo(dialogo, GetType(FileDialog), "openSaveButton"), Button).PerformClick()
                                End Sub
        espera.Start()
    End Sub
End Module
