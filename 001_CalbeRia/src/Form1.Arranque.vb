' Prepares the main form at start-up: it makes sure the local information folders exist,
' reconciles every persisted user setting with a small file of its own under
' c:\infobso\configuracion, then fills controls and shared fields from those settings and runs the
' registration and trial checks that decide which modal dialog appears before the form is shown.
' After that it connects to the databases and reads numbered configuration records through
' recuperar_configuracion, which leaves each result in the shared field tvalor. If the stored
' schema version is below versionbd, it walks a chain of upgrade steps that jump back to one label
' until no step applies. Last come the administrator code, a pending e-mail notice, the remote
' service identifier and the update check, and then the status indicators switch to the ready
' state. Because tvalor is overwritten by every read and by every upgrade step, each value is
' copied or used right after it is fetched.
Imports MySql.Data.MySqlClient
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs once when the form loads, entirely on the UI thread, so every dialog, database
    ''' statement and file access below blocks the window until it returns; the schema upgrade calls
    ''' Application.DoEvents between some statements so the form can repaint while it waits.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each MkDir sits in its own Try with an empty Catch so that one failure, most often
        ' because the folder already exists, does not stop the next one; the parent folder is made
        ' first because its subfolders cannot be created without it.
        Try
            MkDir("c:\infoBSO") 'creamos los directorios. Esto lo hacemos para el caso de que el directorio de informacion haya sido borrado.
        Catch ex As Exception
        End Try
        ' Depends on c:\infoBSO made above; if that failed, this call fails too and its error is
        ' swallowed.
        Try
            MkDir("c:\infoBSO\actualizaciones") 'creamos los directorios. Esto lo hacemos para el caso de que el directorio de informacion haya sido borrado.
        Catch ex As Exception
        End Try
        Try
            MkDir("c:\infoBSO\configuracion") 'creamos los directorios. Esto lo hacemos para el caso de que el directorio de informacion haya sido borrado.
        Catch ex As Exception
        End Try


        Dim enc As New encriptador
        Dim existe As Boolean
        Dim pr As String

        ' Every block below follows the same rule: when the file exists, the value returned by
        ' extraer_Configuracion replaces the setting; otherwise insertar_Configuracion is given
        ' the current setting so the file is created for the next start. Every call of both
        ' helpers in this handler passes True. Any exception is swallowed, which leaves that
        ' setting as it was and lets the next block run.
        Try
            ' File.Exists receives the full path, while the helpers receive only the file name;
            ' the folder is written here in lower case, which Windows paths treat the same as the
            ' c:\infoBSO created above.
            pr = "c:\infobso\configuracion\pass.dp"
            existe = File.Exists(pr)
            If existe = True Then
                ' The password is loaded first; it is copied to the password box and the PASS
                ' field further down, after all settings are merged and saved.
                My.Settings.password = extraer_Configuracion("pass.dp", True)

            Else
                insertar_Configuracion("pass.dp", My.Settings.password, True)

            End If
        Catch sd As Exception

        End Try

        Try
            pr = "c:\infobso\configuracion\bdat.dp"
            existe = File.Exists(pr)
            If existe = True Then
                ' Borrar_dato_al_traer is later compared with the text "1" to show the borrado
                ' indicator and tick CheckBox1 on the terminal options form.
                My.Settings.Borrar_dato_al_traer = extraer_Configuracion("bdat.dp", True)
            Else

                insertar_Configuracion("bdat.dp", My.Settings.Borrar_dato_al_traer, True)

            End If
        Catch sd As Exception

        End Try

        Try
            pr = "c:\infobso\configuracion\idioma.dp"
            existe = File.Exists(pr)
            If existe = True Then
                ' idioma drives every Select Case on language below: "1" picks Spanish text and
                ' "2" English, and any other value falls into Case Else, which repeats the Spanish
                ' text.
                My.Settings.idioma = extraer_Configuracion("idioma.dp", True)
            Else

                insertar_Configuracion("idioma.dp", My.Settings.idioma, True)

            End If
        Catch sd As Exception

        End Try

        Try
            pr = "c:\infobso\configuracion\c_a.dp"
            existe = File.Exists(pr)
            If existe = True Then
                ' cod_admin is only synchronised here; the administrator code checked near the end
                ' of the handler comes from configuration record 10 in the database instead.
                My.Settings.cod_admin = extraer_Configuracion("c_a.dp", True)
            Else

                insertar_Configuracion("c_a.dp", My.Settings.cod_admin, True)

            End If
        Catch sd As Exception

        End Try

        Try
            pr = "c:\infobso\configuracion\ema.dp"
            existe = File.Exists(pr)
            If existe = True Then
                My.Settings.email = extraer_Configuracion("ema.dp", True)
            Else

                insertar_Configuracion("ema.dp", My.Settings.email, True)

            End If
        Catch sd As Exception

        End Try

        Try
            pr = "c:\infobso\configuracion\empr.dp"
            existe = File.Exists(pr)
            If existe = True Then
                My.Settings.empresa = extraer_Configuracion("empr.dp", True)
            Else

                insertar_Configuracion("empr.dp", My.Settings.empresa, True)

            End If
        Catch sd As Exception

        End Try


        ' The trial start date is kept in its file as text.
        Try
            pr = "c:\infobso\configuracion\f_p.dp"
            existe = File.Exists(pr)
            If existe = True Then
                ' CDate parses the stored text as a date; text it cannot parse throws, the Catch
                ' swallows it and f_prueba keeps its earlier value.
                My.Settings.f_prueba = CDate(extraer_Configuracion("f_p.dp", True))
            Else

                insertar_Configuracion("f_p.dp", My.Settings.f_prueba, True)

            End If
        Catch sd As Exception

        End Try

        Try
            pr = "c:\infobso\configuracion\ia.dp"
            existe = File.Exists(pr)
            If existe = True Then
                My.Settings.ID_IAE = extraer_Configuracion("ia.dp", True)
            Else

                insertar_Configuracion("ia.dp", My.Settings.ID_IAE, True)

            End If
        Catch sd As Exception

        End Try

        Try
            pr = "c:\infobso\configuracion\imp_f.dp"
            existe = File.Exists(pr)
            If existe = True Then
                My.Settings.IMPRESORA_FACTURAS = extraer_Configuracion("imp_f.dp", True)
            Else

                insertar_Configuracion("imp_f.dp", My.Settings.IMPRESORA_FACTURAS, True)

            End If
        Catch sd As Exception

        End Try

        ' maquina and n_serie below are compared later with values shown on the registro form; a
        ' mismatch opens the registration dialog.
        Try
            pr = "c:\infobso\configuracion\maq.dp"
            existe = File.Exists(pr)
            If existe = True Then
                My.Settings.maquina = extraer_Configuracion("maq.dp", True)
            Else

                insertar_Configuracion("maq.dp", My.Settings.maquina, True)

            End If
        Catch sd As Exception

        End Try

        Try
            pr = "c:\infobso\configuracion\n_s.dp"
            existe = File.Exists(pr)
            If existe = True Then
                My.Settings.n_serie = extraer_Configuracion("n_s.dp", True)
            Else

                insertar_Configuracion("n_s.dp", My.Settings.n_serie, True)

            End If
        Catch sd As Exception

        End Try

        Try
            pr = "c:\infobso\configuracion\pru.dp"
            existe = File.Exists(pr)
            If existe = True Then
                My.Settings.prueba = extraer_Configuracion("pru.dp", True)
            Else

                insertar_Configuracion("pru.dp", My.Settings.prueba, True)

            End If
        Catch sd As Exception

        End Try

        Try
            pr = "c:\infobso\configuracion\reg.dp"
            existe = File.Exists(pr)
            If existe = True Then
                My.Settings.registrado = extraer_Configuracion("reg.dp", True)
            Else

                insertar_Configuracion("reg.dp", My.Settings.registrado, True)

            End If
        Catch sd As Exception

        End Try

        Try
            pr = "c:\infobso\configuracion\serv.dp"
            existe = File.Exists(pr)
            If existe = True Then
                My.Settings.servidor = extraer_Configuracion("serv.dp", True)
            Else

                insertar_Configuracion("serv.dp", My.Settings.servidor, True)

            End If
        Catch sd As Exception

        End Try

        Try
            pr = "c:\infobso\configuracion\trd.dp"
            existe = File.Exists(pr)
            If existe = True Then
                ' temporizar_recogida_datos equal to "1" later enables Timer1 and shows the carga
                ' indicator.
                My.Settings.temporizar_recogida_datos = extraer_Configuracion("trd.dp", True)
            Else

                insertar_Configuracion("trd.dp", My.Settings.temporizar_recogida_datos, True)

            End If
        Catch sd As Exception

        End Try


        ' The four ULT_FICHAJA_TRAIDO settings, one per numbered terminal, are synchronised the
        ' same way as the rest and are not read again in this handler.
        Try
            pr = "c:\infobso\configuracion\uft1.dp"
            existe = File.Exists(pr)
            If existe = True Then
                My.Settings.ULT_FICHAJA_TRAIDO_t1 = extraer_Configuracion("uft1.dp", True)
            Else

                insertar_Configuracion("uft1.dp", My.Settings.ULT_FICHAJA_TRAIDO_t1, True)

            End If
        Catch sd As Exception

        End Try

        Try
            pr = "c:\infobso\configuracion\uft2.dp"
            existe = File.Exists(pr)
            If existe = True Then
                My.Settings.ULT_FICHAJA_TRAIDO_t2 = extraer_Configuracion("uft2.dp", True)
            Else

                insertar_Configuracion("uft2.dp", My.Settings.ULT_FICHAJA_TRAIDO_t2, True)

            End If
        Catch sd As Exception

        End Try

        Try
            pr = "c:\infobso\configuracion\uft3.dp"
            existe = File.Exists(pr)
            If existe = True Then
                My.Settings.ULT_FICHAJA_TRAIDO_t3 = extraer_Configuracion("uft3.dp", True)
            Else

                insertar_Configuracion("uft3.dp", My.Settings.ULT_FICHAJA_TRAIDO_t3, True)

            End If
        Catch sd As Exception

        End Try

        Try
            pr = "c:\infobso\configuracion\uft4.dp"
            existe = File.Exists(pr)
            If existe = True Then
                My.Settings.ULT_FICHAJA_TRAIDO_t4 = extraer_Configuracion("uft4.dp", True)
            Else

                insertar_Configuracion("uft4.dp", My.Settings.ULT_FICHAJA_TRAIDO_t4, True)

            End If
        Catch sd As Exception

        End Try

        ' Persists the values merged above into the user settings store, so settings read from
        ' files are kept even if a file is later removed.
        My.Settings.Save()

        ' Only "1" and "2" change the menu ticks; any other value leaves both items as the
        ' designer set them.
        Select Case My.Settings.idioma
            Case "1"
                EspañolToolStripMenuItem.Checked = True
                EnglishToolStripMenuItem.Checked = False
            Case "2"
                EspañolToolStripMenuItem.Checked = False
                EnglishToolStripMenuItem.Checked = True
        End Select




        ' Runs after the menu ticks are set; it is called again further down once the terminal
        ' options and printer text have been filled.
        revisar_idioma()

        ' Flags kept as strings count as on only for the exact text "1"; an empty or any other
        ' value clears the box.
        If My.Settings.controlar_seguidos = "1" Then
            confiterminal.CheckBox5.Checked = True
        Else
            confiterminal.CheckBox5.Checked = False
        End If


        ' modo_pass_port is a Boolean setting, unlike the "1" string flags around it, so it is
        ' tested directly.
        If My.Settings.modo_pass_port = True Then
            confiterminal.CheckBox6.Checked = True
        Else
            confiterminal.CheckBox6.Checked = False
        End If
        ' PASS is filled from the text box rather than from the setting, so it always holds the
        ' same text the user sees in password.
        password.Text = My.Settings.password
        PASS = password.Text


        ' These two checks only ever tick their boxes and never clear them, so when the flag is
        ' off the box keeps its designer state.
        If My.Settings.invertir_digitos = "1" Then
            confiterminal.CheckBox3.Checked = True
        End If

        If My.Settings.limitar_digitos = "1" Then
            confiterminal.CheckBox4.Checked = True
        End If
        ' An empty limit leaves the limit box with its designer text instead of blanking it.
        If My.Settings.limit_digitos <> "" Then
            confiterminal.limit.Text = My.Settings.limit_digitos
        End If

        revisar_idioma()

        ' serv keeps a shared copy of the server name for the connection calls made later in this
        ' handler.
        server.Text = My.Settings.servidor
        serv = server.Text
        ' The printer box shows the stored printer name, or the word for "none" in the chosen
        ' language when no printer is set.
        Select Case My.Settings.idioma
            Case "1"
                If My.Settings.IMPRESORA_FACTURAS <> "" Then
                    impre.Text = My.Settings.IMPRESORA_FACTURAS
                Else
                    impre.Text = "Ninguna"
                End If
            Case "2"
                If My.Settings.IMPRESORA_FACTURAS <> "" Then
                    impre.Text = My.Settings.IMPRESORA_FACTURAS
                Else
                    impre.Text = "None"
                End If
            Case Else
                If My.Settings.IMPRESORA_FACTURAS <> "" Then
                    impre.Text = My.Settings.IMPRESORA_FACTURAS
                Else
                    impre.Text = "Ninguna"
                End If
        End Select


        ' Like the checks above, this turns the indicator and box on but never off.
        If My.Settings.Borrar_dato_al_traer = "1" Then
            borrado.Visible = True
            confiterminal.CheckBox1.Checked = True


        End If

        ' Automatic collection starts only when the setting is "1"; Timer1 begins ticking from
        ' here on, before the registration dialogs are shown.
        If My.Settings.temporizar_recogida_datos = "1" Then
            Timer1.Enabled = True
            carga.Visible = True
            confiterminal.CheckBox2.Checked = True
        End If


        ObtenerSerie()




        ' versionbd is the schema version this build expects; it is compared numerically with the
        ' version stored in record 4, e.g. Val("1.22") = 1.22 < 1.23 runs the upgrade, while a
        ' stored "1.23" skips it.
        versionDCP = "3.16.30"
        versionbd = "1.23"
        ver.Text = versionDCP

        ' The same version text is copied to the start and about dialogs so all three show one
        ' value.
        inicio.version.Text = ver.Text
        acercade.version.Text = ver.Text

        ' regi, regipru and regipru2 are read right after these two calls, so both must run before
        ' the branch below.
        comprobar_registro()
        comprobar_prueba()
        ' A registered copy skips the trial test and goes straight to the machine and serial
        ' checks.
        If regi = "1" Then
            GoTo continuar
        End If

        If regipru = "1" Then
            ' ver si ha caducado ya prueba o si hay que mostrar los dias que van llevados
            Dim dias As Integer

            ' DateDiff with DateInterval.Day counts day boundaries from the trial start to now,
            ' e.g. a start on the 1st gives 30 on the 31st (still inside the trial) and 31 on the
            ' 32nd day (expired); a negative count, which happens when the clock is earlier than
            ' the start date, is treated as expired too.
            dias = DateDiff(DateInterval.Day, regipru2, Now)

            Select Case My.Settings.idioma
                Case "1"

                    ' An expired trial disables registro.Button3 and joins the registered path at
                    ' continuar; since regi is not "1" there, the registration dialog opens at the
                    ' end of that path.
                    If dias > 30 Or dias < 0 Then
                        registro.Button3.Enabled = False
                        MsgBox("Fin de periodo de prueba.")
                        GoTo continuar
                    Else
                        MsgBox("Lleva " & dias & " de prueba de los 30 totales.")
                    End If

                Case "2"

                    If dias > 30 Or dias < 0 Then
                        registro.Button3.Enabled = False
                        MsgBox("End of trial.")
                        GoTo continuar
                    Else
                        MsgBox("Used " & dias & " days of the 30 total Trial.")
                    End If

                Case Else

                    If dias > 30 Or dias < 0 Then
                        registro.Button3.Enabled = False
                        MsgBox("Fin de periodo de prueba.")
                        GoTo continuar
                    Else
                        MsgBox("Lleva " & dias & " de prueba de los 30 totales.")
                    End If
            End Select

            ' An active trial opens the start dialog with its timer running and then skips every
            ' machine and serial check by jumping to continuar2.
            inicio.Timer1.Enabled = True

            inicio.ShowDialog()
            GoTo continuar2
        End If

