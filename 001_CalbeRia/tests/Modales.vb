''' <summary>
''' Test helper shared by both test projects. Every test runs on one UI thread (a default form
''' instance belongs to the thread that first uses it), and while a job runs, the modal windows it
''' opens are answered: a message box is recorded in Mensajes and closed with Respuesta, any other
''' modal window is handed once to Manejar.
''' </summary>
Public Module Modales

    Public Mensajes As New List(Of String)
    Public Respuesta As DialogResult = DialogResult.OK
    Public Manejar As Action(Of Form)
    ''' <summary>When set, each message is also appended to this file (for a child process).</summary>
    Public Registro As String
    Private hilo As Control
    Private atendidos As New HashSet(Of Form)
    ''' <summary>The message boxes answered, disposed by Cerrar before the windows that own them.</summary>
    Private cajas As New List(Of Form)

    Public Sub EnUI(ByVal accion As Action)
        If hilo Is Nothing Then
            Dim listo As New Threading.ManualResetEvent(False)
            Dim t As New Threading.Thread(Sub()
                                              hilo = New Control
                                              hilo.CreateControl()
                                              listo.Set()
                                              Application.Run()
                                          End Sub)
            t.IsBackground = True
            t.SetApartmentState(Threading.ApartmentState.STA)
            t.Start()
            listo.WaitOne()
        End If
        Mensajes.Clear()
        Dim fallo As Exception = Nothing
        hilo.Invoke(New MethodInvoker(Sub()
                                          Dim reloj As New Timer With {.Interval = 150}
                                          AddHandler reloj.Tick, AddressOf Atender
                                          reloj.Start()
                                          Try
                                              accion()
                                          Catch ex As Exception
                                              fallo = ex
                                          End Try
                                          reloj.Dispose()
                                      End Sub))
        Manejar = Nothing
        Respuesta = DialogResult.OK
        If fallo IsNot Nothing Then Throw New Exception(fallo.Message, fallo)
    End Sub

    ''' <summary>Runs the pending window messages, so timers and posted calls get their turn.</summary>
    Public Sub Esperar(ByVal ms As Integer)
        Dim fin As Date = Now.AddMilliseconds(ms)
        Do While Now < fin
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Private Sub Atender(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Mensajes.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                If Registro <> "" Then IO.File.AppendAllText(Registro, Mensajes.Last() & vbLf)
                f.DialogResult = Respuesta
                cajas.Add(f)
            ElseIf Manejar IsNot Nothing AndAlso atendidos.Add(f) Then
                RemoveHandler f.VisibleChanged, AddressOf Oculta
                AddHandler f.VisibleChanged, AddressOf Oculta
                Dim m As Action(Of Form) = Manejar
                hilo.BeginInvoke(New MethodInvoker(Sub() m(f)))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Disposes the message boxes, then every window, on the UI thread, and finalizes what is left
    ''' unreferenced there: at exit Mono's finalizers would reach them after GDI+ is gone.
    ''' </summary>
    Public Sub Cerrar()
        EnUI(Sub()
                 For Each ventana As Form In cajas.Concat(Application.OpenForms.Cast(Of Form)).ToList()
                     ventana.Dispose()
                 Next
                 GC.Collect()
                 GC.WaitForPendingFinalizers()
             End Sub)
    End Sub

    Private Sub Oculta(ByVal sender As Object, ByVal e As EventArgs)
        If Not CType(sender, Form).Visible Then atendidos.Remove(CType(sender, Form))
    End Sub

End Module
