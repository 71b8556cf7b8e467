Imports System.Reflection

''' <summary>
''' Clock-ins: the import of a terminal log file, the three listings behind the admin-code gate,
''' who is in now, manual clock-ins, export and print, and the incident and access forms that only
''' unwired handlers open.
''' </summary>
<Collection("Programa")>
Public Class FichajesTests

    ''' <summary>
    ''' Two fixed consecutive days that every listing below runs between, so the expected rows do
    ''' not depend on today.
    ''' </summary>
    Private Shared ReadOnly Dia1 As New Date(2025, 3, 3)
    Private Shared ReadOnly Dia2 As New Date(2025, 3, 4)

    ''' <summary>A user's click on a control, or on a row of a grid.</summary>
    Private Shared Sub Pulsar(ByVal control As Control, Optional ByVal fila As Integer = -1)
        ' OnClick and OnCellClick are protected, so they are reached by reflection. They raise the
        ' same Click and CellClick events a user's click would, without the control being on
        ' screen.
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        If fila < 0 Then
            GetType(Control).GetMethod("OnClick", flags).Invoke(control, {EventArgs.Empty})
        Else
            ' The event names column 1 of row fila, so a handler that reads e.RowIndex gets fila.
            GetType(DataGridView).GetMethod("OnCellClick", flags).Invoke(control, {New DataGridViewCellEventArgs(1, fila)})
        End If
    End Sub

    ''' <summary>A day picked as the user does: a click on the date box shows its calendar.</summary>
    Private Shared Sub Elegir(ByVal caja As TextBox, ByVal calendario As MonthCalendar, ByVal dia As Date)
        ' The click on the box comes first because it is what shows the calendar. SetDate then
        ' changes the calendar's date, which the forms copy into the box, as the listing test's
        ' fechas shows.
        Pulsar(caja)
        calendario.SetDate(dia)
    End Sub

    ''' <summary>
    ''' Hides the tray icon, as closing the main window does, which also closes the balloon a clock-in
    ''' shows: Mono keeps the last balloon, and the icon's finalizer would close it at exit, after the
    ''' display is gone, and fail the run.
    ''' </summary>
    Private Shared Sub SinGlobo()
        F.Form1.NotifyIcon1.Visible = False
    End Sub

    ''' <summary>The program switched to English for accion, and back to Spanish after it.</summary>
    Private Shared Sub EnIngles(ByVal accion As Action)
        ' The Finally puts Spanish back even when accion throws, so later tests start in Spanish.
        F.Form1.EnglishToolStripMenuItem.PerformClick()
        Try
            accion()
        Finally
            F.Form1.EspañolToolStripMenuItem.PerformClick()
        End Try
    End Sub

    ''' <summary>A grid's rows, each as its cells joined by "|".</summary>
    Private Shared Function Filas(ByVal rejilla As DataGridView, ParamArray columnas() As String) As String()
        ' Cells are read by column name. Convert.ToString turns DBNull or Nothing into "", so an
        ' empty cell shows as nothing between two bars, as in the Emparejados totals row.
        Return rejilla.Rows.Cast(Of DataGridViewRow).Select(Function(v) String.Join("|", columnas.Select(Function(c) Convert.ToString(v.Cells(c).Value)))).ToArray()
    End Function

    ''' <summary>
    ''' Departments Produccion (section Montaje) and Oficina; Ana Garcia (in) and Luis Perez in
    ''' Montaje, Marta Ruiz in Oficina; unless only the users are wanted, clock-ins on Dia1 and Dia2
    ''' (Ana late 15 minutes and leaving an hour early on Dia2) and one of Ana's on the day after.
    ''' </summary>
    Private Shared Sub Plantilla(Optional ByVal conFichajes As Boolean = True)
        ' TRUNCATE empties each table and restarts its AUTO_INCREMENT. So Produccion and Oficina
        ' get ids 1 and 2 and Montaje gets id 1, the numbers the users' departamento and seccion
        ' refer to.
        For Each tabla As String In {"departamentos", "secciones", "usuarios", "fichajes", "incidencias", "accesos", "list_inc_temp"}
            Valor("TRUNCATE TABLE " & tabla)
        Next
        Valor("INSERT INTO departamentos (descripcion) VALUES ('Produccion'), ('Oficina')")
        Valor("INSERT INTO secciones (ndepartamento, seccion, password) VALUES ('1', 'Montaje', '')")
        ' df is "d" for Ana and "f" for the others, which the Empleado_Trabajando test reads as in
        ' and out. Marta's seccion is "0", and Oficina has no section row.
        Valor("INSERT INTO usuarios (id, name, df, departamento, seccion, horario) VALUES (1, 'Ana Garcia', 'd', '1', '1', '1'), (2, 'Luis Perez', 'f', '1', '1', '1'), (3, 'Marta Ruiz', 'f', '2', '0', '1')")
        If Not conFichajes Then Return
        ' Each row is codusuario, name, date, time, Entrada or Salida, delay, early leave. Ana
        ' works 08:00–13:00 and 14:00–17:30 on Dia1, then 08:15–16:00 on Dia2, for a total of 5:00
        ' + 3:30 + 7:45 = 16:15. Luis works 09:00–17:00, which is 8:00. Ana's last row falls after
        ' Dia2 and must stay out of every listing that ends on Dia2.
        For Each f As Object() In {
            New Object() {"1", "Ana Garcia", Dia1, "08:00:00", "Entrada", "00:00:00", "00:00:00"},
            New Object() {"1", "Ana Garcia", Dia1, "13:00:00", "Salida", "00:00:00", "00:00:00"},
            New Object() {"1", "Ana Garcia", Dia1, "14:00:00", "Entrada", "00:00:00", "00:00:00"},
            New Object() {"1", "Ana Garcia", Dia1, "17:30:00", "Salida", "00:00:00", "00:00:00"},
            New Object() {"2", "Luis Perez", Dia1, "09:00:00", "Entrada", "00:00:00", "00:00:00"},
            New Object() {"2", "Luis Perez", Dia1, "17:00:00", "Salida", "00:00:00", "00:00:00"},
            New Object() {"1", "Ana Garcia", Dia2, "08:15:00", "Entrada", "00:15:00", "00:00:00"},
            New Object() {"1", "Ana Garcia", Dia2, "16:00:00", "Salida", "00:00:00", "01:00:00"},
            New Object() {"1", "Ana Garcia", Dia2.AddDays(1), "08:00:00", "Entrada", "00:00:00", "00:00:00"}}
            ' The row's seven values fill @p0 to @p6 in order.
            Valor("INSERT INTO fichajes (codusuario, usuario, fecha, hora, es, retraso, anticipo) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)", f)
        Next
    End Sub

    ''' <summary>Importar Fichajes desde Archivo, the file's name typed in Mono's file dialog, then Open.</summary>
    Private Shared Sub ImportarFichajesDeArchivo(ByVal lineas As String())
        ' The log is written to the working directory, and the dialog is then given its full path.
        File.WriteAllLines("terminal1.log", lineas)
        ' Mono's FileDialog keeps its file name box and Open button in private fields. They are
        ' fetched by reflection from OpenFileDialog1 while the dialog is up.
        Manejar = Sub(v)
                      Dim campo As Func(Of String, Object) = Function(n) GetType(FileDialog).GetField(n, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F.Form1.OpenFileDialog1)
                      CType(campo("fileNameComboBox"), ComboBox).Text = Path.GetFullPath("terminal1.log")
                      CType(campo("openSaveButton"), Button).PerformClick()
                  End Sub
        ' SinGlobo runs even when the import throws, since a clock-in's balloon may already be
        ' showing.
        Try
            F.Form1.ImportarFichajesDesdeArchivoToolStripMenuItem.PerformClick()
        Finally
            SinGlobo()
        End Try
    End Sub

    <Fact>
    Public Sub Importar_Fichajes_desde_Archivo_records_each_user_s_punches_alternating_Entrada_and_Salida()
        EnUI(Sub()
                 Iniciado()
                 ' Only the users are loaded, and every one is set out ("f"). So each user's first
                 ' punch must be recorded as Entrada, and later punches alternate Salida and
                 ' Entrada per user, whatever the interleaving with the other user's lines.
                 Plantilla(False)
                 Valor("UPDATE usuarios SET df = 'f'")
                 ImportarFichajesDeArchivo({
                     "time=""2025-03-03 07:58:10"" id=""1"" name=""Ana Garcia"" status=""0""",
                     "time=""2025-03-03 08:05:00"" id=""2"" name=""Luis Perez"" status=""0""",
                     "time=""2025-03-03 13:01:00"" id=""1"" name=""Ana Garcia"" status=""0""",
                     "time=""2025-03-03 17:00:00"" id=""2"" name=""Luis Perez"" status=""0""",
                     "time=""2025-03-04 08:00:00"" id=""2"" name=""Luis Perez"" status=""0""",
                     "time=""2025-03-04 08:20:00"" id=""1"" name=""Ana Garcia"" status=""0""",
                     "time=""2025-03-04 16:30:00"" id=""1"" name=""Ana Garcia"" status=""0""",
                     "time=""2025-03-04 17:15:00"" id=""2"" name=""Luis Perez"" status=""0"""})
             End Sub)
        ' The completion notice is the only message shown.
        Assert.Equal({"Fin de la Importación"}, Mensajes)
        Dim fichajes As String = "SELECT GROUP_CONCAT(CONCAT_WS(' ', fecha, hora, es, usuario) ORDER BY id SEPARATOR '|') FROM fichajes WHERE codusuario = @p0"
        ' Each clock-in keeps the terminal's exact time, seconds included. Ordered by id, they
        ' appear in file order.
        Assert.Equal("2025-03-03 07:58:10 Entrada Ana Garcia|2025-03-03 13:01:00 Salida Ana Garcia|2025-03-04 08:20:00 Entrada Ana Garcia|2025-03-04 16:30:00 Salida Ana Garcia", Valor(fichajes, "1"))
        Assert.Equal("2025-03-03 08:05:00 Entrada Luis Perez|2025-03-03 17:00:00 Salida Luis Perez|2025-03-04 08:00:00 Entrada Luis Perez|2025-03-04 17:15:00 Salida Luis Perez", Valor(fichajes, "2"))
        ' Four punches each means both users end out again, so df is back to "f" for both.
        Assert.Equal("f f", Valor("SELECT GROUP_CONCAT(df ORDER BY id SEPARATOR ' ') FROM usuarios WHERE id IN (1, 2)"))
    End Sub

    <Fact>
    Public Sub Importar_Fichajes_desde_Archivo_records_every_short_record_of_a_line()
        EnUI(Sub()
                 Iniciado()
                 ' Clock-ins left on that day by earlier runs are removed, so only this import's
                 ' rows are compared.
                 Valor("DELETE FROM fichajes WHERE fecha = '2025-05-05'")
                 ' A single line holds three time/id/name groups and ends in a space. Each group
                 ' must become its own clock-in with its own id, name and time.
                 ImportarFichajesDeArchivo({"time=""2025-05-05 08:00:00"" id=""7"" name=""Ana"" time=""2025-05-05 08:01:00"" id=""8"" name=""Luis"" time=""2025-05-05 08:02:00"" id=""9"" name=""Eva"" "})
             End Sub)
        Assert.Equal({"Fin de la Importación"}, Mensajes)
        Assert.Equal("7 Ana 08:00:00|8 Luis 08:01:00|9 Eva 08:02:00", Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', codusuario, usuario, hora) ORDER BY id SEPARATOR '|') FROM fichajes WHERE fecha = '2025-05-05'"))
    End Sub

    <Fact>
    Public Sub Importar_Fichajes_desde_Archivo_does_not_report_success_when_a_clock_in_cannot_be_recorded()
        ' The failure comes out of EnUI, so ThrowsAny wraps the whole run. The database error is
        ' its inner exception.
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(
            Sub() EnUI(Sub()
                           Iniciado()
                           ' Renaming fichajes away makes the insert fail. The Finally renames it
                           ' back so later tests find the table.
                           Valor("RENAME TABLE fichajes TO fichajes_aparte")
                           Try
                               ImportarFichajesDeArchivo({"time=""2025-05-06 08:00:00"" id=""7"" name=""Ana"" "})
                           Finally
                               Valor("RENAME TABLE fichajes_aparte TO fichajes")
                           End Try
                       End Sub))
        Assert.Contains("fichajes' doesn't exist", ex.InnerException.Message)
        ' When the insert fails, not even "Fin de la Importación" may be shown.
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub Listado_de_Fichajes_lists_all_users_or_one_between_the_calendar_dates_and_Cerrar_gives_back_the_main_window()
        Dim calendario As Boolean, fechas As String = "", todos As String() = {}, columnas As String = "", uno As String() = {}
        EnUI(Sub()
                 Iniciado()
                 Plantilla()
                 Manejar = Sub(v)
                               Puerta(v)
                               If TypeOf v Is listfich Then
                                   Dim l As listfich = F.listfich
                                   ' Clicking the first date box must show MC1. Its visibility is
                                   ' read right after, before a date is set.
                                   Pulsar(l.fechalistados1)
                                   calendario = l.MC1.Visible
                                   l.MC1.SetDate(Dia1)
                                   Elegir(l.fechalistados2, l.MC2, Dia2)
                                   fechas = l.fechalistados1.Text & " " & l.fechalistados2.Text
                                   ' With no user chosen, every user's punches between the two
                                   ' dates are listed. They are ordered by date and then time, not
                                   ' by user, and Ana's punch after Dia2 is left out.
                                   l.Button1.PerformClick()
                                   todos = Filas(l.DataGrid4, "Codusuario", "Hora", "ES")
                                   l.usuarioslistados.SelectedIndex = l.usuarioslistados.FindStringExact("2 - Luis Perez")
                                   l.Button1.PerformClick()
                                   ' With one user chosen the grid has other columns (usuario,
                                   ' fecha, hora, ES), so its rows are read by those names.
                                   columnas = String.Join(" ", l.DataGrid4.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name))
                                   uno = Filas(l.DataGrid4, "usuario", "hora", "ES")
                                   ' Button4 closes the listing, and the main window must be
                                   ' enabled again afterwards.
                                   l.Button4.PerformClick()
                               End If
                           End Sub
                 F.Form1.ListadoDeFichajesToolStripMenuItem.PerformClick()
                 Assert.True(F.Form1.Enabled)
             End Sub)
        Assert.True(calendario)
        Assert.Equal("2025-03-03 2025-03-04", fechas)
        Assert.Equal({"1|08:00:00|Entrada", "2|09:00:00|Entrada", "1|13:00:00|Salida", "1|14:00:00|Entrada", "2|17:00:00|Salida", "1|17:30:00|Salida", "1|08:15:00|Entrada", "1|16:00:00|Salida"}, todos)
        Assert.Equal("usuario fecha hora ES", columnas)
        Assert.Equal({"Luis Perez|09:00:00|Entrada", "Luis Perez|17:00:00|Salida"}, uno)
    End Sub

    <Fact>
    Public Sub Fichajes_Emparejados_narrows_users_by_department_and_section_and_pairs_a_user_s_punches_with_totals()
        Dim oficina As String = "", montaje As String = "", pares As String() = {}, totales As String = ""
        EnUI(Sub()
                 Iniciado()
                 Plantilla()
                 Manejar = Sub(v)
                               Puerta(v)
                               If TypeOf v Is fichemp Then
                                   Dim e As fichemp = F.fichemp
                                   e.departamento.SelectedIndex = e.departamento.FindStringExact("2 - Oficina")
                                   oficina = String.Join("|", e.usuariosempa.Items.Cast(Of String))
                                   e.departamento.SelectedIndex = e.departamento.FindStringExact("1 - Produccion")
                                   e.seccion.SelectedIndex = e.seccion.FindStringExact("1 - Montaje")
                                   montaje = String.Join("|", e.usuariosempa.Items.Cast(Of String))
                                   e.usuariosempa.SelectedIndex = e.usuariosempa.FindStringExact("1 - Ana Garcia")
                                   Elegir(e.fechalistadosemp1, e.MC1, Dia1)
                                   Elegir(e.fechalistadosemp2, e.MC2, Dia2)
                                   ' n_hora is the expected total for the period. The totals row
                                   ' shows it as Horas_LaborabLes and gives 16:15 - 15:00 =
                                   ' 01:15:00 as Horas_Extra.
                                   e.n_hora.Text = "15:00:00"
                                   ' Each Entrada is paired with the next Salida: 08:00–13:00 is
                                   ' 05:00, 14:00–17:30 is 03:30 and 08:15–16:00 is 07:45. A
                                   ' totals row follows, whose user cell begins with a space.
                                   e.Button1.PerformClick()
                                   pares = Filas(e.DataGrid4, "usuario", "Entrada", "Salida", "Horas_Trabajadas", "Total_Horas_Trabajadas", "Horas_LaborabLes", "Horas_Extra")
                                   ' tretraso sums Ana's delay column (00:15:00) and tanticipo her
                                   ' early-leave column (01:00:00).
                                   totales = e.thoras.Text & " | " & e.tretraso.Text & " | " & e.tanticipo.Text
                                   e.Button4.PerformClick()
                               End If
                           End Sub
                 F.Form1.ListadoDeFichajesEmparejadosToolStripMenuItem1.PerformClick()
                 Assert.True(F.Form1.Enabled)
             End Sub)
        Assert.Equal("0 - Todos los usuarios|3 - Marta Ruiz", oficina)
        Assert.Equal("0 - Todos los usuarios|1 - Ana Garcia|2 - Luis Perez", montaje)
        Assert.Equal({"Ana Garcia|08:00:00|13:00:00|05:00:00|||",
                      "Ana Garcia|14:00:00|17:30:00|03:30:00|||",
                      "Ana Garcia|08:15:00|16:00:00|07:45:00|||",
                      " Total horas trabajadas Ana Garcia||||16:15:00|15:00:00|01:15:00"}, pares)
        Assert.Equal("Total Horas Trabajadas : 16:15:00 | Total Horas Perdidas del Horario: 00:15:00 | Total Horas Añadidas al Horario: 01:00:00", totales)
    End Sub

    <Fact>
    Public Sub Fichajes_Emparejados_of_a_department_totals_all_its_employees_with_empty_delays_in_either_language()
        Dim totales As New List(Of String)
        EnUI(Sub()
                 Iniciado()
                 Plantilla()
                 ' Ana's 16:00 row loses its delay, and Luis's rows lose both delay and early
                 ' leave. NULLs must count as zero rather than break the sums.
                 Valor("UPDATE fichajes SET retraso = NULL WHERE hora = '16:00:00'")
                 Valor("UPDATE fichajes SET retraso = NULL, anticipo = NULL WHERE codusuario = '2'")
                 Manejar = Sub(v)
                               Puerta(v)
                               If TypeOf v Is fichemp Then
                                   Dim e As fichemp = F.fichemp
                                   ' With a department and no section or user, all of Produccion
                                   ' is totalled: Ana 16:15 plus Luis 08:00 gives 24:15. The delay
                                   ' and early-leave totals still come only from Ana's rows.
                                   e.departamento.SelectedIndex = e.departamento.FindStringExact("1 - Produccion")
                                   Elegir(e.fechalistadosemp1, e.MC1, Dia1)
                                   Elegir(e.fechalistadosemp2, e.MC2, Dia2)
                                   Try
                                       e.Button1.PerformClick()
                                       totales.Add(e.thoras.Text & " | " & e.tretraso.Text & " | " & e.tanticipo.Text)
                                   Catch ex As Exception
                                       totales.Add(ex.Message)
                                   End Try
                                   e.Button4.PerformClick()
                               End If
                           End Sub
                 F.Form1.ListadoDeFichajesEmparejadosToolStripMenuItem1.PerformClick()
                 EnIngles(Sub()
                              ' The English listing pairs Input with Output, so the stored es
                              ' values are rewritten before the second run.
                              Valor("UPDATE fichajes SET es = IF(es = 'Entrada', 'Input', 'Output')")
                              F.Form1.ListadoDeFichajesEmparejadosToolStripMenuItem1.PerformClick()
                          End Sub)
             End Sub)
        Assert.Equal({"Total Horas Trabajadas : 24:15:00 | Total Horas Perdidas del Horario: 00:15:00 | Total Horas Añadidas al Horario: 01:00:00",
                      "Total Hours Worked: 24:15:00 | Total Hours Hours losses: 00:15:00 | Total Hours Added to Schedule: 01:00:00"}, totales)
    End Sub

    <Fact>
    Public Sub Fichajes_Totales_gives_each_employee_s_hours_between_two_dates()
        Dim filasTotales As String() = {}
        EnUI(Sub()
                 Iniciado()
                 Plantilla()
                 Manejar = Sub(v)
                               Puerta(v)
                               If TypeOf v Is fichtotal Then
                                   Dim t As fichtotal = F.fichtotal
                                   Elegir(t.fechalistadosemp1, t.MC1, Dia1)
                                   Elegir(t.fechalistadosemp2, t.MC2, Dia2)
                                   ' Each user gets one row for the range. Marta has no clock-ins,
                                   ' so she gets 00:00:00, and Ana's punch after Dia2 is not
                                   ' counted.
                                   t.Button1.PerformClick()
                                   filasTotales = Filas(t.DataGrid4, "usuario", "fecha_inicio", "fecha_fin", "Horas_Trabajadas")
                                   t.Button4.PerformClick()
                               End If
                           End Sub
                 F.Form1.ListadoDeFichajesTotalesToolStripMenuItem.PerformClick()
                 Assert.True(F.Form1.Enabled)
             End Sub)
        Assert.Equal({"Ana Garcia|2025-03-03|2025-03-04|16:15:00", "Luis Perez|2025-03-03|2025-03-04|08:00:00", "Marta Ruiz|2025-03-03|2025-03-04|00:00:00"}, filasTotales)
    End Sub

    <Fact>
    Public Sub Empleado_Trabajando_shows_who_is_in_and_out_with_the_counts_and_Actualizar_refreshes()
        Dim antes As String = "", despues As String = ""
        EnUI(Sub()
                 Iniciado()
                 Plantilla(False)
                 Manejar = Sub(v)
                               Dim a As empleact = F.empleact
                               ' ver gives the in count and names, then the out count and names.
                               Dim ver As Func(Of String) = Function() a.emplet.Text & " " & String.Join(",", a.ListBox1.Items.Cast(Of String)) & " / " & a.emplea.Text & " " & String.Join(",", a.ListBox2.Items.Cast(Of String))
                               antes = ver()
                               ' Luis's df is changed behind the form's back. Actualizar (Button1)
                               ' must read it again, turning 1 in / 2 out into 2 in / 1 out.
                               Valor("UPDATE usuarios SET df = 'd' WHERE id = 2")
                               a.Button1.PerformClick()
                               despues = ver()
                               a.Button2.PerformClick()
                           End Sub
                 F.Form1.EmpleadosTrabajandoActualmenteToolStripMenuItem1.PerformClick()
                 Assert.True(F.Form1.Enabled)
             End Sub)
        Assert.Equal("1 Ana Garcia / 2 Luis Perez,Marta Ruiz", antes)
        Assert.Equal("2 Ana Garcia,Luis Perez / 1 Marta Ruiz", despues)
    End Sub

    <Fact>
    Public Sub Fichajes_Manuales_clocks_a_user_changes_the_state_and_loads_changes_and_deletes_a_clock_in_from_the_grid()
        Dim estados As New List(Of String), cargado As String = "", rejilla As String() = {}
        EnUI(Sub()
                 Iniciado()
                 Plantilla()
                 ' Yes answers the "Esta seguro" confirmations, which the message check below
                 ' filters out.
                 Respuesta = DialogResult.Yes
                 Manejar = Sub(v)
                               Puerta(v)
                               If TypeOf v Is fich_man Then
                                   Dim m As fich_man = F.fich_man
                                   Dim luis As Integer = m.usuarioslistados.FindStringExact("2 - Luis Perez")
                                   m.usuarioslistados.SelectedIndex = luis
                                   estados.Add(m.estadoact.Text)
                                   m.Button1.PerformClick()
                                   ' Luis is chosen again after Button1, so the state label is
                                   ' read afresh after his clock-in.
                                   m.usuarioslistados.SelectedIndex = luis
                                   estados.Add(m.estadoact.Text)
                                   m.Button2.PerformClick()
                                   estados.Add(m.estadoact.Text)
                                   Elegir(m.fechalistados1, m.MC1, Dia1)
                                   ' The range ends tomorrow, so the clock-in made today with
                                   ' Button1 is listed too.
                                   Elegir(m.fechalistados2, m.MC2, Date.Today.AddDays(1))
                                   m.Button6.PerformClick()
                                   ' Row 0 is Luis's 09:00 Entrada on Dia1. Clicking it loads its
                                   ' id, date and time into the edit boxes, and Button3 then saves
                                   ' the time as 09:30.
                                   Pulsar(m.DataGrid4, 0)
                                   cargado = m.id_fich.Text & " " & m.n_fecha.Text & " " & m.n_hora.Text
                                   m.n_hora.Text = "09:30:00"
                                   m.Button3.PerformClick()
                                   ' A clock-out of an earlier day, imported after today's clock-in.
                                   Valor("INSERT INTO fichajes (codusuario, usuario, fecha, hora, es) VALUES ('2', 'Luis Perez', @p0, '18:00:00', 'Salida')", Dia1.AddDays(-1))
                                   ' Row 1 is his Dia1 Salida at 17:00, which is deleted. The
                                   ' state must then follow his latest clock-in by date and time,
                                   ' today's Entrada, so Dentro. This holds even though the
                                   ' earlier-day Salida inserted above has the highest id.
                                   Pulsar(m.DataGrid4, 1)
                                   m.Button4.PerformClick()
                                   estados.Add(m.estadoact.Text)
                                   rejilla = Filas(m.DataGrid4, "hora", "ES")
                                   m.Button5.PerformClick()
                               End If
                           End Sub
                 F.Form1.FichajesEIncidenciasManualesToolStripMenuItem.PerformClick()
                 Assert.True(F.Form1.Enabled)
                 SinGlobo()
             End Sub)
        Assert.Equal({"Fichaje Realizado", "Cambio Realizado"}, Mensajes.Where(Function(v) Not v.StartsWith("Esta seguro")))
        Assert.Equal({"Fuera", "Dentro", "Fuera", "Dentro"}, estados)
        Dim id As String = CStr(Valor("SELECT MIN(id) FROM fichajes WHERE codusuario = '2'"))
        Assert.Equal(id & " 2025-03-03 09:00:00", cargado)
        Assert.Equal({"09:30:00|Entrada", Valor("SELECT hora FROM fichajes WHERE codusuario = '2' AND fecha = CURDATE()") & "|Entrada"}, rejilla)
        Assert.Equal("d", Valor("SELECT df FROM usuarios WHERE id = 2"))
    End Sub

    <Fact>
    Public Sub Fichajes_Manuales_in_English_changes_the_state_with_the_English_letters_and_deleting_the_only_clock_in_leaves_the_user_out()
        Dim estados As New List(Of String)
        EnUI(Sub()
                 Iniciado()
                 Plantilla(False)
                 ' "o" is the English out letter. The state texts and letters expected are Outside
                 ' o and Inside i.
                 Valor("UPDATE usuarios SET df = 'o' WHERE id = 2")
                 Valor("INSERT INTO fichajes (codusuario, usuario, fecha, hora, es) VALUES ('2', 'Luis Perez', @p0, '09:00:00', 'Input')", Dia1)
                 Respuesta = DialogResult.Yes
                 Manejar = Sub(v)
                               Puerta(v)
                               If TypeOf v Is fich_man Then
                                   Dim m As fich_man = F.fich_man
                                   m.usuarioslistados.SelectedIndex = m.usuarioslistados.FindStringExact("2 - Luis Perez")
                                   estados.Add(m.estadoact.Text & " " & CStr(Valor("SELECT df FROM usuarios WHERE id = 2")))
                                   ' Button2 turns Luis to Inside and sets df to "i".
                                   m.Button2.PerformClick()
                                   estados.Add(m.estadoact.Text & " " & CStr(Valor("SELECT df FROM usuarios WHERE id = 2")))
                                   Elegir(m.fechalistados1, m.MC1, Dia1)
                                   Elegir(m.fechalistados2, m.MC2, Dia2)
                                   m.Button6.PerformClick()
                                   Pulsar(m.DataGrid4, 0)
                                   ' Deleting his only clock-in, the Input on Dia1, must leave him
                                   ' Outside with df "o".
                                   m.Button4.PerformClick()
                                   estados.Add(m.estadoact.Text & " " & CStr(Valor("SELECT df FROM usuarios WHERE id = 2")))
                                   m.Button5.PerformClick()
                               End If
                           End Sub
                 ' PerformClick is passed as the action, so the form opens while English is on.
                 EnIngles(AddressOf F.Form1.FichajesEIncidenciasManualesToolStripMenuItem.PerformClick)
             End Sub)
        Assert.Equal({"Outside o", "Inside i", "Outside o"}, estados)
    End Sub

    <Fact>
    Public Sub Exportar_writes_the_listing_to_the_csv_report_and_Imprimir_without_a_printer_says_so()
        Dim informe As String() = {}
        EnUI(Sub()
                 Iniciado()
                 Plantilla()
                 ' With impre set to "Ninguna", Imprimir (Button3) must refuse with the last
                 ' message asserted.
                 F.Form1.impre.Text = "Ninguna"
                 Manejar = Sub(v)
                               Puerta(v)
                               If TypeOf v Is fichtotal Then
                                   Dim t As fichtotal = F.fichtotal
                                   Elegir(t.fechalistadosemp1, t.MC1, Dia1)
                                   Elegir(t.fechalistadosemp2, t.MC2, Dia2)
                                   t.Button1.PerformClick()
                                   ' The report is found as the one file the export adds to the
                                   ' working directory. Single fails if it writes none or more
                                   ' than one.
                                   Dim antes As String() = Directory.GetFiles(".")
                                   t.Button2.PerformClick()
                                   informe = File.ReadAllLines(Directory.GetFiles(".").Except(antes).Single())
                                   t.Button3.PerformClick()
                                   t.Button4.PerformClick()
                               End If
                           End Sub
                 F.Form1.ListadoDeFichajesTotalesToolStripMenuItem.PerformClick()
             End Sub)
        ' The report is semicolon-separated, with a header line and an id column that numbers the
        ' rows from 1.
        Assert.Equal({"id;codusuario;usuario;fecha_inicio;fecha_fin;Horas_Trabajadas", "1;1;Ana Garcia;2025-03-03;2025-03-04;16:15:00", "2;2;Luis Perez;2025-03-03;2025-03-04;08:00:00", "3;3;Marta Ruiz;2025-03-03;2025-03-04;00:00:00"}, informe)
        Assert.Equal("Por favor, primero seleccione impresora", Mensajes.Last())
    End Sub

    <Fact>
    Public Sub Listado_de_Accesos_from_its_unwired_handler_lists_door_accesses_between_two_dates()
        Dim todos As String() = {}, uno As String() = {}, otro As String() = {}
        EnUI(Sub()
                 Iniciado()
                 Plantilla(False)
                 ' Ana has accesses on Dia1 and after Dia2, and Luis on Dia2. Eva (id 7) is added
                 ' after the template users, with a Dia2 access at door 2.
                 Valor("INSERT INTO accesos (codusuario, usuario, fecha, hora, puerta, resultado) VALUES ('1', 'Ana Garcia', @p0, '08:00:00', '1', 'Abierta'), ('2', 'Luis Perez', @p1, '09:00:00', '1', 'Abierta'), ('1', 'Ana Garcia', @p2, '08:00:00', '1', 'Abierta')", Dia1, Dia2, Dia2.AddDays(1))
                 Valor("INSERT INTO usuarios (id, name, df) VALUES (7, 'Eva Ruiz', 'f')")
                 Valor("INSERT INTO accesos (codusuario, usuario, fecha, hora, puerta, resultado) VALUES ('7', 'Eva Ruiz', @p0, '10:00:00', '2', 'Abierta')", Dia2)
                 Manejar = Sub(v)
                               Puerta(v)
                               If TypeOf v Is listacc Then
                                   Dim a As listacc = F.listacc
                                   Elegir(a.fechalistados1, a.MC1, Dia1)
                                   Elegir(a.fechalistados2, a.MC2, Dia2)
                                   a.Button1.PerformClick()
                                   todos = Filas(a.DataGrid4, "usuario", "hora", "puerta", "resultado")
                                   ' Index 1 is Ana. Only her Dia1 access is listed, not the one
                                   ' after Dia2.
                                   a.usuarioslistados.SelectedIndex = 1
                                   a.Button1.PerformClick()
                                   uno = Filas(a.DataGrid4, "usuario", "hora")
                                   a.usuarioslistados.SelectedIndex = a.usuarioslistados.FindStringExact("7 - Eva Ruiz")
                                   a.Button1.PerformClick()
                                   otro = Filas(a.DataGrid4, "usuario", "hora")
                                   a.Button4.PerformClick()
                               End If
                           End Sub
                 ' The listing is opened by calling the form's Click handler by name.
                 Manejador("ListadoDeAccesosToolStripMenuItem_Click")
                 Assert.True(F.Form1.Enabled)
             End Sub)
        Assert.Equal({"Ana Garcia|08:00:00|1|Abierta", "Luis Perez|09:00:00|1|Abierta", "Eva Ruiz|10:00:00|2|Abierta"}, todos)
        Assert.Equal({"Ana Garcia|08:00:00"}, uno)
        Assert.Equal({"Eva Ruiz|10:00:00"}, otro)
    End Sub

    <Fact>
    Public Sub Listado_de_Incidencias_from_its_unwired_handler_asks_for_a_user_then_lists_the_incidents_with_their_hours()
        Dim filasInc As String() = {}, total As String = ""
        EnUI(Sub()
                 Iniciado()
                 Plantilla(False)
                 ' Ana is renumbered to 7, the code her incidents carry.
                 Valor("UPDATE usuarios SET id = 7 WHERE id = 1")
                 Valor("INSERT INTO incidencias (codusuario, usuario, fecha, hora_inicio, hora_final, incidencia, estado) VALUES ('7', 'Ana Garcia', @p0, '10:00:00', '11:30:00', '1', 'Finalizada'), ('7', 'Ana Garcia', @p1, '12:00:00', '12:45:00', '2', 'Finalizada'), ('2', 'Luis Perez', @p0, '10:00:00', '10:30:00', '1', 'Finalizada')", Dia1, Dia2)
                 Manejar = Sub(v)
                               Puerta(v)
                               If TypeOf v Is Listadoinci Then
                                   Dim l As Listadoinci = F.Listadoinci
                                   ' Button1 with no user chosen must stop with "Por favor
                                   ' Seleccione Usuario", the only message of the test.
                                   l.Button1.PerformClick()
                                   l.usuariosempa.SelectedIndex = l.usuariosempa.FindStringExact("7 - Ana Garcia")
                                   Elegir(l.fechalistadosemp1, l.MC1, Dia1)
                                   Elegir(l.fechalistadosemp2, l.MC2, Dia2)
                                   l.Button1.PerformClick()
                                   ' Horas_de_Incidencia is hora_final minus hora_inicio: 11:30 -
                                   ' 10:00 = 1:30 and 12:45 - 12:00 = 0:45. These are shown as
                                   ' times of day, so the expected text is built with CStr of a
                                   ' date literal. Luis's incident is left out.
                                   filasInc = Filas(l.DataGrid4, "usuario", "incidencia", "Horas_de_Incidencia", "Estado")
                                   ' thoras sums the two: 1:30 + 0:45 = 2:15.
                                   total = l.thoras.Text
                                   l.Button4.PerformClick()
                               End If
                           End Sub
                 Manejador("ListadoDeIncidenciasToolStripMenuItem1_Click")
             End Sub)
        Assert.Equal({"Por favor Seleccione Usuario"}, Mensajes)
        Assert.Equal({"Ana Garcia|1|" & CStr(#1:30:00 AM#) & "|Finalizada", "Ana Garcia|2|" & CStr(#12:45:00 AM#) & "|Finalizada"}, filasInc)
        Assert.Equal("Total Horas en Incidencias: " & CStr(#2:15:00 AM#), total)
    End Sub

    <Fact>
    Public Sub Empleados_en_Incidencia_from_its_unwired_handler_lists_incidents_and_timed_incidents_not_yet_over()
        Dim enIncidencia As String() = {}, temporizadas As String() = {}
        EnUI(Sub()
                 Iniciado()
                 Plantilla(False)
                 Valor("INSERT INTO incidencias (codusuario, usuario, fecha, hora_inicio, incidencia, estado) VALUES ('1', 'Ana Garcia', CURDATE(), '10:00:00', '1', 'Finalizada'), ('2', 'Luis Perez', CURDATE(), '10:00:00', '1', 'Iniciada')")
                 ' A timed incident lasts until its hora. 23:59:59 is still ahead for the rest of
                 ' the day and 00:00:00 has always passed, so only Luis is expected in ListBox2.
                 Valor("INSERT INTO list_inc_temp (n_inci, n_emple, hora) VALUES ('1', 'Luis Perez', '23:59:59'), ('1', 'Marta Ruiz', '00:00:00')")
                 Manejar = Sub(v)
                               Dim i As empleinci = F.empleinci
                               i.Button1.PerformClick()
                               enIncidencia = i.ListBox1.Items.Cast(Of String).ToArray()
                               temporizadas = i.ListBox2.Items.Cast(Of String).ToArray()
                               i.Button2.PerformClick()
                           End Sub
                 Manejador("EmpleadosEnIncidenciaActualementeToolStripMenuItem_Click")
                 Assert.True(F.Form1.Enabled)
             End Sub)
        Assert.Equal({"Ana Garcia" & vbTab & "Incidencia"}, enIncidencia)
        ' The end time is shown with ToShortTimeString in the current culture.
        Assert.Equal({"Luis Perez" & vbTab & "Incidencia" & vbTab & #11:59:59 PM#.ToShortTimeString()}, temporizadas)
    End Sub

    <Fact>
    Public Sub Empleados_en_Incidencia_in_Spanish_hours_compares_the_timed_incidents_hours_as_times()
        Dim horas As String() = {"09:00:00", "10:00:00", "23:59:59"}, temporizadas As String() = {}
        EnUI(Sub()
                 Iniciado()
                 Plantilla(False)
                 For Each hora As String In horas
                     ' Each row uses its hour both as the employee name and as the end time, so
                     ' the listed names are exactly the hours still ahead.
                     Valor("INSERT INTO list_inc_temp (n_inci, n_emple, hora) VALUES ('1', @p0, @p0)", hora)
                 Next
                 Manejar = Sub(v)
                               temporizadas = F.empleinci.ListBox2.Items.Cast(Of String).Select(Function(t) t.Split(CChar(vbTab))(0)).ToArray()
                               F.empleinci.Button2.PerformClick()
                           End Sub
                 Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
                 ' The handler runs under es-ES and the culture is restored in the Finally. The
                 ' expected names are chosen with TimeSpan comparisons, so the form must also
                 ' compare the hours as times under that culture.
                 Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
                 Try
                     Manejador("EmpleadosEnIncidenciaActualementeToolStripMenuItem_Click")
                 Finally
                     Threading.Thread.CurrentThread.CurrentCulture = cultura
                 End Try
             End Sub)
        Assert.Equal(horas.Where(Function(h) TimeSpan.Parse(h) >= Now.TimeOfDay).ToArray(), temporizadas)
    End Sub

    <Fact>
    Public Sub Incidencias_Totales_from_its_unwired_handler_sums_each_user_s_closed_incidents_with_Buscar()
        Dim filasTot As String() = {}
        EnUI(Sub()
                 Iniciado()
                 Plantilla(False)
                 ' Luis's incident is still Iniciada with a NULL hora_final. Ana's two closed
                 ' incidents come to 1:30 + 0:45.
                 Valor("INSERT INTO incidencias (codusuario, usuario, fecha, hora_inicio, hora_final, incidencia, estado) VALUES ('1', 'Ana Garcia', @p0, '10:00:00', '11:30:00', '1', 'Finalizada'), ('1', 'Ana Garcia', @p1, '12:00:00', '12:45:00', '1', 'Finalizada'), ('2', 'Luis Perez', @p1, '10:00:00', NULL, '1', 'Iniciada')", Dia1, Dia2)
                 Manejar = Sub(v)
                               Puerta(v)
                               If TypeOf v Is inctotsl Then
                                   Dim t As inctotsl = F.inctotsl
                                   Elegir(t.fechalistadosemp1, t.MC1, Dia1)
                                   Elegir(t.fechalistadosemp2, t.MC2, Dia2)
                                   t.Button1.PerformClick()
                                   filasTot = Filas(t.DataGrid4, "usuario", "Horas_Incidencia")
                                   t.Close()
                               End If
                           End Sub
                 Manejador("ListadoDeIncidenciasTotalesToolStripMenuItem_Click")
             End Sub)
        ' Every user has a row. Luis's open incident adds nothing, and Marta has none, so both
        ' show 00:00:00.
        Assert.Equal({"Ana Garcia|02:15:00", "Luis Perez|00:00:00", "Marta Ruiz|00:00:00"}, filasTot)
    End Sub

End Class
