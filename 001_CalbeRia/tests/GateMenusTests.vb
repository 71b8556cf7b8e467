Imports System.Diagnostics
Imports System.Reflection

''' <summary>
''' The admin-code gate and the jobs of the Configuración, Base de Datos, Archivo and "?" menus, and
''' the update panel, each started from the main window as a user starts it.
''' </summary>
<Collection("Programa")>
Public Class GateMenusTests

    ''' <summary>An InputBox or PrintDialog answered as a user does: text typed (if any), then OK.</summary>
    Private Shared Sub Aceptar(ByVal v As Form, Optional ByVal texto As String = Nothing)
        ' Only when text is given: Single() throws unless the dialog holds exactly one TextBox.
        ' With texto left as Nothing, the dialog is accepted as it opened, so a PrintDialog keeps
        ' its preselected printer.
        If texto IsNot Nothing Then v.Controls.OfType(Of TextBox)().Single().Text = texto
        ' The dialog must have an AcceptButton set. Clicking it answers the dialog the way
        ' pressing Enter would.
        v.AcceptButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Each call is one attempt on the gate that is already open. Calling it twice in a row, as
    ''' some tests do, submits a wrong code and then a right one without reopening the gate.
    ''' </summary>
    Private Shared Sub Codigo(ByVal codigo As String)
        F.msgseg.TextBox1.Text = codigo
        F.msgseg.Button1.PerformClick()
    End Sub

    ''' <summary>Runs a job that ends the program (End) in a child process; returns its messages.</summary>
    Private Shared Function EnProcesoHijo(ByVal trabajo As String) As String
        ' The old file is removed first, so whatever is read back afterwards was written by this
        ' child run alone. If the child writes nothing, the read below throws and the test fails.
        File.Delete("mensajes.txt")
        ' Runs the assembly that holds Hijo under mono with the job name as its argument. CodeBase
        ' is a URI, so LocalPath turns it into a file path, and the quotes keep a path with spaces
        ' as one argument. The child shares this working directory, so both sides use the same
        ' mensajes.txt.
        Dim hijo As Process = Process.Start(New ProcessStartInfo("mono", """" & New Uri(GetType(Hijo).Assembly.CodeBase).LocalPath & """ " & trabajo) With {.UseShellExecute = False, .WorkingDirectory = Directory.GetCurrentDirectory()})
        ' Waits at most 120000 ms (two minutes), so a child that never ends fails the test instead
        ' of hanging the run.
        Assert.True(hijo.WaitForExit(120000))
        Return File.ReadAllText("mensajes.txt")
    End Function

    ''' <summary>The child's side of EnProcesoHijo: the job after the program has started.</summary>
    Public Shared Sub Trabajo(ByVal nombre As String)
        ' Each job sets its dialog handler before clicking the menu item, because the dialog opens
        ' during the click. A name that matches no case does nothing.
        Select Case nombre
            Case "crear"
                ' The gate is answered with 1234. CrearBD is then filled with Servidor and Clave,
                ' its CheckBox1 ticked and Button1 pressed.
                Manejar = Sub(v)
                              If TypeOf v Is msgseg Then Codigo("1234")
                              If TypeOf v Is CrearBD Then
                                  F.CrearBD.serv.Text = Servidor
                                  F.CrearBD.pass.Text = Clave
                                  F.CrearBD.CheckBox1.Checked = True
                                  F.CrearBD.Button1.PerformClick()
                              End If
                          End Sub
                F.Form1.CrearBaseDeDatosToolStripMenuItem1.PerformClick()
            Case "eliminar"
                ' serie starts as "1111" so the first attempt types a serial that is meant to be
                ' refused.
                Dim serie As String = "1111"
                Manejar = Sub(v)
                              ' Every window other than the gate gets the current serie typed into
                              ' its single TextBox and is then accepted.
                              If TypeOf v Is msgseg Then Codigo("1234") Else Aceptar(v, serie)
                          End Sub
                F.Form1.EliminarBaseDeDatosToolStripMenuItem.PerformClick()
                ' The lambda captured the variable, not its value. Reading the splash serial only
                ' now makes the second click type the right serial where the first typed "1111".
                serie = F.inicio.nserie.Text
                F.Form1.EliminarBaseDeDatosToolStripMenuItem.PerformClick()
            Case "registrar"
                ' The handler does not check which window opened. It fills registro with serial
                ' "000-000", submits with Button1 (the parent expects "Numero de serie
                ' incorrecto.") and then presses Button2.
                Manejar = Sub(v)
                              F.registro.email.Text = "prueba@example.com"
                              F.registro.registradoa.Text = "Empresa de Prueba"
                              F.registro.nserie.Text = "000-000"
                              F.registro.Button1.PerformClick()
                              F.registro.Button2.PerformClick()
                          End Sub
                F.Form1.RegistrarDCPToolStripMenuItem.PerformClick()
            Case "ayuda"
                ' No handler is set for the help job. What it opens is recorded by the viewer
                ' script that the parent test installs.
                F.Form1.AyudaToolStripMenuItem1.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' The wrong code 0000 gives one "Codigo Erroneo" and leaves the gate open for a second try.
    ''' Ticking CheckBox1 before 1234 keeps that code for the next opening, and the second opening
    ''' is cancelled before reaching modcodadminusu.
    ''' </summary>
    <Fact>
    Public Sub Gate_refuses_a_wrong_code_opens_the_menu_job_with_the_right_one_Recordar_keeps_it_and_Cancelar_closes()
        Dim vistos As New List(Of String)
        EnUI(Sub()
                 Iniciado()
                 Manejar = Sub(v)
                               vistos.Add(v.Name)
                               If TypeOf v Is msgseg Then
                                   Codigo("0000")
                                   F.msgseg.CheckBox1.Checked = True
                                   Codigo("1234")
                               Else
                                   ' Button3 leaves modcodadminusu; the test later requires Form1
                                   ' to be enabled again.
                                   F.modcodadminusu.Button3.PerformClick()
                               End If
                           End Sub
                 F.Form1.ModificarCodigoAdministradorYUsuarioToolStripMenuItem.PerformClick()
                 Manejar = Sub(v)
                               ' Records the text the gate shows as it opens, which proves the
                               ' code from the first opening was kept.
                               vistos.Add(v.Name & " " & F.msgseg.TextBox1.Text)
                               ' Unticking before Button2 lets the kept code be cleared; the
                               ' empty-TextBox1 assertion below depends on this.
                               F.msgseg.CheckBox1.Checked = False
                               F.msgseg.Button2.PerformClick()
                           End Sub
                 F.Form1.ModificarCodigoAdministradorYUsuarioToolStripMenuItem.PerformClick()
                 Assert.Equal("", F.msgseg.TextBox1.Text)
                 Assert.False(F.msgseg.Visible)
                 Assert.True(F.Form1.Enabled)
             End Sub)
        ' Only the first attempt failed, so exactly one message is expected.
        Assert.Equal({"Codigo Erroneo"}, Mensajes)
        ' Expected order: the gate, then the job window, then the gate again with the kept code
        ' shown.
        Assert.Equal({"msgseg", "modcodadminusu", "msgseg 1234"}, vistos)
    End Sub

    ''' <summary>
    ''' Button1 saves TextBox1/TextBox2 as row 10, Button2 saves TextBox3/TextBox4 as row 11, and
    ''' each save gives "Datos Guardados".
    ''' </summary>
    <Fact>
    Public Sub Modificar_codigo_stores_both_new_codes_and_the_gate_then_takes_the_new_admin_code_only()
        Dim cabe As Boolean
        EnUI(Sub()
                 Iniciado()
                 Manejar = Sub(v)
                               If TypeOf v Is msgseg Then
                                   Codigo("1234")
                               Else
                                   ' cabe is true only if Button3's whole bounds lie inside the
                                   ' client area, so the button is not cut off.
                                   cabe = F.modcodadminusu.ClientRectangle.Contains(F.modcodadminusu.Button3.Bounds)
                                   F.modcodadminusu.TextBox1.Text = "5678"
                                   F.modcodadminusu.TextBox2.Text = "5678"
                                   F.modcodadminusu.Button1.PerformClick()
                                   F.modcodadminusu.TextBox3.Text = "8888"
                                   F.modcodadminusu.TextBox4.Text = "8888"
                                   F.modcodadminusu.Button2.PerformClick()
                                   F.modcodadminusu.Button3.PerformClick()
                               End If
                           End Sub
                 F.Form1.ModificarCodigoAdministradorYUsuarioToolStripMenuItem.PerformClick()
                 Assert.Equal("5678", Valor("SELECT valor FROM configuracion WHERE id = 10"))
                 Assert.Equal("8888", Valor("SELECT valor FROM configuracion WHERE id = 11"))
                 Manejar = Sub(v)
                               If TypeOf v Is msgseg Then
                                   ' The old code 1234 is now refused, adding "Codigo Erroneo",
                                   ' and 5678 then opens the job.
                                   Codigo("1234")
                                   Codigo("5678")
                               Else
                                   ' Sets the admin code back to 1234 so later tests in the
                                   ' collection can pass the gate with Codigo("1234"); the check
                                   ' after EnUI confirms it.
                                   F.modcodadminusu.TextBox1.Text = "1234"
                                   F.modcodadminusu.TextBox2.Text = "1234"
                                   F.modcodadminusu.Button1.PerformClick()
                                   F.modcodadminusu.Button3.PerformClick()
                               End If
                           End Sub
                 F.Form1.ModificarCodigoAdministradorYUsuarioToolStripMenuItem.PerformClick()
                 Assert.True(F.Form1.Enabled)
             End Sub)
        ' Two saves from the first opening, the refused old code, then the save that restores
        ' 1234.
        Assert.Equal({"Datos Guardados", "Datos Guardados", "Codigo Erroneo", "Datos Guardados"}, Mensajes)
        Assert.Equal("1234", Valor("SELECT valor FROM configuracion WHERE id = 10"))
        Assert.True(cabe)
    End Sub

    <Fact>
    Public Sub Empresa_is_saved_with_update_empresa_and_shown_again_on_the_next_start()
        EnUI(Sub()
                 Iniciado()
                 Manejar = Sub(v)
                               F.empresa.nempresa.Text = "Talleres Norte SL"
                               F.empresa.nif.Text = "B12345678"
                               F.empresa.direccion.Text = "Calle Mayor 1"
                               F.empresa.telefono.Text = "944000000"
                               ' Button1 saves the four fields before Button2 closes the window.
                               F.empresa.Button1.PerformClick()
                               F.empresa.Button2.PerformClick()
                           End Sub
                 F.Form1.EmpresaToolStripMenuItem.PerformClick()
                 Assert.True(F.Form1.Enabled)
                 ' Dropping the instance makes the restart build a new empresa window, so the
                 ' shown values must come from what was saved.
                 F.empresa = Nothing
                 Arrancar(Sub(v) PruebaYCodigos(v))
                 Assert.Equal({"Talleres Norte SL", "B12345678", "Calle Mayor 1", "944000000"}, {F.empresa.nempresa.Text, F.empresa.nif.Text, F.empresa.direccion.Text, F.empresa.telefono.Text})
             End Sub)
        Assert.Equal("B12345678", Valor("SELECT nif FROM empresa WHERE id = 1"))
    End Sub

    <Fact>
    Public Sub Idioma_English_recaptions_the_windows_moves_the_check_and_survives_a_restart()
        ' A function rather than an array, so each call reads the captions as they are at that
        ' moment, after a switch or a restart.
        Dim ingles As Func(Of String()) = Function() {F.Form1.ConfiguracionToolStripMenuItem.Text, F.msgseg.Text, F.empresa.Button2.Text, F.acercade.Button1.Text}
        EnUI(Sub()
                 Iniciado()
                 F.Form1.EnglishToolStripMenuItem.PerformClick()
                 Assert.Equal({"Settings", "     Enter the manager code", "Close", "Close"}, ingles())
                 Assert.False(F.Form1.EspañolToolStripMenuItem.Checked)
                 ' Restarting shows that the English choice and its captions persist.
                 Arrancar(Sub(v) PruebaYCodigos(v))
                 Assert.True(F.Form1.EnglishToolStripMenuItem.Checked)
                 Assert.Equal({"Settings", "     Enter the manager code", "Close", "Close"}, ingles())
                 ' Switching back to Spanish leaves the captions that the other tests expect.
                 F.Form1.EspañolToolStripMenuItem.PerformClick()
                 Assert.Equal("Configuración", F.Form1.ConfiguracionToolStripMenuItem.Text)
                 Assert.False(F.Form1.EnglishToolStripMenuItem.Checked)
             End Sub)
        Assert.Equal("1", New encriptador().DesEncriptarCadena(File.ReadAllText("c:\infobso\configuracion\idioma.dp")))
    End Sub

    <Fact>
    Public Sub Distribuidor_unlocks_only_with_the_splash_serial_and_its_name_shows_in_the_main_window()
        Dim bloqueado As Boolean
        EnUI(Sub()
                 Iniciado()
                 Manejar = Sub(v)
                               ' A serial that doesn't match is refused with "Codigo Erroneo" and
                               ' must leave TextBox2 disabled.
                               F.frmdistri.TextBox1.Text = "abc"
                               F.frmdistri.Button1.PerformClick()
                               bloqueado = Not F.frmdistri.TextBox2.Enabled
                               ' The serial shown on the splash window unlocks the fields.
                               F.frmdistri.TextBox1.Text = F.inicio.nserie.Text
                               F.frmdistri.Button1.PerformClick()
                               F.frmdistri.TextBox2.Text = "Distribuciones Sur"
                               F.frmdistri.TextBox3.Text = "sur.example"
                               F.frmdistri.Button2.PerformClick()
                           End Sub
                 F.Form1.DistribuidorToolStripMenuItem.PerformClick()
                 Assert.Equal("Distribuciones Sur", F.Form1.distri.Text)
                 ' The TextBox3 value is also held in distrib, besides being stored as row 3.
                 Assert.Equal("sur.example", F.Form1.distrib)
                 Assert.True(F.Form1.Enabled)
             End Sub)
        Assert.True(bloqueado)
        Assert.Equal({"Codigo Erroneo", "Datos Guardados"}, Mensajes)
        Assert.Equal("sur.example", Valor("SELECT valor FROM configuracion WHERE id = 3"))
        ' Rows 2 and 3 are blanked so later tests start without a distributor.
        Valor("UPDATE configuracion SET valor = '' WHERE id IN (2, 3)")
    End Sub

    <Fact>
    Public Sub Impresora_de_partes_stores_the_chosen_printer_and_shows_it_in_the_status_bar()
        EnUI(Sub()
                 Iniciado()
                 ' The print dialog is accepted with whatever printer it preselects.
                 Manejar = Sub(v) Aceptar(v)
                 F.Form1.ImpresoraDePartesToolStripMenuItem.PerformClick()
                 ' A printer must have been chosen; an empty name would make the next equality
                 ' checks pass vacuously.
                 Assert.NotEqual("", Ajustes.IMPRESORA_FACTURAS)
                 Assert.Equal(Ajustes.IMPRESORA_FACTURAS, F.Form1.impre.Text)
             End Sub)
        ' The stored file holds the same name, encrypted.
        Assert.Equal(Ajustes.IMPRESORA_FACTURAS, New encriptador().DesEncriptarCadena(File.ReadAllText("c:\infobso\configuracion\imp_f.dp")))
    End Sub

    <Fact>
    Public Sub Crear_base_de_datos_behind_the_gate_stores_server_and_password_and_ends_the_program()
        ' The parent starts the program once before the child runs its own copy of the job.
        EnUI(AddressOf Iniciado)
        Dim mensajes As String = EnProcesoHijo("crear")
        Assert.Contains("Proceso Finalizado, es preciso reiniciar el programa", mensajes)
        Assert.DoesNotContain(Hijo.SinEnd, mensajes)
        ' serv.dp holds Servidor, encrypted.
        Assert.Equal(Servidor, New encriptador().DesEncriptarCadena(File.ReadAllText("c:\infobso\configuracion\serv.dp")))
    End Sub

    <Fact>
    Public Sub Eliminar_base_de_datos_needs_the_splash_serial_then_drops_BSO_and_ends_the_program()
        EnUI(AddressOf Iniciado)
        Dim mensajes As String = EnProcesoHijo("eliminar")
        ' vbLf joins consecutive messages in the file, so this checks both messages and their
        ' order: first refused, then deleted.
        Assert.Contains("Identificacion Erronea" & vbLf & "Base de Datos eliminada", mensajes)
        Assert.DoesNotContain(Hijo.SinEnd, mensajes)
        ' ValorSinBase is used because BSO itself should no longer exist; a count of zero means
        ' the schema is gone.
        Assert.Equal(0L, Convert.ToInt64(ValorSinBase("SELECT COUNT(*) FROM information_schema.schemata WHERE schema_name = 'BSO'")))
        ' Closes the parent's main window once the child has dropped BSO.
        EnUI(Sub() F.Form1.Close())
    End Sub

    <Fact>
    Public Sub Copia_de_seguridad_behind_the_gate_ends_in_its_own_error_message_and_Cerrar_closes_it()
        EnUI(Sub()
                 Iniciado()
                 Manejar = Sub(v)
                               If TypeOf v Is msgseg Then
                                   Codigo("1234")
                               Else
                                   F.copiaseg.TextBox1.Text = "c:\copias\copia.sql"
                                   F.copiaseg.Button1.PerformClick()
                                   ' The answer is set before Button3 so the confirmation question
                                   ' is answered Yes.
                                   Respuesta = DialogResult.Yes
                                   F.copiaseg.Button3.PerformClick()
                                   F.copiaseg.Button2.PerformClick()
                               End If
                           End Sub
                 F.Form1.CopiaDeSeguridadDeLaBaseDeDatosToolStripMenuItem.PerformClick()
                 Assert.True(F.Form1.Enabled)
             End Sub)
        ' Restoring writes its batch inside the program's folder, not beside it under a joined name.
        Dim fuera As String = Application.StartupPath & "restaurar.bat"
        ' Application.StartupPath has no trailing separator, so plain concatenation names a file
        ' beside the folder, while Path.Combine puts it inside.
        Dim dentro As String = Path.Combine(Application.StartupPath, "restaurar.bat")
        ' The result is taken before cleanup, so both files are deleted even when the assertion
        ' fails.
        Dim fuera_escrito As Boolean = File.Exists(fuera)
        For Each bat In {fuera, dentro}
            If File.Exists(bat) Then File.Delete(bat)
        Next
        Assert.False(fuera_escrito)
        ' Expected as listed: the backup error, then the confirmation question.
        Assert.Equal({"Ha ocurrido un error al intentar respaldar la base de datos.", "¿Estas seguro que quieres respaldar la base de datos?"}, Mensajes)
    End Sub

    <Fact>
    Public Sub Acerca_de_shows_the_versions_and_the_serial()
        EnUI(Sub()
                 Iniciado()
                 Dim vistos As String = ""
                 Manejar = Sub(v)
                               ' The fields are read while the dialog is open, before Button1
                               ' closes it.
                               vistos = F.acercade.version.Text & " " & F.acercade.versiondb.Text & " " & F.acercade.nserie.Text
                               F.acercade.Button1.PerformClick()
                           End Sub
                 F.Form1.AcercaDeDCPToolStripMenuItem.PerformClick()
                 ' Program version, database version and the serial from Ajustes, joined by
                 ' spaces.
                 Assert.Equal("3.16.30 1.23 " & Ajustes.n_serie, vistos)
                 Assert.True(F.Form1.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub Ayuda_hands_the_help_file_beside_the_program_to_the_help_viewer()
        EnUI(AddressOf Iniciado)
        ' The viewer is a script of the test's own that records the file it is asked to open.
        Dim visor As String = Path.GetFullPath("visor.sh")
        ' The script writes to a temporary file and then renames it, so visor.txt only appears
        ' complete and the poll below never reads half a path.
        File.WriteAllText(visor, "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > visor.tmp && mv visor.tmp visor.txt" & vbLf)
        Process.Start("chmod", "+x """ & visor & """").WaitForExit()
        ' The child is started after this is set, so it inherits the viewer. The Finally clears it
        ' so later children don't get it.
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", visor)
        Try
            EnProcesoHijo("ayuda")
        Finally
            Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Nothing)
        End Try
        ' The viewer may still be running after the child ends, so this polls every 100 ms for up
        ' to ten seconds.
        Dim fin As Date = Now.AddSeconds(10)
        Do Until File.Exists("visor.txt") OrElse Now > fin
            Threading.Thread.Sleep(100)
        Loop
        Dim ayuda As String = File.ReadAllText("visor.txt")
        ' Expects the .chm under Resources beside the Form1 assembly, and the file must exist.
        Assert.Equal(Path.Combine(Path.GetDirectoryName(GetType(Form1).Assembly.Location), "Resources", "Ayuda DCP Retail.chm"), ayuda)
        Assert.True(File.Exists(ayuda))
    End Sub

    <Fact>
    Public Sub Registrar_opens_the_registration_dialog_which_refuses_a_wrong_serial_and_Salir_ends_the_program()
        EnUI(AddressOf Iniciado)
        Dim mensajes As String = EnProcesoHijo("registrar")
        Assert.Contains("Numero de serie incorrecto.", mensajes)
        Assert.DoesNotContain(Hijo.SinEnd, mensajes)
    End Sub

    <Fact>
    Public Sub Ver_ventana_eventos_inicio_shows_dat_for_a_while_with_the_main_window_hidden()
        EnUI(Sub()
                 Iniciado()
                 F.Form1.VerVentanaEventosInicioToolStripMenuItem.PerformClick()
                 ' After Esperar(1000), dat should be showing with Form1 hidden; after another
                 ' Esperar(6000), they should be swapped back.
                 Esperar(1000)
                 Assert.True(F.dat.Visible)
                 Assert.False(F.Form1.Visible)
                 Esperar(6000)
                 Assert.False(F.dat.Visible)
                 Assert.True(F.Form1.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub Notificar_un_error_sends_the_description_and_ends_in_its_own_failure_notice()
        EnUI(Sub()
                 Iniciado()
                 ' Clearing aviso makes the StartsWith check see only text written by this click.
                 F.Form1.aviso.Text = ""
                 ' The description is typed into the single TextBox of the input dialog.
                 Manejar = Sub(v) Aceptar(v, "Prueba de error")
                 F.Form1.NotificarDeUnErrorToolStripMenuItem.PerformClick()
                 Assert.StartsWith("No pudo ser enviado un informe sobre el error", F.Form1.aviso.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub Minimizar_a_icono_hides_the_main_window_and_the_tray_icon_brings_it_back()
        EnUI(Sub()
                 Iniciado()
                 F.Form1.MinimizarAIconoToolStripMenuItem.PerformClick()
                 Assert.False(F.Form1.Visible)
                 ' NotifyIcon has no public way to raise a click, so its non-public OnClick is
                 ' invoked to act as a click on the tray icon.
                 GetType(NotifyIcon).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F.Form1.NotifyIcon1, {EventArgs.Empty})
                 Assert.True(F.Form1.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub Update_panel_opens_Actualizacion_whose_download_ends_in_its_own_error_handling()
        EnUI(Sub()
                 Iniciado()
                 F.Form1.P_Act.Visible = True
                 ' Label has no PerformClick, so Control's non-public OnClick raises Click on
                 ' Label47 as a user click would. P_Act is made visible first, as a user would see
                 ' it.
                 GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F.Form1.Label47, {EventArgs.Empty})
                 Assert.True(F.Actualizacion.Visible)
                 F.Actualizacion.Button1.PerformClick()
                 Assert.False(F.Actualizacion.Visible)
                 Assert.True(F.Form1.Visible)
             End Sub)
        ' Only the download's error: no notice that the update will be installed.
        Assert.DoesNotContain("Se va a cerrar la aplicacion para instalar la actualización", Mensajes)
        ' The single message is the download's own error.
        Assert.Equal(1, Mensajes.Count)
    End Sub

End Class