continuar:

        ' The registered company name is shown on both the registration form and the start dialog.
        aREG = My.Settings.empresa
        registro.registradoa.Text = aREG
        inicio.REGISTRADOA.Text = registro.registradoa.Text

        ' The stored machine value is loaded before VolumeSerialNumber runs; the comparison below
        ' is made against registro.nmaquina after that call.
        MREG = My.Settings.maquina
        VolumeSerialNumber()
        registro.anmaquina.Text = MREG
        inicio.nmaquina.Text = MREG

        ' A machine mismatch opens the registration dialog modally and hides the main form when it
        ' closes; the form becomes visible again only at the Me.Show further down.
        If registro.anmaquina.Text <> registro.nmaquina.Text Then
            registro.ShowDialog()

            Me.Hide()
        End If

        SREG = My.Settings.n_serie

        registro.nserie.Text = SREG
        inicio.nserie.Text = SREG

        ' Same rule for the serial number: the stored n_serie must equal registro.Label9 or the
        ' registration dialog opens.
        If SREG <> registro.Label9.Text Then
            registro.ShowDialog()

            Me.Hide()
        End If

        ' A copy that failed a check above and is not registered can see the registration dialog
        ' twice, once per failed check and once here; a registered copy instead sees the start
        ' dialog and loses the menu entry for registering.
        If regi <> "1" Then
            registro.ShowDialog()
        Else
            inicio.Timer1.Enabled = True
            inicio.ShowDialog()
            RegistrarDCPRetailToolStripMenuItem.Enabled = False
        End If
