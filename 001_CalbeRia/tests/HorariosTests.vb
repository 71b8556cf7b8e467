Imports System.Reflection

''' <summary>Schedules (Nuevo Horario, Listado de Horarios) and the two incident-type forms.</summary>
<Collection("Programa")>
Public Class HorariosTests

    ''' <summary>
    ''' Nuevo Horario is handled inside its modal window: its number is recorded, an alias, one time
    ''' and two day boxes are set, then Button1 and Button2 are clicked, and the menu click returns
    ''' once that window has closed.
    ''' </summary>
    <Fact>
    Public Sub Nuevo_Horario_shows_the_next_number_saves_the_schedule_and_the_user_forms_offer_it()
        Dim numero As String = "", esperado As String = "", guardado As Boolean, listado As New List(Of String), alta As New List(Of String)
        EnUI(Sub()
                 Iniciado()
                 ' The highest schedule id plus one, read before the window opens: with schedules
                 ' 1 and 2 stored, the window must show 3. Schedule 1 exists in the database
                 ' Iniciado makes, so MAX is not NULL here.
                 esperado = CStr(Convert.ToInt64(Valor("SELECT MAX(id) FROM horarios")) + 1)
                 Manejar = Sub(v)
                               If TypeOf v Is Nhorario Then
                                   numero = F.Nhorario.Numnhorario.Text
                                   F.Nhorario.ali.Text = "Turno Tarde"
                                   F.Nhorario.hentr1_5.Text = "08:30"
                                   F.Nhorario.labo_5.Checked = True
                                   F.Nhorario.labo_0.Checked = False
                                   F.Nhorario.Button1.PerformClick()
                                   F.Nhorario.Button2.PerformClick()
                               End If
                           End Sub
                 F.Form1.NuevoHorarioToolStripMenuItem1.PerformClick()
                 guardado = Mensajes.Contains("Datos Guardados")
                 ' Puerta answers the admin-code gate if it appears and leaves other windows
                 ' alone; both schedule lists are copied while listusu is open, before its Button1
                 ' is clicked.
                 Manejar = Sub(v)
                               Puerta(v)
                               If TypeOf v Is listusu Then
                                   listado.AddRange(F.listusu.horario.Items.Cast(Of String))
                                   alta.AddRange(F.alta_usuarios.horario.Items.Cast(Of String))
                                   F.listusu.Button1.PerformClick()
                               End If
                           End Sub
                 F.Form1.ListadoDeUsuariosToolStripMenuItem1.PerformClick()
             End Sub)
        Assert.True(guardado)
        Assert.Equal(esperado, numero)
        ' LHE1 keeps its 09:00 default while the time typed into hentr1_5 lands in SHE1, the
        ' checked labo_5 in SL as 1 and the cleared labo_0 in LL as 0; a count of 1 proves exactly
        ' one row has this id and alias.
        Assert.Equal("1|09:00|08:30|1|0", Valor("SELECT CONCAT_WS('|', COUNT(*), MAX(LHE1), MAX(SHE1), MAX(SL), MAX(LL)) FROM horarios WHERE id = @p0 AND alias = 'Turno Tarde'", esperado))
        ' Both user forms list a schedule as its number, a space and its alias, e.g. "3 Turno
        ' Tarde".
        Assert.Contains(esperado & " Turno Tarde", listado)
        Assert.Contains(esperado & " Turno Tarde", alta)
    End Sub

    <Fact>
    Public Sub Listado_de_Horarios_refuses_no_choice_shows_the_schedule_goes_back_and_saves_the_edit()
        Dim tras As String = "", vista As String = "", atras As Boolean
        EnUI(Sub()
                 Iniciado()
                 Manejar = Sub(v)
                               Puerta(v)
                               If TypeOf v Is listhorarios Then
                                   Dim h As listhorarios = F.listhorarios
                                   ' With nothing chosen, Button5 only shows "Seleccione Horario"
                                   ' and leaves GroupBox1 shown and GroupBox2 hidden.
                                   h.Button5.PerformClick()
                                   tras = h.GroupBox1.Visible & " " & h.GroupBox2.Visible
                                   ' FindString matches the start of an entry, and the trailing
                                   ' space keeps it from picking an entry such as "10 ..." that
                                   ' also starts with 1.
                                   h.snhorario.SelectedIndex = h.snhorario.FindString("1 ")
                                   h.Button5.PerformClick()
                                   ' Schedule 1 has no alias, so the second field of the expected
                                   ' "1||09:00|19:00|True|False" is empty.
                                   vista = h.Numnhorario.Text & "|" & h.ali.Text & "|" & h.hentr1_0.Text & "|" & h.hsal2_6.Text & "|" & h.labo_4.Checked & "|" & h.labo_5.Checked
                                   h.Button4.PerformClick()
                                   atras = h.GroupBox1.Visible AndAlso Not h.GroupBox2.Visible
                                   h.Button5.PerformClick()
                                   h.ali.Text = "General"
                                   h.hentr1_6.Text = "10:00"
                                   h.labo_6.Checked = True
                                   h.labo_0.Checked = False
                                   h.Button2.PerformClick()
                                   h.Button3.PerformClick()
                               End If
                           End Sub
                 F.Form1.ListadoDeHorariosToolStripMenuItem1.PerformClick()
             End Sub)
        Assert.Equal({"Seleccione Horario", "Datos Guardados"}, Mensajes)
        Assert.Equal("True False", tras)
        Assert.Equal("1||09:00|19:00|True|False", vista)
        Assert.True(atras)
        ' DHE1, DL and LL take the edited boxes while LHE1 and LRM keep 09:00 and 00:10, so
        ' untouched columns survive the save.
        Assert.Equal("General|10:00|1|0|09:00|00:10", Valor("SELECT CONCAT_WS('|', alias, DHE1, DL, LL, LHE1, LRM) FROM horarios WHERE id = 1"))
        ' Puts schedule 1 back (NULL alias, as the view above expects) so the other tests meet it
        ' unchanged.
        Valor("UPDATE horarios SET alias = NULL, DHE1 = '09:00', DL = '0', LL = '1' WHERE id = 1")
    End Sub

    <Fact>
    Public Sub Tipos_de_incidencia_shows_the_nine_names_and_Guardar_stores_them()
        Dim mostrado As String = ""
        EnUI(Sub()
                 Iniciado()
                 Manejar = Sub(v)
                               If TypeOf v Is tipoinici Then
                                   mostrado = F.tipoinici.t1.Text & "|" & F.tipoinici.t9.Text
                                   F.tipoinici.t1.Text = "Medico"
                                   F.tipoinici.t9.Text = "Sindicato"
                                   F.tipoinici.Button1.PerformClick()
                                   F.tipoinici.Button2.PerformClick()
                               End If
                           End Sub
                 ' Form1's private handler is called through Manejador, as no menu item raises it.
                 Manejador("TiposDeIncidenciasToolStripMenuItem_Click")
             End Sub)
        ' All nine boxes start as "Incidencia"; only the first and the last are read and changed.
        Assert.Equal("Incidencia|Incidencia", mostrado)
        Assert.Equal({"Datos Guardados"}, Mensajes)
        ' Row 5, left alone, keeps "Incidencia" between the two edited rows, so each box is stored
        ' in the row of its own id.
        Assert.Equal("Medico|Incidencia|Sindicato", Valor("SELECT GROUP_CONCAT(descripcion ORDER BY id SEPARATOR '|') FROM tipos_incidencia WHERE id IN (1, 5, 9)"))
        ' Every row goes back to the default name for later runs.
        Valor("UPDATE tipos_incidencia SET descripcion = 'Incidencia'")
    End Sub

    <Fact>
    Public Sub Tipos_de_incidencia_temporizada_shows_names_and_minutes_and_Guardar_stores_all_nine()
        Dim mostrado As String = ""
        EnUI(Sub()
                 Iniciado()
                 Manejar = Sub(v)
                               If TypeOf v Is tipincitemp Then
                                   mostrado = F.tipincitemp.t1.Text & "|" & F.tipincitemp.mi1.Text & "|" & F.tipincitemp.t9.Text & "|" & F.tipincitemp.mi9.Text
                                   F.tipincitemp.t1.Text = "Cafe"
                                   F.tipincitemp.mi1.Text = "15"
                                   F.tipincitemp.t9.Text = "Reunion"
                                   F.tipincitemp.mi9.Text = "60"
                                   F.tipincitemp.Button1.PerformClick()
                                   F.tipincitemp.Button2.PerformClick()
                               End If
                           End Sub
                 Manejador("TiposDeIncidenciasTemporizadasToolStripMenuItem_Click")
             End Sub)
        ' Each temporized type starts as "Incidencia" with 30 minutes.
        Assert.Equal("Incidencia|30|Incidencia|30", mostrado)
        Assert.Equal({"Datos Guardados"}, Mensajes)
        ' GROUP_CONCAT joins description, a space and minutes within a row, e.g. "Cafe 15", and
        ' the rows with "|"; row 5 still shows the defaults.
        Assert.Equal("Cafe 15|Incidencia 30|Reunion 60", Valor("SELECT GROUP_CONCAT(descripcion, ' ', tiempo ORDER BY id SEPARATOR '|') FROM tipos_incidencia_temp WHERE id IN (1, 5, 9)"))
        Valor("UPDATE tipos_incidencia_temp SET descripcion = 'Incidencia', tiempo = '30'")
    End Sub

End Class
