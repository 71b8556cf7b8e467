Imports System.Diagnostics

''' <summary>Start-up of the program: database setup on a new install, trial, splash, main window.</summary>
<Collection("Programa")>
Public Class ArranqueTests

    <Fact>
    Public Sub New_install_shows_CrearBD_which_creates_BSO_stores_server_and_password_and_ends_the_program()
        EnUI(AddressOf InstalacionNueva)
        ' The program runs as its own mono process, started from the assembly that holds Hijo. The
        ' path is quoted so that spaces survive. The working directory is the test's own, so the
        ' files the child writes are found where the asserts below read them.
        Dim hijo As Process = Process.Start(New ProcessStartInfo("mono", """" & New Uri(GetType(Hijo).Assembly.CodeBase).LocalPath & """") With {.UseShellExecute = False, .WorkingDirectory = Directory.GetCurrentDirectory()})
        ' WaitForExit returns False after 120000 ms (two minutes), which fails the test instead of
        ' leaving it hanging on a child that never ends.
        Assert.True(hijo.WaitForExit(120000))
        ' The restart notice is looked for in mensajes.txt because the child process showed it, so
        ' it is not in this process's Mensajes.
        Assert.Contains("Proceso Finalizado, es preciso reiniciar el programa", File.ReadAllText("mensajes.txt"))
        ' Row 4 of configuracion holds the schema version. A freshly created BSO must already be
        ' at 1.23, the same value the upgrade tests below end on.
        Assert.Equal("1.23", Valor("SELECT valor FROM configuracion WHERE id = 4"))
        ' The password and the server are written encrypted to pass.dp and serv.dp. Decrypting
        ' each file with encriptador must give back Clave and Servidor exactly.
        Assert.Equal(Clave, New encriptador().DesEncriptarCadena(File.ReadAllText("c:\infobso\configuracion\pass.dp")))
        Assert.Equal(Servidor, New encriptador().DesEncriptarCadena(File.ReadAllText("c:\infobso\configuracion\serv.dp")))
    End Sub

    <Fact>
    Public Sub CrearBD_with_a_wrong_password_shows_the_error_and_creates_nothing()
        EnUI(Sub()
                 InstalacionNueva()
                 F.CrearBD.Show()
                 F.CrearBD.serv.Text = Servidor
                 ' Any password other than Clave makes the server refuse the connection, so
                 ' Button1 has to fail before anything is created.
                 F.CrearBD.pass.Text = "no-es-la-clave"
                 F.CrearBD.Button1.PerformClick()
                 F.CrearBD.Close()
             End Sub)
        ' The server's own "Access denied" text must reach the user as a message.
        Assert.Contains(Mensajes, Function(m) m.Contains("Access denied"))
        ' The count is taken with no default database, since BSO must not exist. Zero schemata
        ' named BSO shows that nothing was created.
        Assert.Equal(0L, Convert.ToInt64(ValorSinBase("SELECT COUNT(*) FROM information_schema.schemata WHERE schema_name = 'BSO'")))
        ' The stored password setting stays empty, so a failed attempt saves no credentials.
        Assert.Equal("", Ajustes.password)
    End Sub

    <Fact>
    Public Sub Registration_refuses_empty_fields_and_a_wrong_serial_then_the_trial_reaches_the_main_window()
        EnUI(Sub()
                 BaseDeDatosNueva()
                 ' The lambda receives each window as it is shown. The registration checks run
                 ' only while Mensajes is still empty, so a later registro does not repeat them.
                 Arrancar(Sub(v)
                              If TypeOf v Is registro AndAlso Mensajes.Count = 0 Then
                                  Dim r As registro = CType(v, registro)
                                  ' Three presses are each refused for a different reason, in the
                                  ' order the messages are asserted: empty email, then empty
                                  ' company, then a wrong serial.
                                  r.email.Text = ""
                                  r.registradoa.Text = "Empresa de Prueba"
                                  r.Button3.PerformClick()
                                  r.email.Text = "prueba@example.com"
                                  r.registradoa.Text = ""
                                  r.Button3.PerformClick()
                                  r.registradoa.Text = "Empresa de Prueba"
                                  r.nserie.Text = "000-000"
                                  r.Button1.PerformClick()
                              End If
                              ' Every window, registro included, also goes to PruebaYCodigos,
                              ' which carries the start on as far as the main window.
                              PruebaYCodigos(v)
                          End Sub)
                 Assert.True(F.Form1.Visible)
                 Assert.False(F.inicio.Visible)
                 Assert.Equal("3.16.30", F.Form1.ver.Text)
             End Sub)
        ' Only the first four messages are compared. The fourth is the trial notice, reached only
        ' after the wrong serial was refused.
        Assert.Equal({"Introduzca email, por favor.", "Introduzca empresa, por favor.", "Numero de serie incorrecto.", "Dispone de 30 dias de prueba"}, Mensajes.Take(4))
        Assert.Equal("1", Ajustes.prueba)
    End Sub

    <Fact>
    Public Sub First_admin_code_must_be_typed_twice_alike_and_is_stored_as_record_10()
        EnUI(Sub()
                 BaseDeDatosNueva()
                 Arrancar(Sub(v)
                              If TypeOf v Is codadminusu Then
                                  Dim c As codadminusu = CType(v, codadminusu)
                                  ' Two different codes make Button1 answer "Los codigos no
                                  ' coinciden" and keep the dialog. The code finally stored is
                                  ' 4321, the one given to PruebaYCodigos.
                                  c.TextBox1.Text = "1111"
                                  c.TextBox2.Text = "2222"
                                  c.Button1.PerformClick()
                              End If
                              PruebaYCodigos(v, "4321")
                          End Sub)
                 Assert.Equal("4321", F.Form1.codadmin.Text)
             End Sub)
        Assert.Contains("Los codigos no coinciden", Mensajes)
        Assert.Equal("4321", Valor("SELECT valor FROM configuracion WHERE id = 10"))
        ' Record 11 is expected to hold 9999 even though only 4321 was typed.
        Assert.Equal("9999", Valor("SELECT valor FROM configuracion WHERE id = 11"))
    End Sub

    <Fact>
    Public Sub An_outdated_schema_is_upgraded_and_listed_in_the_start_events_window_which_then_hides()
        EnUI(Sub()
                 Iniciado()
                 ' Dropping pass and port from confiterminales and setting version 1.22 makes the
                 ' database exactly one step old.
                 Valor("ALTER TABLE confiterminales DROP COLUMN pass, DROP COLUMN port")
                 Valor("UPDATE configuracion SET valor = '1.22' WHERE id = 4")
                 Arrancar(Sub(v) PruebaYCodigos(v))
                 ' The start events window must list the upgrade, and it must already be hidden
                 ' once the main window is up.
                 Assert.Contains("Base de Datos actualizada", F.dat.ListBox1.Items.Cast(Of String))
                 Assert.False(F.dat.Visible)
                 Assert.True(F.Form1.Visible)
             End Sub)
        Assert.Equal("1.23", Valor("SELECT valor FROM configuracion WHERE id = 4"))
        ' Both dropped columns are back, so the 1.22-to-1.23 step has added them again.
        Assert.Equal(2L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM information_schema.columns WHERE table_schema = 'BSO' AND table_name = 'confiterminales' AND column_name IN ('pass', 'port')")))
    End Sub

    <Theory>
    <InlineData("1.12")>
    <InlineData("1.13")>
    <InlineData("1.16")>
    <InlineData("1.17")>
    Public Sub An_older_schema_is_upgraded_through_every_later_step(ByVal version As String)
        ' antes(v) is True when the starting version is at or below v, so the database must still
        ' lack what the step after v adds. Val reads the dotted text as a number. For example,
        ' version 1.16 gives antes("1.13") False and antes("1.16") True. So secciones.password,
        ' horarios.Alias and incidencias.Estado stay, while tipos_incidencia_temp and
        ' list_inc_temp are dropped.
        Dim antes As Func(Of String, Boolean) = Function(v) Val(version) <= Val(v)
        EnUI(Sub()
                 BaseDeDatosNueva()
                 If antes("1.12") Then Valor("ALTER TABLE secciones DROP COLUMN password")
                 If antes("1.13") Then Valor("ALTER TABLE horarios DROP COLUMN Alias")
                 If antes("1.13") Then Valor("ALTER TABLE incidencias DROP COLUMN Estado")
                 If antes("1.16") Then Valor("DROP TABLE tipos_incidencia_temp")
                 ' Only starting versions above 1.16 get usuarios.password here. The final count
                 ' expects that column for every version.
                 If Not antes("1.16") Then Valor("ALTER TABLE usuarios ADD COLUMN password varchar(40)")
                 If antes("1.17") Then Valor("DROP TABLE list_inc_temp")
                 ' These columns and tables are removed whatever the version, so every run also
                 ' goes through the latest upgrade steps.
                 Valor("ALTER TABLE usuarios DROP COLUMN dni, DROP COLUMN phone, DROP COLUMN info_extra, DROP COLUMN cargo, DROP COLUMN FECHAALTA, DROP COLUMN FECHABAJA, DROP COLUMN Departamento, DROP COLUMN Seccion, DROP COLUMN Horario")
                 Valor("DROP TABLE empresa")
                 Valor("ALTER TABLE confiterminales DROP COLUMN pass, DROP COLUMN port")
                 Valor("UPDATE configuracion SET valor = @p0 WHERE id = 4", version)
                 Arrancar(Sub(v) PruebaYCodigos(v))
                 Assert.True(F.Form1.Visible)
             End Sub)
        Assert.Equal("1.23", Valor("SELECT valor FROM configuracion WHERE id = 4"))
        ' All 22 listed columns must exist. They are one per column dropped above, plus
        ' usuarios.Tarjeta and usuarios.EMAIL, and empresa.file from the recreated empresa table.
        Assert.Equal(22L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM information_schema.columns WHERE table_schema = 'BSO' AND CONCAT(table_name, '.', column_name) IN ('secciones.password', 'horarios.Alias', 'incidencias.Estado', 'tipos_incidencia_temp.descripcion', 'tipos_incidencia_temp.Tiempo', 'list_inc_temp.N_inci', 'list_inc_temp.N_emple', 'list_inc_temp.Hora', 'usuarios.password', 'usuarios.Tarjeta', 'usuarios.dni', 'usuarios.phone', 'usuarios.info_extra', 'usuarios.cargo', 'usuarios.FECHAALTA', 'usuarios.FECHABAJA', 'usuarios.EMAIL', 'usuarios.Departamento', 'usuarios.Seccion', 'usuarios.Horario', 'empresa.file', 'confiterminales.port')")))
        ' Whether it was recreated or kept, tipos_incidencia_temp must hold nine rows.
        Assert.Equal(9L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM tipos_incidencia_temp")))
    End Sub

    <Fact>
    Public Sub A_second_start_reads_the_settings_files_back_and_closing_stops_the_timers_and_tray_icon()
        Dim splash As String = ""
        EnUI(Sub()
                 Iniciado()
                 ' The first main window is kept and its Timer1 switched on, so the second start
                 ' can be seen to stop it and to hide its tray icon.
                 Dim primera As Form1 = F.Form1
                 primera.Timer1.Enabled = True
                 ' With prueba at "0", the second start reports 0 of 30 trial days used and sets
                 ' the setting back to "1".
                 Ajustes.prueba = "0"
                 Arrancar(Sub(v)
                              ' The splash labels are read while inicio is the window being shown,
                              ' because the splash is gone by the end of the start.
                              If TypeOf v Is inicio Then splash = F.inicio.version.Text & " " & F.inicio.nmaquina.Text
                          End Sub)
                 Assert.False(primera.Timer1.Enabled)
                 Assert.False(primera.NotifyIcon1.Visible)
                 Assert.NotSame(primera, F.Form1)
                 Assert.True(F.Form1.Visible)
                 Assert.Equal("VelneNix Biometria", F.Form1.distri.Text)
             End Sub)
        Assert.Equal("Lleva 0 de prueba de los 30 totales.", Mensajes.First())
        Assert.Equal("1", Ajustes.prueba)
        Assert.Equal("3.16.30 Sin registrar", splash)
    End Sub

End Class