continuar2:

        ' Every path, trial or registered, reaches this point, so the five type fields always
        ' start as "Fichaje" before the connections open.
        tipo = "Fichaje"
        tipo2 = "Fichaje"
        tipo3 = "Fichaje"
        tipo4 = "Fichaje"
        tipo5 = "Fichaje"

        ' PictureBox12 and Timer5 act as the busy indicator for the rest of start-up; both are
        ' switched off once the handler ends.
        Conexion_externa()
        PictureBox12.Visible = True
        Timer5.Enabled = True

        ' Shows the form even if one of the registration checks hid it.
        Me.Show()

        ' Conexion_externa runs twice, once before the form is shown and again right after
        ' Conexion.
        Conexion()
        Conexion_externa()

        recuperar_confiterminales()

        ' recuperar_configuracion leaves the value of the requested record in tvalor; for record 2
        ' an empty value or "0" means it is unset, and a default distributor name in the chosen
        ' language is shown instead.
        recuperar_configuracion(2)

        If tvalor <> "" And tvalor <> "0" Then
            distri.Text = tvalor
        Else
            Select Case My.Settings.idioma
                Case "1"
                    distri.Text = "VelneNix Biometria"
                Case "2"
                    distri.Text = "VelneNix Biometry"
                Case Else
                    distri.Text = "VelneNix Biometria"
            End Select
        End If


        ' Record 3 follows the same empty-or-"0" rule and falls back to a fixed address kept in
        ' distrib.
        recuperar_configuracion(3)

        If tvalor <> "" And tvalor <> "0" Then
            distrib = tvalor
        Else

            distrib = "velnenix.example"
        End If

        Select Case My.Settings.idioma
            Case "1"
                iad.Text = "I.A.D.: Revisando estado Base de Datos MySql ..."
            Case "2"
                iad.Text = "IAD: Checking status MySql Database ..."
            Case Else
                iad.Text = "I.A.D.: Revisando estado Base de Datos MySql ..."
        End Select

        ' bdnec keeps the stored schema version because the upgrade steps below overwrite tvalor
        ' as they advance.
        recuperar_configuracion(4)
        bdnec = tvalor

        ' Val turns the version text into a number; an empty record gives Val("") = 0, so the
        ' upgrade runs with a tvalor that matches no Case and goes straight to ok2.
        If Val(bdnec) < Val(versionbd) Then


            Select Case My.Settings.idioma
                Case "1"
                    dat.ListBox1.Items.Add("Por actualización de versión de GarriNo es preciso actualizar la base de datos. Este proceso se realizará automaticamente.")
                Case "2"
                    dat.ListBox1.Items.Add("For GarriNo version upgrade is necessary to update the database. This will happen automatically.")
                Case Else
                    dat.ListBox1.Items.Add("Por actualización de versión de GarriNo es preciso actualizar la base de datos. Este proceso se realizará automaticamente.")
            End Select


            ' The notice is shown in the dat window before any statement runs; Timer9 is enabled
            ' here and again after the upgrade finishes.
            dat.Show()
            Timer9.Enabled = True

