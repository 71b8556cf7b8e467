' Loads user and section lists for several report dialogs from MySQL, connects menu items to modal
' dialogs, and handles a few runtime actions: dropping the database, logging a manual door
' opening, tracking incidence keypresses, hiding the main window for a while, and purging expired
' temporary incidences. Many menu handlers only store a number in the shared field m and open
' msgseg, while the methods ending in _c and similar prepare data and open the target dialog; this
' file does not call those methods itself. Each query method uses the form-level connection DBCon,
' closing it first if it exists, then opening it, then closing it again. Visible text is chosen by
' My.Settings.idioma, and most Case Else branches fall back to the Spanish wording.
Imports System.Drawing.Image
Imports System.Drawing.Imaging
Imports System.Net.Mail
Imports System.Web.Mail
Imports MySql.Data.MySqlClient
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the user combos on listfich, fichemp and Listadoinci. Each combo first gets a
    ''' placeholder entry "0 - …", and then one "id - name" entry per row of USUARIOS, filtered by
    ''' department and section. fich_man.usuarioslistados receives the same rows.
    ''' </summary>
    Sub llenarusuarios_limitado(ByVal dep As String, ByVal sec As String)
        listfich.usuarioslistados.Items.Clear()
        fichemp.usuariosempa.Items.Clear()
        Listadoinci.usuariosempa.Items.Clear()
        ' Picks the placeholder caption for the current language. Cases 0, 1 and Case Else use the
        ' same text, so only 2 and 3 change the wording.
        Select Case My.Settings.idioma
            Case 0
                listfich.usuarioslistados.Items.Add("0 - Todos los usuarios")
                fichemp.usuariosempa.Items.Add("0 - Todos los usuarios")
                Listadoinci.usuariosempa.Items.Add("0 - Seleccionar un usuario")
                Exit Select
            Case 1
                listfich.usuarioslistados.Items.Add("0 - Todos los usuarios")
                fichemp.usuariosempa.Items.Add("0 - Todos los usuarios")
                Listadoinci.usuariosempa.Items.Add("0 - Seleccionar un usuario")
                Exit Select
            Case 2
                listfich.usuarioslistados.Items.Add("0 - All Users")
                fichemp.usuariosempa.Items.Add("0 - All Users")
                Listadoinci.usuariosempa.Items.Add("0 - Wählen Sie einen Benutzer")
                Exit Select
            Case 3
                listfich.usuarioslistados.Items.Add("0 - Tots els usuaris")
                fichemp.usuariosempa.Items.Add("0 - Tots els usuaris")
                Listadoinci.usuariosempa.Items.Add("0 - Selecciona un usuari")
                Exit Select
            Case Else
                listfich.usuarioslistados.Items.Add("0 - Todos los usuarios")
                fichemp.usuariosempa.Items.Add("0 - Todos los usuarios")
                Listadoinci.usuariosempa.Items.Add("0 - Seleccionar un usuario")
        End Select
        ' Selects the placeholder so each dialog opens on the no-filter or no-selection entry. If
        ' this fails, the method stops before opening the connection or running any query.
        Try
            listfich.usuarioslistados.SelectedIndex = 0
            fichemp.usuariosempa.SelectedIndex = 0
            Listadoinci.usuariosempa.SelectedIndex = 0
        Catch
            MsgBox("No hay usuarios, importelos por favor")
            Exit Sub
        End Try
        ' MySqlConnection.Open throws on a connection that is already open, so the shared
        ' connection is closed first.
        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = DBCon
        ' A dep of "0" means no filter, and sec is then ignored. Otherwise a sec of "0" filters by
        ' department only, and any other sec filters by both. Example: dep "3" with sec "0" gives
        ' WHERE departamento = 3, and dep "3" with sec "5" adds AND seccion = 5.
        Select Case dep
            Case "0" : cmd.CommandText = "SELECT * FROM USUARIOS"
            Case Else
                Select Case sec
                    Case "0"
                        cmd.CommandText = "SELECT * FROM USUARIOS where (departamento = @dep);"
                        ' The values go in as parameters, so dep and sec are never spliced into
                        ' the SQL text.
                        cmd.Parameters.AddWithValue("@dep", dep)
                    Case Else
                        cmd.CommandText = "SELECT * FROM USUARIOS where (departamento = @dep) and (seccion = @sec);"
                        cmd.Parameters.AddWithValue("@dep", dep)
                        cmd.Parameters.AddWithValue("@sec", sec)
                End Select
        End Select
        cmd.CommandType = CommandType.Text
        Dim reader As IDataReader
        ' If the query fails, the connection is closed and every combo keeps only its placeholder.
        Try
            reader = cmd.ExecuteReader
        Catch
            DBCon.Close()
            Exit Sub
        End Try
        ' Each row becomes "id - name", the same shape as the "0 - …" placeholder. Example: id 7
        ' with name "Admin" gives "7 - Admin".
        Do While reader.Read 'postavljam naredbu za citanje 
            listfich.usuarioslistados.Items.Add(reader("id") & " - " & reader("name"))
            fichemp.usuariosempa.Items.Add(reader("id") & " - " & reader("name"))
            Listadoinci.usuariosempa.Items.Add(reader("id") & " - " & reader("name"))
            fich_man.usuarioslistados.Items.Add(reader("id") & " - " & reader("name"))

        Loop
        reader = Nothing
        DBCon.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds fichemp.seccion for one department id, using a placeholder followed by "id -
    ''' seccion" entries. There is no Case Else, so an idioma outside 0 to 3 adds no placeholder,
    ''' and index 0 then lands on the first section.
    ''' </summary>
    Sub llenarsecciones_list_fichajes(ByVal id As String)
        fichemp.seccion.Items.Clear()
        Select Case My.Settings.idioma
            Case 0
                fichemp.seccion.Items.Add("0 - Todas las Secciones")
            Case 1
                fichemp.seccion.Items.Add("0 - Todas las Secciones")
            Case 2
                fichemp.seccion.Items.Add("0 - Wählen Sie Abschnitt")
            Case 3
                fichemp.seccion.Items.Add("Seleccioneu Secció")
        End Select
        ' With no placeholder and no sections the list is empty and setting index 0 throws; the
        ' empty Catch lets the method go on to the query.
        Try
            fichemp.seccion.SelectedIndex = 0
        Catch
        End Try
        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = DBCon
        ' Sections are linked to their department through the ndepartamento column.
        cmd.CommandText = "SELECT * FROM secciones where ndepartamento = @id;"
        cmd.Parameters.AddWithValue("@id", id)
        cmd.CommandType = CommandType.Text

        Dim reader As IDataReader
        Try
            reader = cmd.ExecuteReader
        Catch
            DBCon.Close()
            Exit Sub
        End Try
        Do While reader.Read 'postavljam naredbu za citanje 

            fichemp.seccion.Items.Add(reader("id") & " - " & reader("seccion"))

        Loop
        reader = Nothing
        DBCon.Close()
        ' Selects index 0 again after loading: the placeholder if one was added, otherwise the
        ' first section. The empty Catch covers a list that is still empty.
        Try
            fichemp.seccion.SelectedIndex = 0
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Turns the three filter combos back on and fills users, departments and sections before
    ''' ShowDialog. ShowDialog blocks until the dialog closes, so all data must be loaded first.
    ''' </summary>
    Sub listadofichajesempa_C()
        fichemp.usuariosempa.Enabled = True
        fichemp.departamento.Enabled = True
        fichemp.seccion.Enabled = True
        llenarusuarios()
        llenardepartamentos()
        llenarseccioneslistado_emp()
        fichemp.ShowDialog()
    End Sub

    ''' <summary>
    ''' Loads the list of employees currently working before showing the dialog modally.
    ''' </summary>
    Private Sub EmpleadosTrabajandoActualmenteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmpleadosTrabajandoActualmenteToolStripMenuItem1.Click
        empleadostrabajando()
        empleact.ShowDialog()

    End Sub
    ''' <summary>
    ''' Only stores m and opens msgseg. The database-creation work is in crearbd_c, which this
    ''' handler does not call.
    ''' </summary>
    Private Sub CrearBaseDeDatosToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrearBaseDeDatosToolStripMenuItem1.Click
        m = 8
        msgseg.ShowDialog()


    End Sub
    Sub crearbd_c()

        CrearBD.ShowDialog()
        ' Under Mono a main window closed from inside a dialog does not end the program, so it
        ' ends here once CrearBD has closed this window.
        If IsDisposed Then End

    End Sub
    Private Sub EliminarBaseDeDatosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarBaseDeDatosToolStripMenuItem.Click
        m = 9
        msgseg.ShowDialog()


    End Sub
    ''' <summary>
    ''' Asks for a confirmation code and compares it with inicio.nserie.Text. On a match it drops
    ''' the whole bso database and ends the process; otherwise it shows an error and returns without
    ''' touching the database. idioma is compared with the strings "1" and "2" here, and every other
    ''' value takes the Case Else text.
    ''' </summary>
    Sub elimbd_c()
        Dim num As String
        Select Case My.Settings.idioma
            Case "1"
                num = InputBox("Por favor introduzca el codigo de confirmacion", "Password")
            Case "2"
                num = InputBox("Please enter confirmation code", "Password")
            Case Else
                num = InputBox("Por favor introduzca el codigo de confirmacion", "Password")
        End Select
        If num = inicio.nserie.Text Then
            If Not DBCon Is Nothing Then
                DBCon.Close()
            End If
            DBCon.Open()
            Dim sqlquery As String
            sqlquery = "Drop database bso;"
            Dim dbcommand As New MySql.Data.MySqlClient.MySqlCommand
            dbcommand.CommandText = sqlquery
            dbcommand.CommandType = CommandType.Text
            dbcommand.Connection = DBCon
            ' DROP DATABASE removes the entire bso schema, not single tables. The End statement
            ' after the message stops the process, so nothing else runs against the dropped
            ' database.
            dbcommand.ExecuteNonQuery()
            DBCon.Close()
            Select Case My.Settings.idioma
                Case "1"
                    MsgBox("Base de Datos eliminada")
                Case "2"
                    MsgBox("Database eliminated")
                Case Else
                    MsgBox("Base de Datos eliminada")
            End Select
            End
        Else
            Select Case My.Settings.idioma
                Case "1"
                    MsgBox("Identificacion Erronea", MsgBoxStyle.Critical)
                Case "2"
                    MsgBox("Misidentification", MsgBoxStyle.Critical)
                Case Else
                    MsgBox("Identificacion Erronea", MsgBoxStyle.Critical)
            End Select

        End If
    End Sub
    ''' <summary>
    ''' SHOWDATAinci loads the incidence types before the modal dialog opens.
    ''' </summary>
    Private Sub TiposDeIncidenciasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SHOWDATAinci()
        tipoinici.ShowDialog()
    End Sub
    Private Sub ListadoDeIncidenciasToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m = 5
        msgseg.ShowDialog()

    End Sub
    Sub listadoincidencias_c()

        llenarusuarios()
        Listadoinci.ShowDialog()

    End Sub
    ''' <summary>
    ''' Runs both loaders, normal and temporary incidences, before the modal dialog blocks.
    ''' </summary>
    Private Sub EmpleadosEnIncidenciaActualementeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        empleadosincidencia()
        empleadosincidenciatemp()
        empleinci.ShowDialog()


    End Sub
    Private Sub NuevoHorarioToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ulthorario()
        Nhorario.ShowDialog()

    End Sub
    Private Sub ListadoDeHorariosToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Makes the first panel visible and hides the second, so the dialog always opens in the same
    ''' view whatever state it was left in.
    ''' </summary>
    Sub listhorarios_c()
        llenarnumhorarios()
        listhorarios.GroupBox1.Visible = True
        listhorarios.GroupBox2.Visible = False
        listhorarios.ShowDialog()
    End Sub

    Private Sub AcercaDeDCPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcercaDeDCPToolStripMenuItem.Click

        acercade.ShowDialog()

    End Sub
    ''' <summary>
    ''' Opens the compiled help file under AppPath\Resources. On failure the full exception text
    ''' goes to gestion_de_error, and the user sees only ex.Message with a title in the chosen
    ''' language.
    ''' </summary>
    Private Sub AyudaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AyudaToolStripMenuItem1.Click
        Try
            Help.ShowHelp(Me, AppPath & "\Resources\Ayuda DCP Retail.chm")
        Catch ex As Exception
            gestion_de_error(ex.ToString)
            Select Case My.Settings.idioma
                Case "1"
                    MessageBox.Show(ex.Message, "Error al Cargar ayuda", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case "2"
                    MessageBox.Show(ex.Message, "Error loading help", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case Else
                    MessageBox.Show(ex.Message, "Error al Cargar ayuda", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select

        End Try
    End Sub
    ''' <summary>
    ''' Disables Button3 on registro before showing it modally.
    ''' </summary>
    Private Sub RegistrarDCPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistrarDCPToolStripMenuItem.Click
        registro.Button3.Enabled = False
        registro.ShowDialog()

    End Sub
    Private Sub TerminalBiometricoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TerminalBiometricoToolStripMenuItem.Click
        m = 10
        msgseg.ShowDialog()
    End Sub
    ''' <summary>
    ''' ultiterm and showgridterm run before the dialog opens, so confiterminal shows current
    ''' terminal data.
    ''' </summary>
    Sub confiterm_C()
        ultiterm()
        showgridterm()
        confiterminal.ShowDialog()

    End Sub
    Private Sub EnviarMensajeAlTerminalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        enmsg.ShowDialog()

    End Sub
    ''' <summary>
    ''' Runs an external executable with cadena as its argument, minimized with focus. Wait is True,
    ''' so this call blocks until that program exits. Any failure, such as a missing executable, is
    ''' swallowed silently.
    ''' </summary>
    Sub lee_orden(ByVal cadena As String)
        Try
            Shell("C:\Archivos de programa\Sodels\SodelsCot Profesional\sdcot " & cadena, AppWinStyle.MinimizedFocus, True)
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Logs a manual door opening in accesos with codusuario '0', then reports it in the status bar
    ''' and a 1000 ms tray balloon. fecha is the date as yyyy/MM/dd, and hora is
    ''' Now.TimeOfDay.ToString, for example "14:05:09.1234567", fractional seconds included.
    ''' </summary>
    Sub acc_man(ByVal puerta As String)
        Dim ahora As String = Format(Now.Date, "yyyy/MM/dd")
        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        ' Only puerta is passed as a parameter; the date and time are built into the SQL text.
        cmd.CommandText = "INSERT INTO accesos(codusuario,usuario, fecha,hora,Puerta,Resultado) values('0','Apertura Manual','" & ahora & "','" & Now.TimeOfDay.ToString & "',@puerta,'Apertura Concedida')"
        cmd.Parameters.AddWithValue("@puerta", puerta)
        cmd.CommandType = CommandType.Text
        cmd.Connection = DBCon
        cmd.ExecuteNonQuery()
        DBCon.Close()
        Select Case My.Settings.idioma
            Case "1"
                ToolStripStatusLabel1.Text = "Ultimo Acceso: Puerta Nº " & puerta & " por Apertura Manual a las " & Now & ", resultado: Apertura Concedida "
            Case "2"
                ToolStripStatusLabel1.Text = "Last Accessed: Door No." & puerta & " Open Manual for the " & Now & " , result: Opening Granted"
            Case Else
                ToolStripStatusLabel1.Text = "Ultimo Acceso: Puerta Nº " & puerta & " por Apertura Manual a las " & Now & ", resultado: Apertura Concedida "
        End Select


        NotifyIcon1.BalloonTipTitle = "GarriNo - Acceso"
        ' The balloon text is fixed and does not change with idioma.
        NotifyIcon1.BalloonTipText = "Puerta Nº " & puerta & " por Apertura Manual a las " & Now & ", resultado: Apertura Concedida"
        NotifyIcon1.ShowBalloonTip(1000)

    End Sub
    ''' <summary>
    ''' A keypress state machine driven by the shared flags enproceso and enproceso2. The first call
    ''' only sets enproceso and ignores tecla. A second call with a numeric key stores it in inci,
    ''' sets tipo to "Incidencia", sets enproceso2 and clears enproceso. "B" clears both flags and
    ''' sets tipo back to "Fichaje". While enproceso and enproceso2 are both True, calls change
    ''' nothing.
    ''' </summary>
    Sub incidencia(ByVal tecla As String)
        Dim msg As String
        If enproceso = False Then
            msg = ("Incidencia Numero?                Salir")
            enproceso = True
        Else
            If enproceso2 = False Then
                If tecla <> "B" Then
                    ' Traps a failed CInt only. "A" raises an error and jumps to noni, while "3.6"
                    ' is accepted and rounds to inci = 4.
                    On Error GoTo noni
                    inci = CInt(tecla)
                    msg = ("Incidencia N: " & tecla & "     " & "Ponga su huella")
                    tipo = "Incidencia"
                    enproceso2 = True
                    enproceso = False
                Else
                    enproceso = False
                    enproceso2 = False
                    tipo = "Fichaje"
                End If

            Else
            End If
        End If
        ' Switches the trap off before the normal return, so the error handler covers only the
        ' conversion above.
        On Error GoTo 0
        Exit Sub

' A non-numeric key clears both flags and puts tipo back to "Fichaje", so the next call starts a
' new incidence prompt.
noni:
        msg = ("Incidencia           No Reconocida")
        enproceso = False
        enproceso2 = False
        On Error GoTo 0
        tipo = "Fichaje"
    End Sub
    ''' <summary>
    ''' Departments are loaded before frmdistri opens, because ShowDialog blocks.
    ''' </summary>
    Private Sub DistribuidorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DistribuidorToolStripMenuItem.Click
        Call llenardepartamentos()
        frmdistri.ShowDialog()
    End Sub

    Private Sub SLKServicioLocalizacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub VerEstadoDePuertasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub ParametrosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m = 7
        msgseg.ShowDialog()

    End Sub
    ''' <summary>
    ''' Loads the terminals first, then carparam, then shows parametros. Loading before ShowDialog
    ''' means the dialog opens with data in it.
    ''' </summary>
    Sub parama_c()

        Call llenarterminales()
        carparam()
        parametros.ShowDialog()
    End Sub
    Private Sub ListadoDeAccesosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m = 12
        msgseg.ShowDialog()


    End Sub

    Private Sub Form1_Move(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub ModificarCodigoAdministradorYUsuarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarCodigoAdministradorYUsuarioToolStripMenuItem.Click
        m = 11
        msgseg.ShowDialog()


    End Sub

    Private Sub CamarasIPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m = 13
        msgseg.ShowDialog()


    End Sub

    Private Sub ToolStripStatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.Click

    End Sub

    Private Sub GrabacionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m = 14
        msgseg.ShowDialog()


    End Sub
    Sub copia_Seg_C()

        copiaseg.ShowDialog()


    End Sub

    ''' <summary>
    ''' Hides the main window on every tick while tt counts up. Starting from tt = 0, ticks 1 to 50
    ''' hide and count to 50; tick 51 hides dat, stops the timer, shows the main window again and
    ''' resets tt to 0, so the next run also lasts 50 ticks.
    ''' </summary>
    Private Sub Timer9_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer9.Tick
        If tt = 50 Then
            dat.Hide()
            Timer9.Enabled = False
            Me.Show()
            tt = 0
        Else
            Me.Hide()
            tt = tt + 1
        End If


    End Sub

    ''' <summary>
    ''' Shows the startup events window and starts the Timer9 countdown that keeps the main window
    ''' hidden until it ends.
    ''' </summary>
    Private Sub VerVentanaEventosInicioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerVentanaEventosInicioToolStripMenuItem.Click
        dat.Show()
        Timer9.Enabled = True

    End Sub

    Private Sub UsuariosToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsuariosToolStripMenuItem1.Click

    End Sub

    Private Sub TiposDeIncidenciasTemporizadasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SHOWDATAincitemp()
        tipincitemp.ShowDialog()


    End Sub

    ''' <summary>
    ''' Deletes the List_inc_temp rows whose hora is earlier than the current time, to the minute.
    ''' The deletes run on DBCon2 because DBCon still has this reader open, and MySQL does not allow
    ''' another command on a connection with an open reader.
    ''' </summary>
    Private Sub Timer10_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer10.Tick
        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.Connection = DBCon
        cmd.CommandText = "SELECT * FROM List_inc_temp"
        cmd.CommandType = CommandType.Text
        Dim reader As IDataReader
        reader = cmd.ExecuteReader
        Do While reader.Read 'postavljam naredbu za citanje 
            Dim hora As Date = "00:00:00"
            hora = reader("hora")
            ' Both sides are zero-padded 24-hour "HH:mm" strings, so string order matches time
            ' order: "09:30" < "10:15". A row from the current minute is kept until a later tick.
            Select Case hora.ToString("HH:mm")

                Case Is < Now.ToString("HH:mm")

                    If Not DBCon2 Is Nothing Then
                        DBCon2.Close()
                    End If
                    DBCon2.Open()
                    Dim sql As String
                    sql = "Delete from List_inc_temp where ID = @id;"
                    Dim cmde As New MySql.Data.MySqlClient.MySqlCommand
                    cmde.CommandText = sql
                    ' The ID comes from the current reader row, so only that row is deleted.
                    cmde.Parameters.AddWithValue("@id", reader("ID"))
                    cmde.CommandType = CommandType.Text
                    cmde.Connection = DBCon2
                    cmde.ExecuteNonQuery()
                    DBCon2.Close()
                Case Else
            End Select

        Loop
        DBCon.Close()
    End Sub


    Private Sub Timer11_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CopiaDeSeguridadDeLaBaseDeDatosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiaDeSeguridadDeLaBaseDeDatosToolStripMenuItem.Click
        m = 15
        msgseg.ShowDialog()
    End Sub



    Private Sub Button2_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button2_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        GroupBox2.Visible = False
        UPDATE_CONFIGURACION("", 26)

    End Sub
    Private Sub ListadoDeFichajesTotalesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeFichajesTotalesToolStripMenuItem.Click
        m = 16
        msgseg.ShowDialog()
    End Sub
    Sub fich_tot_sec()
        fichtotal.ShowDialog()
    End Sub
    Sub fich_tot_inc_c()
        inctotsl.ShowDialog()
    End Sub
    Private Sub ListadoDeIncidenciasTotalesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m = 17
        msgseg.ShowDialog()
    End Sub
    Private Sub FichajesEIncidenciasManualesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FichajesEIncidenciasManualesToolStripMenuItem.Click
        m = 18
        msgseg.ShowDialog()
    End Sub
    Sub fichajes_man_C()


        llenarusuarios()
        fich_man.ShowDialog()
    End Sub

    ''' <summary>
    ''' Stores the text typed into InputBox in the ID_licencia setting, without any checks. Save
    ''' writes the setting to disk so the value is still there after a restart.
    ''' </summary>
    Private Sub IntroducirLaIDDeLicenciaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IntroducirLaIDDeLicenciaToolStripMenuItem.Click
        My.Settings.ID_licencia = InputBox("Solicitelo a Velnenix." & vbNewLine & "Su ID de Licencia le conectara con nuestra 'Area Privada'.", "Introducir su ID de Licencia")
        My.Settings.Save()

    End Sub
End Class
