Imports System.Reflection

''' <summary>
''' Terminals: the Terminal Biométrico window, the reachability check of the terminal panels, the
''' terminal import jobs (which end at HwDev_Execute, a Windows library Mono cannot call) and the
''' unwired parametros window.
''' </summary>
<Collection("Programa")>
Public Class TerminalesTests

    ''' <summary>The admin-code gate answered with the code, then the window it opens handed to ventana.</summary>
    Private Shared Function TrasLaClave(ByVal ventana As Action(Of Form)) As Action(Of Form)
        ' Message boxes never reach Manejar, so the returned handler sees only the admin-code
        ' gate, which Puerta answers, and the window the gate lets through, handed to ventana as
        ' is; ventana can therefore read the default form it expects without a type check.
        Return Sub(v)
                   If TypeOf v Is msgseg Then
                       Puerta(v)
                   Else
                       ventana(v)
                   End If
               End Sub
    End Function

    ''' <summary>One terminal on this machine, read into the main window's panels as Añadir does.</summary>
    Private Shared Sub UnTerminal()
        ' TRUNCATE also restarts the id counter, so the terminal inserted next is number 1, the
        ' one the import jobs below name in their log lines.
        Valor("TRUNCATE TABLE confiterminales")
        Valor("INSERT INTO confiterminales (ip, descripcion, pass, port) VALUES ('127.0.0.1', 'Entrada', '0', '5005')")
        F.Form1.recuperar_confiterminales()
        EsperarEventos()
    End Sub

    <Fact>
    Public Sub Terminal_Biometrico_adds_a_terminal_and_saves_a_clicked_row_both_refreshing_the_main_window_panels()
        Dim tras As New List(Of String)
        EnUI(Sub()
                 Iniciado()
                 ' An empty table makes the terminal that Button3 adds id 1, which both the row
                 ' read back and the final query rely on.
                 Valor("TRUNCATE TABLE confiterminales")
                 Manejar = TrasLaClave(Sub(v)
                                           Dim c As confiterminal = F.confiterminal
                                           c.TextBox1.Text = "127.0.0.1"
                                           c.pass.Text = "0"
                                           c.puerto.Text = "5005"
                                           c.descdepartamento.Text = "Entrada"
                                           c.Button3.PerformClick()
                                           ' The main window's first panel must show the new
                                           ' terminal at once, without a restart.
                                           tras.Add(F.Form1.desc1.Text & " " & F.Form1.ip1.Text)
                                           ' A click on the row outside the cell's text raises CellClick only.
                                           GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c.DataGrid2, {New DataGridViewCellEventArgs(1, 0)})
                                           ' Clicking row 0 fills the edit boxes from that row: id
                                           ' 1, the address, password 0 and port 5005.
                                           tras.Add(c.coddepartamenton.Text & " " & c.TextBox2.Text & " " & c.pass_2.Text & " " & c.port_2.Text)
                                           c.descdepartamenton.Text = "Entrada Norte"
                                           ' A terminal kept from before the pass and port columns, shown by the save's refresh.
                                           Valor("INSERT INTO confiterminales (ip, descripcion) VALUES ('127.0.0.2', 'Almacen')")
                                           ' guardep saves the description typed above and
                                           ' refreshes the main window's panel, which then reads
                                           ' "Entrada Norte".
                                           c.guardep.PerformClick()
                                           tras.Add(F.Form1.desc1.Text)
                                           GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c.DataGrid2, {New DataGridViewCellEventArgs(1, 1)})
                                           tras.Add(c.TextBox2.Text & " [" & c.pass_2.Text & c.port_2.Text & "]")
                                           c.Button2.PerformClick()
                                       End Sub)
                 F.Form1.TerminalBiometricoToolStripMenuItem.PerformClick()
                 EsperarEventos()
                 ' Once the terminal window has closed, both the main window and the gate window
                 ' must be enabled again.
                 Assert.True(F.Form1.Enabled)
                 Assert.True(F.msgseg.Enabled)
             End Sub)
        Assert.Equal({"Entrada 127.0.0.1", "1 127.0.0.1 0 5005", "Entrada Norte", "127.0.0.2 []"}, tras)
        Assert.Equal("Entrada Norte 0 5005", Valor("SELECT CONCAT_WS(' ', descripcion, pass, port) FROM confiterminales WHERE id = 1"))
    End Sub

    <Fact>
    Public Sub Terminal_options_are_stored_and_read_back_on_the_next_start()
        Dim leido As String = ""
        EnUI(Sub()
                 Iniciado()
                 Manejar = TrasLaClave(Sub(v)
                                           Dim c As confiterminal = F.confiterminal
                                           ' All six option boxes and the limit are set, stored
                                           ' with Button1, and the window is closed with Button2.
                                           For Each b As CheckBox In {c.CheckBox1, c.CheckBox2, c.CheckBox3, c.CheckBox4, c.CheckBox5, c.CheckBox6}
                                               b.Checked = True
                                           Next
                                           c.limit.Text = "6"
                                           c.Button1.PerformClick()
                                           c.Button2.PerformClick()
                                       End Sub)
                 F.Form1.TerminalBiometricoToolStripMenuItem.PerformClick()
                 ' Disposing the default instance and reloading the settings from their store
                 ' means what the next start shows can only come from what Button1 saved, not from
                 ' the open window or unsaved values in memory.
                 F.confiterminal.Dispose()
                 Ajustes.Reload()
                 Arrancar(Sub(v) PruebaYCodigos(v))
                 Dim n As confiterminal = F.confiterminal
                 For Each b As CheckBox In {n.CheckBox1, n.CheckBox2, n.CheckBox3, n.CheckBox4, n.CheckBox5, n.CheckBox6}
                     leido &= If(b.Checked, "1", "0")
                 Next
                 ' Expected "111111 6 True True True": with the options on, Timer1 runs and the
                 ' borrado and carga controls are visible after the start.
                 leido &= " " & n.limit.Text & " " & F.Form1.Timer1.Enabled & " " & F.Form1.borrado.Visible & " " & F.Form1.carga.Visible
                 ' Unchecking the boxes turns Timer1 off again, as asserted next, so it does not
                 ' tick during later tests.
                 For Each b As CheckBox In {n.CheckBox1, n.CheckBox2, n.CheckBox3, n.CheckBox4, n.CheckBox5, n.CheckBox6}
                     b.Checked = False
                 Next
                 Assert.False(F.Form1.Timer1.Enabled)
             End Sub)
        Assert.Equal("111111 6 True True True", leido)
    End Sub

    <Fact>
    Public Sub Timer_reconexiones_shows_a_terminal_that_answers_and_logs_losing_and_regaining_one()
        Dim estados As New List(Of String)
        EnUI(Sub()
                 Iniciado()
                 Valor("TRUNCATE TABLE confiterminales")
                 ' Two terminals share the loopback address, with empty password and port; only
                 ' the second one's address changes below.
                 Valor("INSERT INTO confiterminales (ip, descripcion, pass, port) VALUES ('127.0.0.1', 'Entrada', '', ''), ('127.0.0.1', 'Almacen', '', '')")
                 Arrancar(Sub(v) PruebaYCodigos(v))
                 Assert.True(F.Form1.Timer_reconexiones.Enabled)
                 For Each ip As String In {"127.0.0.1", "", "127.0.0.1"}
                     ' The second terminal's address is emptied, then given back; the panels are
                     ' read again as after Modificar.
                     Valor("UPDATE confiterminales SET ip = @p0 WHERE id = 2", ip)
                     F.Form1.recuperar_confiterminales()
                     EsperarEventos()
                     ' The log is emptied each round so each entry holds only what that tick
                     ' wrote.
                     F.dat.ListBox1.Items.Clear()
                     ' The tick is called directly rather than waited for. Round one gives Green
                     ' Green and no line; with the address emptied the second panel turns Red with
                     ' a loss line; once the address is back it turns Green with a reactivation
                     ' line.
                     Manejador("Timer_reconexiones_Tick")
                     estados.Add(F.Form1.e_p1.BackColor.Name & " " & F.Form1.e_p2.BackColor.Name & " " & String.Join("|", F.dat.ListBox1.Items.Cast(Of String)))
                 Next
             End Sub)
        Assert.Equal({"Green Green ", "Green Red Perdida de conexión con el Dispositivo Almacen", "Green Green Reactivando Dispositivo Almacen"}, estados)
    End Sub

    <Fact>
    Public Sub Importar_todos_los_usuarios_del_terminal_1_reaches_HwDev_Execute_and_logs_its_exception()
        Dim avisos As String = ""
        EnUI(Sub()
                 Iniciado()
                 UnTerminal()
                 F.Form1.AVISOS.Text = ""
                 ' The job asks for confirmation in a message box, and Yes lets it go on.
                 Respuesta = DialogResult.Yes
                 F.Form1.ImportarUsuariosDelTerminal1ToolStripMenuItem.PerformClick()
                 avisos = F.Form1.AVISOS.Text
             End Sub)
        ' The log shows the request built for terminal 1 (its DeviceInfo with dev_id 1 and the
        ' address, then GetEmployee for id 1), followed by the exception the job catches, whose
        ' trace passes through HwDev_Execute.
        Assert.Contains("DeviceInfo(dev_id = ""1"" dev_type = ""HW_HDCP"" comm_type = ""ip"" ip_address = ""127.0.0.1"")", avisos)
        Assert.Contains("GetEmployee(id=""1"")", avisos)
        Assert.Contains("Excepcion: ", avisos)
        Assert.Contains("CalbeRia.HwDevComm_h.HwDev_Execute(", avisos)
    End Sub

    <Fact>
    Public Sub Importar_los_nuevos_usuarios_del_terminal_1_reaches_HwDev_Execute_and_logs_its_exception()
        Dim avisos As String = ""
        EnUI(Sub()
                 Iniciado()
                 UnTerminal()
                 F.Form1.AVISOS.Text = ""
                 Respuesta = DialogResult.Yes
                 F.Form1.ImportarLosNuevosUsuariosDelTerminal1ToolStripMenuItem.PerformClick()
                 avisos = F.Form1.AVISOS.Text
             End Sub)
        Assert.Equal({"¿Desea importar los datos de los nuevos usuarios del terminal?"}, Mensajes)
        Assert.Contains("CalbeRia.HwDevComm_h.HwDev_Execute(", avisos)
    End Sub

    <Fact>
    Public Sub Importar_datos_de_todos_los_terminales_reaches_HwDev_Execute_whose_exception_it_does_not_handle()
        Dim lineas As New List(Of String)
        ' EnUI rethrows a failure as a new Exception wrapping the original, so the
        ' DllNotFoundException is the inner exception.
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(
            Sub() EnUI(Sub()
                           Iniciado()
                           UnTerminal()
                           F.dat.ListBox1.Items.Clear()
                           ' Finally reads the log and lets Timer9 finish before the exception
                           ' leaves EnUI, so the next test meets a settled main window.
                           Try
                               F.Form1.ImportarDatosDeTodosLosTerminalesToolStripMenuItem.PerformClick()
                           Finally
                               lineas.AddRange(F.dat.ListBox1.Items.Cast(Of String))
                               EsperarEventos()
                           End Try
                       End Sub))
        Assert.IsType(Of DllNotFoundException)(ex.InnerException)
        ' The trace starts at the managed-to-native wrapper, so the failure is the native call
        ' itself, reached after one log line for terminal 1.
        Assert.StartsWith("  at (wrapper managed-to-native) CalbeRia.HwDevComm_h.HwDev_Execute(", ex.InnerException.StackTrace)
        Assert.Equal({"Importando datos del terminal 1 -> Entrada - 127.0.0.1"}, lineas)
    End Sub

    <Fact>
    Public Sub Timer1_started_by_its_box_collects_up_to_HwDev_Execute_and_after_that_failure_runs_again()
        Dim lineas As New List(Of String)
        EnUI(Sub()
                 Iniciado()
                 UnTerminal()
                 F.dat.ListBox1.Items.Clear()
                 F.confiterminal.CheckBox2.Checked = True
                 Assert.True(F.Form1.Timer1.Enabled)
                 F.Form1.UFT.Text = ""
                 ' Both ticks log the import line for terminal 1, so the first tick's
                 ' HwDev_Execute failure neither stops the second nor escapes Manejador, which
                 ' would fail the test; UFT, emptied above, ends up showing the stored
                 ' ULT_FICHAJA_TRAIDO_t1 setting.
                 Manejador("Timer1_Tick")
                 Manejador("Timer1_Tick")
                 F.confiterminal.CheckBox2.Checked = False
                 Assert.False(F.Form1.Timer1.Enabled)
                 lineas.AddRange(F.dat.ListBox1.Items.Cast(Of String))
                 lineas.Add(F.Form1.UFT.Text)
                 EsperarEventos()
             End Sub)
        Assert.Equal({"Importando datos del terminal 1 -> Entrada - 127.0.0.1", "Importando datos del terminal 1 -> Entrada - 127.0.0.1", Ajustes.ULT_FICHAJA_TRAIDO_t1}, lineas)
    End Sub

    <Fact>
    Public Sub Parametros_from_its_handler_loads_configuracion_5_to_25_and_Guardar_stores_them()
        Dim cargado As String = ""
        EnUI(Sub()
                 Iniciado()
                 UnTerminal()
                 ' Rows 5 and 13 are set to known values so the window's loaded state is fixed: "5
                 ' 1 - Entrada 0", where the combo shows terminal 1 from UnTerminal.
                 Valor("UPDATE configuracion SET valor = '5' WHERE id = 5")
                 Valor("UPDATE configuracion SET valor = '1' WHERE id = 13")
                 Manejar = TrasLaClave(Sub(v)
                                           Dim p As parametros = F.parametros
                                           cargado = p.TextBox1.Text & " " & CStr(p.ComboBox2.SelectedItem) & " " & p.TextBox4.Text
                                           p.TextBox1.Text = "10"
                                           p.ComboBox9.SelectedIndex = 1
                                           p.TextBox2.Text = "30"
                                           p.Button1.PerformClick()
                                           p.Button2.PerformClick()
                                       End Sub)
                 Manejador("ParametrosToolStripMenuItem_Click")
                 Assert.True(F.Form1.Enabled)
                 Assert.True(F.msgseg.Enabled)
             End Sub)
        Assert.Equal("5 1 - Entrada 0", cargado)
        Assert.Equal({"Datos Guardados"}, Mensajes)
        ' Row 5 holds the 10 typed into TextBox1, row 6 is 1 after ComboBox9 is set to its second
        ' item, row 13 keeps 1 and row 23 holds the 30 of TextBox2.
        Assert.Equal("10 1 1 30", Valor("SELECT GROUP_CONCAT(valor ORDER BY id SEPARATOR ' ') FROM configuracion WHERE id IN (5, 6, 13, 23)"))
    End Sub

    <Fact>
    Public Sub Timer1_tick_with_the_terminals_query_failing_logs_it_closes_the_connection_and_the_next_ticks_poll_again()
        Dim avisos As String = "", estado As ConnectionState, lineas As New List(Of String)
        EnUI(Sub()
                 Iniciado()
                 UnTerminal()
                 F.dat.ListBox1.Items.Clear()
                 F.Form1.AVISOS.Text = ""
                 ' Renaming the table away makes the terminals query fail; Finally puts it back
                 ' even if a tick throws, so later tests still find it.
                 Valor("RENAME TABLE confiterminales TO confiterminales_aparte")
                 Try
                     Manejador("Timer1_Tick")
                     Manejador("Timer1_Tick")
                 Finally
                     Valor("RENAME TABLE confiterminales_aparte TO confiterminales")
                 End Try
                 avisos = F.Form1.AVISOS.Text
                 ' Read before the third tick: the failed ticks must leave DBCon3 closed.
                 estado = F.Form1.DBCon3.State
                 ' With the table back, one more tick polls terminal 1 again and logs exactly one
                 ' import line.
                 Manejador("Timer1_Tick")
                 lineas.AddRange(F.dat.ListBox1.Items.Cast(Of String))
                 EsperarEventos()
             End Sub)
        ' "Error - " is counted by splitting: two occurrences give three pieces, so 3 - 1 = 2
        ' means each failing tick logged once.
        Assert.Equal(2, avisos.Split({"Error - "}, StringSplitOptions.None).Length - 1)
        Assert.Equal(ConnectionState.Closed, estado)
        Assert.Equal({"Importando datos del terminal 1 -> Entrada - 127.0.0.1"}, lineas)
    End Sub

End Class