' Each step ends by setting tvalor to the version it moves to and jumping back here; the chain
' stops when a step ends without GoTo ok, as 1.22 does, or when tvalor matches no Case.
ok:
            ' MySqlConnection.Open throws if the connection is already open, so it is closed first
            ' and then opened fresh for each upgrade step (UPDATE_CONFIGURACION closes it).
            If Not DBCon Is Nothing Then
                DBCon.Close()
            End If
            DBCon.Open()

            ' The match is on the exact string in tvalor, which each step sets to the version it
            ' leaves the schema at. A value that matches no Case runs no statements and falls
            ' through to ok2, which still reports the database as updated.
            Select Case tvalor
                ' "0" and "1.1" change nothing and are reported as updated right away.
                Case "0"
                    GoTo ok2
                Case "1.1"
                    GoTo ok2
                Case "1.12"
                    ' Backticks quote MySQL identifiers in the BSO schema. Apart from the 1.20
                    ' step, no statement here sits in a Try, so a failing ALTER, for example one
                    ' adding a column that already exists, throws out of the Load handler before
                    ' that step's version is written.
                    Dim instr As String = "ALTER TABLE `BSO`.`secciones` ADD COLUMN `password` varchar(40) NULL DEFAULT NULL;"
                    Dim mycommand12 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand12
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    ' Writes versionbd as the stored schema version in configuration record 4,
                    ' then goes on with the later cases.
                    UPDATE_CONFIGURACION(versionbd, 4)
                    ' 1.12 then continues with 1.13, so a schema at 1.12 runs both steps in one
                    ' pass.
                    tvalor = "1.13"
                    GoTo ok
                Case "1.13"
                    Dim instr As String

                    ' Dropping and adding EMAIL again leaves the column empty for every existing
                    ' user row.
                    instr = "ALTER TABLE `BSO`.`USUARIOS` drop COLUMN `EMAIL`;"
                    Dim mycommand1 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand1
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `EMAIL` varchar(70);"
                    Dim mycommand2 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand2
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `Alias` varchar(40) NULL DEFAULT NULL;"
                    Dim mycommand3 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand3
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "ALTER TABLE `BSO`.`incidencias` ADD COLUMN `Estado` varchar(40) NULL DEFAULT NULL;"
                    Dim mycommand4 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand4
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    ' The table is created with only its key, and each later ALTER adds one column
                    ' to it.
                    instr = "CREATE TABLE `BSO`.`Tipos_Incidencia_Temp` (" & _
                             "  `id` int(11) NOT NULL AUTO_INCREMENT," & _
                             "  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
                    Dim mycommand5 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand5
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "ALTER TABLE `BSO`.`Tipos_Incidencia_temp` ADD COLUMN `descripcion` varchar(40) NULL DEFAULT NULL;"
                    Dim mycommand6 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand6
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "ALTER TABLE `BSO`.`Tipos_Incidencia_temp` ADD COLUMN `Tiempo` varchar(40) NULL DEFAULT NULL;"
                    Dim mycommand7 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand7
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    ' Nine identical default rows are inserted; on the newly created table
                    ' AUTO_INCREMENT numbers them 1 to 9.
                    For n As Integer = 1 To 9
                        instr = "INSERT INTO BSO.Tipos_Incidencia_temp(descripcion,tiempo) values( 'Incidencia','30' )"
                        Dim mycommand8 As New MySql.Data.MySqlClient.MySqlCommand
                        With mycommand8
                            .CommandText = instr
                            .CommandType = CommandType.Text
                            .Connection = DBCon
                            .ExecuteNonQuery()
                        End With
                    Next

                    instr = "ALTER TABLE `BSO`.`usuarios` ADD COLUMN `password` varchar(40) NULL DEFAULT NULL;"
                    Dim mycommand9 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand9
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "CREATE TABLE `BSO`.`List_inc_temp` (" & _
                            "  `id` int(11) NOT NULL AUTO_INCREMENT," & _
                            "  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
                    Dim mycommand10 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand10
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "ALTER TABLE `BSO`.`List_inc_temp` ADD COLUMN `N_inci` varchar(40) NULL DEFAULT NULL;"
                    Dim mycommand11 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand11
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "ALTER TABLE `BSO`.`List_inc_temp` ADD COLUMN `N_emple` varchar(60) NULL DEFAULT NULL;"
                    Dim mycommand14 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand14
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "ALTER TABLE `BSO`.`List_inc_temp` ADD COLUMN `Hora` varchar(40) NULL DEFAULT NULL;"
                    Dim mycommand13 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand13
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    ' This step already makes the changes of 1.14 to 1.17 but Tarjeta, which 1.18
                    ' adds.
                    UPDATE_CONFIGURACION(versionbd, 4)
                    ' Jumps to 1.18, which adds only the Tarjeta column.
                    tvalor = "1.18"
                    GoTo ok
                ' 1.14 adds only the Alias column to Horarios and then continues with 1.15.
                Case "1.14"
                    Dim instr As String

                    instr = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `Alias` varchar(40) NULL DEFAULT NULL;"
                    Dim mycommand10 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand10
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With
                    UPDATE_CONFIGURACION(versionbd, 4)
                    tvalor = "1.15"
                    GoTo ok
                ' 1.15 adds Estado to incidencias and builds the incident type table with its nine
                ' default rows, then continues with 1.16.
                Case "1.15"
                    Dim instr As String

                    instr = "ALTER TABLE `BSO`.`incidencias` ADD COLUMN `Estado` varchar(40) NULL DEFAULT NULL;"
                    Dim mycommand20 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand20
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With


                    instr = "CREATE TABLE `BSO`.`Tipos_Incidencia_Temp` (" & _
                         "  `id` int(11) NOT NULL AUTO_INCREMENT," & _
                         "  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
                    Dim mycommand50 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand50
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "ALTER TABLE `BSO`.`Tipos_Incidencia_temp` ADD COLUMN `descripcion` varchar(40) NULL DEFAULT NULL;"
                    Dim mycommand61 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand61
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "ALTER TABLE `BSO`.`Tipos_Incidencia_temp` ADD COLUMN `Tiempo` varchar(40) NULL DEFAULT NULL;"
                    Dim mycommand71 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand71
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    For n As Integer = 1 To 9
                        instr = "INSERT INTO BSO.Tipos_Incidencia_temp(descripcion,tiempo) values( 'Incidencia','30' )"
                        Dim mycommand81 As New MySql.Data.MySqlClient.MySqlCommand
                        With mycommand81
                            .CommandText = instr
                            .CommandType = CommandType.Text
                            .Connection = DBCon
                            .ExecuteNonQuery()
                        End With
                    Next

                    UPDATE_CONFIGURACION(versionbd, 4)
                    tvalor = "1.16"
                    GoTo ok
                ' 1.16 builds the incident type table, adds password to usuarios, builds
                ' List_inc_temp and adds Tarjeta.
                Case "1.16"
                    Dim instr As String
                    instr = "CREATE TABLE `BSO`.`Tipos_Incidencia_Temp` (" & _
                     "  `id` int(11) NOT NULL AUTO_INCREMENT," & _
                     "  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
                    Dim mycommand500 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand500
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "ALTER TABLE `BSO`.`Tipos_Incidencia_temp` ADD COLUMN `descripcion` varchar(40) NULL DEFAULT NULL;"
                    Dim mycommand610 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand610
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "ALTER TABLE `BSO`.`Tipos_Incidencia_temp` ADD COLUMN `Tiempo` varchar(40) NULL DEFAULT NULL;"

                    Dim mycommand711 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand711
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    For n As Integer = 1 To 9
                        instr = "INSERT INTO BSO.Tipos_Incidencia_temp(descripcion,tiempo) values( 'Incidencia','30' )"
                        Dim mycommand811 As New MySql.Data.MySqlClient.MySqlCommand
                        With mycommand811
                            .CommandText = instr
                            .CommandType = CommandType.Text
                            .Connection = DBCon
                            .ExecuteNonQuery()
                        End With
                    Next

                    instr = "ALTER TABLE `BSO`.`usuarios` ADD COLUMN `password` varchar(40) NULL DEFAULT NULL;"
                    Dim mycommand90 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand90
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "CREATE TABLE `BSO`.`List_inc_temp` (" & _
                            "  `id` int(11) NOT NULL AUTO_INCREMENT," & _
                            "  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
                    Dim mycommand110 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand110
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "ALTER TABLE `BSO`.`List_inc_temp` ADD COLUMN `N_inci` varchar(40) NULL DEFAULT NULL;"
                    Dim mycommand120 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand120
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "ALTER TABLE `BSO`.`List_inc_temp` ADD COLUMN `N_emple` varchar(60) NULL DEFAULT NULL;"
                    Dim mycommand140 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand140
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "ALTER TABLE `BSO`.`List_inc_temp` ADD COLUMN `Hora` varchar(40) NULL DEFAULT NULL;"
                    Dim mycommand130 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand130
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `Tarjeta` varchar(70);"
                    Dim mycommand150 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand150
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    ' This step already makes the changes of 1.17 and 1.18.
                    UPDATE_CONFIGURACION(versionbd, 4)
                    tvalor = "1.19"
                    GoTo ok
                Case "1.17"
                    Dim instr As String

                    ' Builds List_inc_temp with its three data columns, as the 1.13 and 1.16 steps
                    ' also do.
                    instr = "CREATE TABLE `BSO`.`List_inc_temp` (" & _
                            "  `id` int(11) NOT NULL AUTO_INCREMENT," & _
                            "  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
                    Dim mycommand10 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand10
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With


                    instr = "ALTER TABLE `BSO`.`List_inc_temp` ADD COLUMN `N_inci` varchar(40) NULL DEFAULT NULL;"
                    Dim mycommand11 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand11
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "ALTER TABLE `BSO`.`List_inc_temp` ADD COLUMN `N_emple` varchar(60) NULL DEFAULT NULL;"
                    Dim mycommand14 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand14
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "ALTER TABLE `BSO`.`List_inc_temp` ADD COLUMN `Hora` varchar(40) NULL DEFAULT NULL;"
                    Dim mycommand13 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand13
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With


                    instr = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `Tarjeta` varchar(70);"
                    Dim mycommand15 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand15
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    ' This step already makes the change of 1.18.
                    UPDATE_CONFIGURACION(versionbd, 4)
                    tvalor = "1.19"
                    GoTo ok
                ' The only change still missing at 1.18 is the Tarjeta card column on USUARIOS.
                Case "1.18"
                    Dim instr As String

                    instr = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `Tarjeta` varchar(70);"
                    Dim mycommand10 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand10
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With
                    UPDATE_CONFIGURACION(versionbd, 4)
                    tvalor = "1.19"
                    GoTo ok
                Case "1.19"
                    Dim instr As String


                    ' DoEvents lets the window process pending messages, including timer ticks,
                    ' between statements, and Refresh repaints it right away so the form does not
                    ' look frozen during this longer step.
                    Application.DoEvents()
                    Me.Refresh()
                    instr = "CREATE TABLE `BSO`.`empresa` (" & _
                            "  `id` int(11) NOT NULL AUTO_INCREMENT," & _
                            "  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
                    Dim mycommand10 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand10
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With
                    Application.DoEvents()
                    Me.Refresh()

                    instr = "ALTER TABLE `BSO`.`empresa` ADD COLUMN `empresa` varchar(40);"
                    Dim mycommand11 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand11
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With
                    Application.DoEvents()
                    Me.Refresh()

                    instr = "ALTER TABLE `BSO`.`empresa` ADD COLUMN `nif` varchar(40);"
                    Dim mycommand14 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand14
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With
                    Application.DoEvents()
                    Me.Refresh()

                    instr = "ALTER TABLE `BSO`.`empresa` ADD COLUMN `direccion` varchar(100);"
                    Dim mycommand13 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand13
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With
                    Application.DoEvents()
                    Me.Refresh()

                    instr = "ALTER TABLE `BSO`.`empresa` ADD COLUMN `telefono` varchar(40);"
                    Dim mycommand16 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand16
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With
                    Application.DoEvents()
                    Me.Refresh()

                    instr = "ALTER TABLE `BSO`.`empresa` ADD COLUMN `file_name` varchar(64);"
                    Dim mycommand12 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand12
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With
                    Application.DoEvents()
                    Me.Refresh()

                    ' MEDIUMBLOB holds binary data of up to 16 MB, used here for a company file
                    ' next to its file_name.
                    instr = "ALTER TABLE `BSO`.`empresa` ADD COLUMN `file`MEDIUMBLOB NULL DEFAULT NULL;"
                    Dim mycommand19 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand19
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With
                    Application.DoEvents()
                    Me.Refresh()

                    ' Inserts one placeholder company row with "0" in the text fields and empty
                    ' file data, so the table holds exactly one row right after this step.
                    instr = "INSERT INTO BSO.empresa(empresa,nif,direccion,telefono,file_name,file) values( '0','0','0','0','','' )"
                    Dim mycommand22 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand22
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    ' Closed before UPDATE_CONFIGURACION; the next pass through ok closes it
                    ' again, which has no effect on a closed connection, and opens it anew.
                    DBCon.Close()

                    UPDATE_CONFIGURACION(versionbd, 4)
                    tvalor = "1.20"
                    GoTo ok
                Case "1.20"
                    ' This step reopens the connection itself even though ok just opened it.
                    If Not DBCon Is Nothing Then
                        DBCon.Close()
                    End If
                    DBCon.Open()
                    ' Unlike the other steps, an error here is swallowed: the first ALTER that
                    ' fails skips the rest, and the version still advances to 1.21, e.g. when
                    ' USUARIOS already has dni, none of the following columns are added.
                    Try
                        Dim instr As String

                        instr = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `dni` varchar(40);"
                        Dim mycommand10 As New MySql.Data.MySqlClient.MySqlCommand
                        With mycommand10
                            .CommandText = instr
                            .CommandType = CommandType.Text
                            .Connection = DBCon
                            .ExecuteNonQuery()
                        End With


                        instr = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `phone` varchar(40);"
                        Dim mycommand11 As New MySql.Data.MySqlClient.MySqlCommand
                        With mycommand11
                            .CommandText = instr
                            .CommandType = CommandType.Text
                            .Connection = DBCon
                            .ExecuteNonQuery()
                        End With

                        instr = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `info_extra` varchar(240);"
                        Dim mycommand14 As New MySql.Data.MySqlClient.MySqlCommand
                        With mycommand14
                            .CommandText = instr
                            .CommandType = CommandType.Text
                            .Connection = DBCon
                            .ExecuteNonQuery()
                        End With


                        instr = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `cargo` varchar(140);"
                        Dim mycommand13 As New MySql.Data.MySqlClient.MySqlCommand
                        With mycommand13
                            .CommandText = instr
                            .CommandType = CommandType.Text
                            .Connection = DBCon
                            .ExecuteNonQuery()
                        End With


                        instr = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `FECHAALTA` DATE;"
                        Dim mycommand16 As New MySql.Data.MySqlClient.MySqlCommand
                        With mycommand16
                            .CommandText = instr
                            .CommandType = CommandType.Text
                            .Connection = DBCon
                            .ExecuteNonQuery()
                        End With


                        instr = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `FECHABAJA` DATE;"
                        Dim mycommand12 As New MySql.Data.MySqlClient.MySqlCommand
                        With mycommand12
                            .CommandText = instr
                            .CommandType = CommandType.Text
                            .Connection = DBCon
                            .ExecuteNonQuery()
                        End With


                        instr = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `EMAIL` varchar(70);"
                        Dim mycommand19 As New MySql.Data.MySqlClient.MySqlCommand
                        With mycommand19
                            .CommandText = instr
                            .CommandType = CommandType.Text
                            .Connection = DBCon
                            .ExecuteNonQuery()
                        End With

                    Catch ex As Exception

                    End Try
                    DBCon.Close()

                    UPDATE_CONFIGURACION(versionbd, 4)
                    tvalor = "1.21"
                    GoTo ok
                Case "1.21"
                    If Not DBCon Is Nothing Then
                        DBCon.Close()
                    End If
                    DBCon.Open()
                    Dim instr As String

                    ' Departamento, Seccion and Horario are five-character codes stored on each
                    ' user row.
                    instr = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `Departamento` varchar(5);"
                    Dim mycommand10 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand10
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `Seccion` varchar(5);"
                    Dim mycommand11 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand11
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `Horario` varchar(5);"
                    Dim mycommand12 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand12
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With


                    DBCon.Close()

                    UPDATE_CONFIGURACION(versionbd, 4)
                    tvalor = "1.22"
                    GoTo ok
                Case "1.22"
                    If Not DBCon Is Nothing Then
                        DBCon.Close()
                    End If
                    DBCon.Open()
                    Dim instr As String

                    ' Adds pass and port columns to the terminal configuration table.
                    instr = "ALTER TABLE `BSO`.`CONFITERMINALES` ADD COLUMN `pass` varchar(40) NULL DEFAULT NULL;"
                    Dim mycommand10 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand10
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    instr = "ALTER TABLE `BSO`.`CONFITERMINALES` ADD COLUMN `port` varchar(40) NULL DEFAULT NULL;"
                    Dim mycommand11 As New MySql.Data.MySqlClient.MySqlCommand
                    With mycommand11
                        .CommandText = instr
                        .CommandType = CommandType.Text
                        .Connection = DBCon
                        .ExecuteNonQuery()
                    End With

                    DBCon.Close()

                    ' The last step sets no new tvalor and has no GoTo, so the Select ends here
                    ' and control reaches ok2.
                    UPDATE_CONFIGURACION(versionbd, 4)

            End Select


