' Keeps this installation in step with a remote row in table iadbdc946111b3, reached through
' dbCon_ext, and shows the result on the form. existo_en_IAD finds the row by machine, serial and
' company and stores its id in My.Settings.ID_IAE. When no id results, insertar_ID_en_IAD inserts
' a row and calls existo_en_IAD again to read the new id back. IAD_recibe_intrucciones loads the
' command, message and assistance end date for that id into the shared fields comando_iad,
' mensaje_iad and fecha_fin_Asis, and IAD_Actua then uses those fields to set the status controls
' and act on the command. Each remote routine opens and closes dbCon_ext itself and returns
' quietly when Open fails, while the DBCon routines fill the empresa and parametros forms.
Imports MySql.Data.MySqlClient
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Reads the row for the stored id; an unset id is sent as an empty string, so the query
    ''' matches nothing. If Open or ExecuteReader fails, the routine returns before IAD_Actua, and
    ''' the form keeps whatever it showed before.
    ''' </summary>
    Sub IAD_recibe_intrucciones()
        ' Closing first lets the Open below succeed even when an earlier routine left the shared
        ' connection open.
        If dbCon_ext IsNot Nothing Then dbCon_ext.Close()
        Try
            dbCon_ext.Open()
        Catch
            Exit Sub
        End Try
        Dim st As String
        Dim dataReader As IDataReader
        Dim cmd As MySqlCommand
        cmd = New MySqlCommand
        cmd.Connection = dbCon_ext
        st = "select * from iadbdc946111b3 where id = @id;"
        cmd.CommandText = st
        cmd.Parameters.AddWithValue("@id", If(My.Settings.ID_IAE, ""))
        cmd.CommandType = CommandType.Text
        Try
            dataReader = cmd.ExecuteReader
        Catch
            Exit Sub
        End Try
        ' With several rows the last one's values win. If comando or mensaje cannot be read (for
        ' example a DBNull value), the routine exits at once, and neither the acknowledgement nor
        ' IAD_Actua runs.
        While dataReader.Read
            Try
                comando_iad = dataReader("comando")
                mensaje_iad = dataReader("mensaje")
            Catch ex As Exception
                Exit Sub
            End Try
            Try
                ' A null or unconvertible end date falls into the Catch, which writes the
                ' language's "undetermined" text. IAD_Actua tests for that exact text, so the
                ' strings here and there must stay identical.
                fecha_fin_Asis = dataReader("Fecha_hasta_asistencia")
                f_hasta_asis.Text = dataReader("Fecha_hasta_asistencia")
                My.Settings.fecha_hasta_Asistencia = fecha_fin_Asis
                ' The end date is also kept locally through insertar_Configuracion under the key
                ' f_h_a.dp, as well as in settings.
                insertar_Configuracion("f_h_a.dp", My.Settings.fecha_hasta_Asistencia, True)
            Catch ex As Exception
                Select Case My.Settings.idioma
                    Case "1"
                        f_hasta_asis.Text = "Sin determinar"
                    Case "2"
                        f_hasta_asis.Text = "Undefined"
                    Case Else
                        f_hasta_asis.Text = "Sin determinar"
                End Select
            End Try
        End While
        dataReader.Close()
        ' Only a command that differs from the last one recorded in ult_com_iad is acknowledged to
        ' the server. IAD_Actua runs either way, so an unchanged command 0 or 1 is acted on again
        ' on every call.
        If My.Settings.ult_com_iad = comando_iad Then

        Else
            iad.Text = "I.A.D.: Ejecutando Instrucciones ..."
            IAD_informa_comando_recibido()
        End If


        IAD_Actua()

        dataReader = Nothing
        dbCon_ext.Close()
    End Sub
    ''' <summary>
    ''' Copies versionDCP into ult_version_autorizada for this id, then into the setting and the
    ''' label. ExecuteNonQuery is outside any Try, so a failed update goes up to IAD_Actua, and the
    ''' setting is left unchanged.
    ''' </summary>
    Sub IAD_informa_ultima_version_permitida()

        If dbCon_ext IsNot Nothing Then dbCon_ext.Close()
        Try
            dbCon_ext.Open()
        Catch
            Exit Sub
        End Try
        Dim st As String
        Dim cmd As MySqlCommand
        cmd = New MySqlCommand
        cmd.Connection = dbCon_ext
        Dim m As String = Format(Now().Date, "yyyy/MM/dd")
        st = "update iadbdc946111b3 set ult_version_autorizada = @version where id = @id;"
        cmd.CommandText = st
        cmd.Parameters.AddWithValue("@version", If(Me.versionDCP, ""))
        cmd.Parameters.AddWithValue("@id", If(My.Settings.ID_IAE, ""))
        cmd.CommandType = CommandType.Text
        cmd.ExecuteNonQuery()
        My.Settings.ult_version_Autorizada = versionDCP
        ultima_version_Autorizada.Text = My.Settings.ult_version_Autorizada
        My.Settings.Save()
        dbCon_ext.Close()
    End Sub
    Sub IAD_Actua()
        ' With no stored authorised version, the label shows a fixed default instead of an empty
        ' string.
        If My.Settings.ult_version_Autorizada = "" Then ultima_version_Autorizada.Text = "3.16.01" Else ultima_version_Autorizada.Text = My.Settings.ult_version_Autorizada
        ' Language "2" uses English text and any other value uses Spanish; the logic is the same
        ' in every branch. The date test is strict. For example, an end date equal to today counts
        ' as expired, while tomorrow counts as active. Only the active path reports the version
        ' upward.
        Select Case My.Settings.idioma
            Case "1"
                If f_hasta_asis.Text <> "Sin determinar" Then
                    If fecha_fin_Asis > Now().Date Then
                        est_Asis.Text = "Activa"
                        comen_asis.Text = "Su sistema esta Actualizado y Operativo."
                        asis_si.Visible = True
                        asis_cuidado.Visible = False
                        asis_no.Visible = False
                        asis_nose.Visible = False
                        IAD_informa_ultima_version_permitida()
                    Else
                        est_Asis.Text = "Caducada / Inactiva"
                        comen_asis.Text = "No tiene contratada la Asistencia Tecnica Online ni las Actualizaciones. Por favor no Actualize su software."
                        asis_si.Visible = False
                        asis_cuidado.Visible = False
                        asis_no.Visible = True
                        asis_nose.Visible = False
                    End If
                Else
                    asis_si.Visible = False
                    asis_cuidado.Visible = False
                    asis_no.Visible = False
                    asis_nose.Visible = True
                End If
            Case "2"
                If f_hasta_asis.Text <> "Undefined" Then
                    If fecha_fin_Asis > Now().Date Then
                        est_Asis.Text = "Active"
                        comen_asis.Text = "Your system is up and operational."
                        asis_si.Visible = True
                        asis_cuidado.Visible = False
                        asis_no.Visible = False
                        asis_nose.Visible = False
                        IAD_informa_ultima_version_permitida()
                    Else
                        est_Asis.Text = "Expired / Inactive"
                        comen_asis.Text = "You have contracted technical assistance and Updates Online. Please Update your software does not."
                        asis_si.Visible = False
                        asis_cuidado.Visible = False
                        asis_no.Visible = True
                        asis_nose.Visible = False
                    End If
                Else
                    asis_si.Visible = False
                    asis_cuidado.Visible = False
                    asis_no.Visible = False
                    asis_nose.Visible = True
                End If
            Case Else
                If f_hasta_asis.Text <> "Sin determinar" Then
                    If fecha_fin_Asis > Now().Date Then
                        est_Asis.Text = "Activa"
                        comen_asis.Text = "Su sistema esta Actualizado y Operativo."
                        asis_si.Visible = True
                        asis_cuidado.Visible = False
                        asis_no.Visible = False
                        asis_nose.Visible = False
                        IAD_informa_ultima_version_permitida()
                    Else
                        est_Asis.Text = "Caducada / Inactiva"
                        comen_asis.Text = "No tiene contratada la Asistencia Tecnica Online ni las Actualizaciones. Por favor no Actualize su software."
                        asis_si.Visible = False
                        asis_cuidado.Visible = False
                        asis_no.Visible = True
                        asis_nose.Visible = False
                    End If
                Else
                    asis_si.Visible = False
                    asis_cuidado.Visible = False
                    asis_no.Visible = False
                    asis_nose.Visible = True
                End If
        End Select
        ' Command 0 drops the local registration and sends notices, and command 1 shows the remote
        ' message. Command 2, and any other value, does nothing and leaves ult_com_iad untouched.
        Select Case comando_iad
            Case 0
                ' Only a registered installation is put back into trial mode, with serial "0" and
                ' today's date as the trial start. The notices and the message box below run
                ' whether or not it was registered.
                If My.Settings.registrado = "1" Then
                    My.Settings.n_serie = "0"
                    My.Settings.registrado = "0"
                    My.Settings.prueba = "1"
                    My.Settings.f_prueba = Now().Date
                    My.Settings.Save()
                End If
                ' Each notice has its own empty Catch, so a failing log call or e-mail does not
                ' stop the other one or the message box.
                Try
                    gestion_de_error("Notificado-Licencia Anulada-" & Me.Label1.Text & "-" & inicio.REGISTRADOA.Text & "-" & inicio.nmaquina.Text & "-" & inicio.nserie.Text)
                Catch
                End Try
                Try
                    registro.enviar_Email("Notificado-Licencia Anulada-" & Me.Label1.Text & "-" & inicio.REGISTRADOA.Text & "-" & inicio.nmaquina.Text & "-" & inicio.nserie.Text, inicio.REGISTRADOA.Text & "-" & inicio.nmaquina.Text & "-" & inicio.nserie.Text)
                Catch
                End Try
                Select Case My.Settings.idioma
                    Case "1"
                        MsgBox("I.A.D. detecto una anomalia en este producto." & vbCrLf & "Su licencia fue temporalmente suspendida.." & vbCrLf & "Solo dispone de unos dias hasta el BLOQUEO TOTAL del equipo.", vbCritical, "I.A.D.")
                    Case "2"
                        MsgBox("IAD detected an anomaly in this product." & vbCrLf & "Your license was temporarily suspended .." & vbCrLf & "only has a few days to a total blockade of the team.", vbCritical, "IAD")
                    Case Else
                        MsgBox("I.A.D. detecto una anomalia en este producto." & vbCrLf & "Su licencia fue temporalmente suspendida.." & vbCrLf & "Solo dispone de unos dias hasta el BLOQUEO TOTAL del equipo.", vbCritical, "I.A.D.")
                End Select

                ' Saving the handled command lets IAD_recibe_intrucciones skip acknowledging it
                ' again while the server keeps sending the same value.
                My.Settings.ult_com_iad = comando_iad
                My.Settings.Save()
            Case 1
                msgIAD.Text = mensaje_iad
                msgIAD.Visible = True
                My.Settings.ult_com_iad = comando_iad
                My.Settings.Save()
            Case 2

        End Select
    End Sub
    ''' <summary>
    ''' Kills every process with exactly this name and ignores failures for each one, then closes
    ''' this form.
    ''' </summary>
    Sub salir()
        Try
            Dim Myprocess As Process
            For Each Myprocess In Process.GetProcessesByName("GarriNo OFF Face")
                Try : Myprocess.Kill() : Catch : End Try
            Next
        Catch ex As Exception
        End Try
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes comando_iad to ult_com_rec for this id. A null command is sent as an empty string,
    ''' and a failed update is raised to the caller.
    ''' </summary>
    Sub IAD_informa_comando_recibido()
        If dbCon_ext IsNot Nothing Then dbCon_ext.Close()
        Try
            dbCon_ext.Open()
        Catch
            Exit Sub
        End Try
        Dim st As String
        Dim cmd As MySqlCommand
        cmd = New MySqlCommand
        cmd.Connection = dbCon_ext
        st = "update iadbdc946111b3 set ult_com_rec = @comando where id = @id;"
        cmd.CommandText = st
        cmd.Parameters.AddWithValue("@comando", If(comando_iad, ""))
        cmd.Parameters.AddWithValue("@id", If(My.Settings.ID_IAE, ""))
        cmd.CommandType = CommandType.Text
        cmd.ExecuteNonQuery()
        dbCon_ext.Close()


    End Sub
    ''' <summary>
    ''' Stamps today's date, as a yyyy/MM/dd string, and the running version as the row's last
    ''' connection.
    ''' </summary>
    Sub IAD_informa_ultima_conexion()
        If dbCon_ext IsNot Nothing Then dbCon_ext.Close()
        Try
            dbCon_ext.Open()
        Catch
            Exit Sub
        End Try
        Dim st As String
        Dim cmd As MySqlCommand
        cmd = New MySqlCommand
        cmd.Connection = dbCon_ext
        Dim m As String = Format(Now().Date, "yyyy/MM/dd")
        st = "update iadbdc946111b3 set f_ult_cone = @fecha, version = @version where id = @id;"
        cmd.CommandText = st
        cmd.Parameters.AddWithValue("@fecha", m)
        cmd.Parameters.AddWithValue("@version", If(Me.versionDCP, ""))
        cmd.Parameters.AddWithValue("@id", If(My.Settings.ID_IAE, ""))
        cmd.CommandType = CommandType.Text
        cmd.ExecuteNonQuery()
        dbCon_ext.Close()


    End Sub
    ''' <summary>
    ''' The lookup uses the machine text from the registro form together with the stored serial and
    ''' company. Nulls become empty strings, which only match empty columns.
    ''' </summary>
    Sub existo_en_IAD()
        If dbCon_ext IsNot Nothing Then dbCon_ext.Close()
        Try
            dbCon_ext.Open()
        Catch
            Exit Sub
        End Try
        Dim st As String
        Dim dataReader As IDataReader
        Dim cmd As MySqlCommand
        cmd = New MySqlCommand
        cmd.Connection = dbCon_ext
        st = "select * from iadbdc946111b3 where (n_maquina = @n_maquina) and ( n_serie = @n_serie) and ( empresa = @empresa)"
        cmd.CommandText = st
        cmd.Parameters.AddWithValue("@n_maquina", If(registro.nmaquina.Text, ""))
        cmd.Parameters.AddWithValue("@n_serie", If(My.Settings.n_serie, ""))
        cmd.Parameters.AddWithValue("@empresa", If(My.Settings.empresa, ""))
        cmd.CommandType = CommandType.Text
        Try
            dataReader = cmd.ExecuteReader
        Catch
            Exit Sub
        End Try
        While dataReader.Read
            Try
                ' Every matching row overwrites ID_IAE, so the last match is the one kept, both in
                ' settings and under the ia.dp configuration key.
                My.Settings.ID_IAE = dataReader("id")
                My.Settings.Save()
                insertar_Configuracion("ia.dp", My.Settings.ID_IAE, True)
            Catch ex As Exception
            End Try
        End While
        dataReader.Close()
        dataReader = Nothing
        dbCon_ext.Close()
        ' No row ever clears ID_IAE, so a previously stored id survives a failed match. An insert
        ' happens only when no id has been obtained yet, including when the connection failed
        ' earlier.
        If My.Settings.ID_IAE = "" Then
            insertar_ID_en_IAD()
        Else
            la_ID_IAD.Text = My.Settings.ID_IAE
        End If

    End Sub
    ''' <summary>
    ''' Adds a row for this installation and then looks it up again to learn the id the database
    ''' assigned.
    ''' </summary>
    Sub insertar_ID_en_IAD()
        Dim FnaReg As String
        If dbCon_ext IsNot Nothing Then dbCon_ext.Close()
        Try
            dbCon_ext.Open()
        Catch
            Exit Sub
        End Try
        Dim st As String
        Dim cmd As MySqlCommand
        cmd = New MySqlCommand
        cmd.Connection = dbCon_ext
        Dim m As String = Format(Now().Date, "yyyy/MM/dd")
        ' Lower bound for the assistance end date. An empty setting is raised to it, and a stored
        ' date earlier than it is replaced with today.
        Dim fech_Forma_MySql As Date = "01/01/2009"
        Try
            ' Each comparison sits in its own Try, so a setting that cannot convert to a date is
            ' left as it is here. For example, an empty setting becomes 1 January 2009, which is
            ' not earlier than the bound, so it is kept and sent as fecha_hasta.
            If My.Settings.fecha_hasta_Asistencia = "" Then My.Settings.fecha_hasta_Asistencia = fech_Forma_MySql
        Catch
        End Try
        Try
            If My.Settings.fecha_hasta_Asistencia < fech_Forma_MySql Then My.Settings.fecha_hasta_Asistencia = m
        Catch ex As Exception
        End Try
        ' The setting is converted back to a Date and reformatted, so the insert receives a
        ' yyyy/MM/dd string whatever form the setting had.
        fech_Forma_MySql = My.Settings.fecha_hasta_Asistencia
        FnaReg = Format(fech_Forma_MySql, "yyyy/MM/dd")
        ' Software is fixed in the SQL, and @hoy fills both the first and the last connection
        ' date. The row stores My.Settings.maquina, while existo_en_IAD matches on
        ' registro.nmaquina.Text, so the follow-up lookup finds this row only when those two
        ' agree.
        st = "INSERT INTO iadbdc946111b3 (version,Software,n_maquina,n_serie,empresa,f_1_conec,fecha_hasta_Asistencia,ult_version_autorizada,f_ult_cone) values(@version,'BSOF',@maquina,@n_serie,@empresa,@hoy,@fecha_hasta,@ult_version,@hoy)"
        cmd.CommandText = st
        cmd.Parameters.AddWithValue("@version", If(versionDCP, ""))
        cmd.Parameters.AddWithValue("@maquina", If(My.Settings.maquina, ""))
        cmd.Parameters.AddWithValue("@n_serie", If(My.Settings.n_serie, ""))
        cmd.Parameters.AddWithValue("@empresa", If(My.Settings.empresa, ""))
        cmd.Parameters.AddWithValue("@hoy", m)
        cmd.Parameters.AddWithValue("@fecha_hasta", FnaReg)
        cmd.Parameters.AddWithValue("@ult_version", If(My.Settings.ult_version_Autorizada, ""))
        cmd.CommandType = CommandType.Text
        cmd.ExecuteNonQuery()
        dbCon_ext.Close()
        ' Repeats the lookup so ID_IAE picks up the new row's id and the id label is filled.
        existo_en_IAD()
    End Sub
    ''' <summary>
    ''' All rows are read and the last one's fields stay on the empresa form. A row with an
    ''' unreadable field is skipped from that field onward.
    ''' </summary>
    Sub showempresa() ' muestra los datos de la empresa guardados en la tabla empresa
        If DBCon IsNot Nothing Then DBCon.Close()
        DBCon.Open()
        Dim dataReader As IDataReader
        Dim cmd As MySqlCommand
        cmd = New MySqlCommand
        cmd.Connection = DBCon
        cmd.CommandText = "SELECT * FROM empresa"
        Try
            dataReader = cmd.ExecuteReader
        Catch ex As Exception
            ADD_aVISO("Error - " & ex.ToString)
            Exit Sub
        End Try
        While dataReader.Read
            Try
                empresa.nempresa.Text = dataReader("empresa")
                empresa.nif.Text = dataReader("nif")
                empresa.direccion.Text = dataReader("direccion")
                empresa.telefono.Text = dataReader("telefono")
            Catch ex As Exception

            End Try
        End While
        dataReader.Close()
        dataReader = Nothing
        DBCon.Close()
    End Sub
    ''' <summary>
    ''' recuperar_configuracion leaves each entry's value in tvalor, so every read must come
    ''' straight before its use. Val turns the text into an index, and empty text gives 0, the
    ''' placeholder. llenarterminales must fill the combos first, or an index beyond the list
    ''' throws.
    ''' </summary>
    Sub carparam()
        With parametros
            recuperar_configuracion(5)
            .TextBox1.Text = tvalor
            recuperar_configuracion(6)
            .ComboBox9.SelectedIndex = Val(tvalor)
            recuperar_configuracion(7)
            .ComboBox10.SelectedIndex = Val(tvalor)
            recuperar_configuracion(8)
            .ComboBox11.SelectedIndex = Val(tvalor)
            recuperar_configuracion(9)
            .ComboBox12.SelectedIndex = Val(tvalor)
            recuperar_configuracion(12)
            .ComboBox1.SelectedIndex = Val(tvalor)
            recuperar_configuracion(13)
            .ComboBox2.SelectedIndex = Val(tvalor)
            recuperar_configuracion(14)
            .ComboBox3.SelectedIndex = Val(tvalor)
            recuperar_configuracion(15)
            .ComboBox4.SelectedIndex = Val(tvalor)
            recuperar_configuracion(16)
            .ComboBox5.SelectedIndex = Val(tvalor)
            recuperar_configuracion(17)
            .ComboBox6.SelectedIndex = Val(tvalor)
            recuperar_configuracion(18)
            .ComboBox7.SelectedIndex = Val(tvalor)
            recuperar_configuracion(19)
            .ComboBox8.SelectedIndex = Val(tvalor)
            recuperar_configuracion(23)
            .TextBox2.Text = tvalor
            recuperar_configuracion(24)
            .TextBox3.Text = tvalor
            recuperar_configuracion(25)
            .TextBox4.Text = tvalor
        End With
    End Sub
    ''' <summary>
    ''' Fills parametros.ComboBox1-ComboBox12 with a placeholder and then every terminal, so the
    ''' indexes carparam selects exist.
    ''' </summary>
    Public Sub llenarterminales()
        ' Index 0 is always the placeholder, so terminals start at index 1 in id order, shown as
        ' "id - descripcion".
        Dim terminales As New List(Of String)
        Select Case My.Settings.idioma
            Case "1"
                terminales.Add("Ninguno")
            Case "2"
                terminales.Add("None")
            Case Else
                terminales.Add("Ninguno")
        End Select
        If DBCon IsNot Nothing Then DBCon.Close()
        DBCon.Open()
        Dim cmd As New MySqlCommand("SELECT * FROM confiterminales ORDER BY id", DBCon)
        Dim reader As IDataReader
        Try
            reader = cmd.ExecuteReader
            While reader.Read
                terminales.Add(reader("id") & " - " & reader("descripcion"))
            End While
            reader.Close()
        Catch ex As Exception
            ADD_aVISO("Error - " & ex.ToString)
        End Try
        DBCon.Close()
        With parametros
            ' All twelve combos get the same list and are reset to the placeholder, which discards
            ' any earlier selection. carparam has to run after this to restore saved choices.
            For Each combo As ComboBox In New ComboBox() {.ComboBox1, .ComboBox2, .ComboBox3, .ComboBox4, .ComboBox5, .ComboBox6, .ComboBox7, .ComboBox8, .ComboBox9, .ComboBox10, .ComboBox11, .ComboBox12}
                combo.Items.Clear()
                combo.Items.AddRange(terminales.ToArray())
                combo.SelectedIndex = 0
            Next
        End With
    End Sub


#Region "Form Designer"

#End Region

End Class