ok2:

            ' The connection is closed in every case, including the "0" and "1.1" jumps that reach
            ' ok2 with it still open.
            DBCon.Close()


            Select Case My.Settings.idioma
                Case "1"
                    dat.ListBox1.Items.Add("Base de Datos actualizada")
                Case "2"
                    dat.ListBox1.Items.Add("Database updated")
                Case Else
                    dat.ListBox1.Items.Add("Base de Datos actualizada")
            End Select

            ' The "updated" line is added below the earlier notice in the same dat window, which
            ' is shown again and gets Timer9 enabled once more.
            dat.Show()

            Timer9.Enabled = True

            ' After an upgrade the label shows versionbd, the version this build expects, not the
            ' one read from record 4.
            Select Case My.Settings.idioma
                Case "1"
                    checkbd.Text = "Base Datos versión " & versionbd
                Case "2"
                    checkbd.Text = "Data Base version " & versionbd
                Case Else
                    checkbd.Text = "Base Datos versión " & versionbd
            End Select

        Else
            ' When no upgrade is needed, lee_orden receives the label text just built, in the
            ' chosen language.
            Select Case My.Settings.idioma
                Case "1"
                    checkbd.Text = "Base Datos versión " & versionbd
                Case "2"
                    checkbd.Text = "Data Base version " & versionbd
                Case Else
                    checkbd.Text = "Base Datos versión " & versionbd
            End Select

            lee_orden(checkbd.Text)
        End If

        ' The about box shows bdnec, the version read before any upgrade, so after an upgrade it
        ' can differ from the text in checkbd.
        acercade.versiondb.Text = bdnec


        'preguntamos si no se existe peste dlg y entonces se la pedimos.

        recuperar_configuracion(10)
        ' Record 10 holds the administrator code; an empty value or "0" opens the codadminusu
        ' dialog modally before start-up goes on.
        codadmin.Text = tvalor
        If codadmin.Text = "" Or codadmin.Text = "0" Then
            codadminusu.ShowDialog()
        Else

        End If

        Try

        Catch ex As Exception

        End Try

        ' The iad status line names each phase as it runs, so a stall shows which phase it
        ' happened in.
        Select Case My.Settings.idioma
            Case "1"
                iad.Text = "I.A.D.: Revisando envio de Notificaciones ..."
            Case "2"
                iad.Text = "IAD: Reviewing sending notifications ..."
            Case Else
                iad.Text = "I.A.D.: Revisando envio de Notificaciones ..."
        End Select


        Try

            ' A notification that could not be sent earlier is resent with the stored text; any
            ' failure, for example with no connection, is swallowed so start-up goes on.
            If My.Settings.enviado_Email = False Then

                registro.enviar_Email("reenvio con conexion", My.Settings.email_pendiente)

            End If

        Catch ex As Exception

        End Try

        ' Runs after the upgrade above, which creates the empresa table for older schemas.
        showempresa()


        Select Case My.Settings.idioma
            Case "1"
                iad.Text = "I.A.D.: Conectando con servidor principal I.A.D. ( Inteligencia Artificial de Velnenix )..."
            Case "2"
                iad.Text = "IAD: IAD Connecting to primary server (Velnenix Artificial Intelligence) ..."
            Case Else
                iad.Text = "I.A.D.: Conectando con servidor principal I.A.D. ( Inteligencia Artificial de Velnenix )..."
        End Select

        ' With no stored identifier, existo_en_IAD is called to obtain one; otherwise the
        ' identifier is shown, the last connection is reported and only then are pending
        ' instructions fetched.
        If My.Settings.ID_IAE = "" Then
            My.Settings.ID_IAE = ""
            existo_en_IAD()
        Else

            la_ID_IAD.Text = My.Settings.ID_IAE
            Select Case My.Settings.idioma
                Case "1"
                    iad.Text = "I.A.D.: Conectado con servidor principal I.A.D. ( Inteligencia Artificial de Velnenix ), esperando instrucciones ..."
                Case "2"
                    iad.Text = "IAD: IAD Connected to master server (Velnenix Artificial Intelligence), awaiting instructions ..."
                Case Else
                    iad.Text = "I.A.D.: Conectado con servidor principal I.A.D. ( Inteligencia Artificial de Velnenix ), esperando instrucciones ..."
            End Select

            IAD_informa_ultima_conexion()
            IAD_recibe_intrucciones()

        End If


        ' The update check runs after the remote service calls and before the busy indicators are
        ' cleared.
        revisar_Actualizacion()

        ' postcarga is set only here in this handler, after every start-up step has returned, so
        ' other code can use it to tell that start-up has finished.
        postcarga = True

        ' Swaps the busy picture for the ready picture, stops Timer5 and replaces the iad status
        ' line with the iadok indicator.
        PictureBox12.Visible = False
        PictureBox11.Visible = True

        Timer5.Enabled = False

        iad.Visible = False
        iadok.Visible = True

        ' Under Mono a form that is hidden and shown again while a modal dialog is open (registro,
        ' Timer9) stays disabled after that dialog closes, so the window is enabled once start-up ends.
        Me.Enabled = True

    End Sub

End Class
