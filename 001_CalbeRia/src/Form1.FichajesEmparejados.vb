' Builds a report of paired clock-in and clock-out punches in the MySQL table temporal, then shows
' summary totals on the fichemp form. The table is dropped and recreated, and punches are read
' from fichajes in date and time order. Each exit row is paired with the latest entry and written
' as a detail row. After each employee, a totals row stores the hours worked next to the expected
' hours typed in n_hora. The fichemp selections choose one employee, a department, a department
' and section, or all users. Running totals of hours, retraso and anticipo end in three labels.
Imports MySql.Data.MySqlClient

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every input from the fichemp form: the departamento, seccion and usuariosempa
    ''' selections, the fechalistadosemp1 and fechalistadosemp2 texts as the date range, and n_hora
    ''' as the expected hours. Results build up in locals declared below. horas_tiempo,
    ''' minutos_tiempo and segundos_tiempo are assigned later without a local declaration, so they
    ''' live outside this method.
    ''' </summary>
    Sub creartablatempfichajesemparaejados()
        Dim tipo_fichaje As String
        Dim coddepartamento As String
        ' Holds sTiempo(hora_salida, hora) when a forward calculation throws; only its hour,
        ' minute and second are used, each subtracted from a 24-hour start.
        Dim tiempo_inverso As DateTime
        Dim y As Integer
        ' Starts as today's date as yyyy/MM/dd text. It is overwritten with each punch row's fecha
        ' before any insert reads it, so the initial value reaches no row once a punch has been
        ' read.
        Dim fecha As String = Format(Now.Date, "yyyy/MM/dd")
        Dim hora As DateTime
        Dim nombre_usuario As String
        Dim z As String
        ' Every DROP, CREATE, ALTER and INSERT below joins this name into its SQL text, so
        ' changing it renames the report table throughout the method. It is not sent as a command
        ' parameter, since a table name cannot be.
        Dim tabla As String = "temporal"
        Dim cmdborrar As MySqlCommand
        Dim hora_salida As DateTime
        Dim anticipo As DateTime
        Dim usuario As String
        Dim retraso As DateTime
        Dim v As Integer
        Dim u As String
        Dim w As String
        Dim x As Integer
        Dim codseccion As String
        ' Declared without a value, total_retraso and total_anticipo start at the minimum date,
        ' midnight of day 1, and act as duration counters. Each added hour, minute and second
        ' moves them forward, and the final labels read them back through Day, Hour, Minute and
        ' Second. Nothing resets them, so in the list branches they run over every employee
        ' processed.
        Dim total_retraso As DateTime
        Dim total_anticipo As DateTime
        ' shoras is the hours worked in the same day-based form: each day past day 1 stands for 24
        ' finished hours when it is formatted.
        Dim shoras As DateTime
        ' tshoras is the grand total for the list branches. It gains each employee's shoras as a
        ' TimeSpan and is copied back into shoras after the employee loop, so the final label
        ' covers all of them.
        Dim tshoras As DateTime
        Dim horas_par As DateTime
        Dim extras As DateTime
        Dim tiempo_trabajado As DateTime
        Dim id_usuario As String
        Dim fechaa As String
        Dim fdia As String
        Dim fficha_f_entrada As DateTime
        Dim fficha_f_salida As DateTime
        Dim f_p_iniciodejornada As DateTime
        Dim lm_fecha_hora_salida As DateTime
        ' chora, cdia, cminuto and csegundo are the parts parsed from n_hora. As method locals
        ' they keep their last values from one totals row to the next and are 0 before the first
        ' one.
        Dim chora As Integer
        Dim cdia As Integer
        Dim cminuto As Integer
        Dim csegundo As Integer
        ' idioma "2" shows the English status text, while "1" and any other value show the Spanish
        ' one. The same three-way choice on My.Settings.idioma is repeated for the CREATE TABLE,
        ' the punch types of the single-employee branch and the final labels.
        Dim idioma = My.Settings.idioma
        Select Case idioma
            Case "1"
                ToolStripStatusLabel3.Text = "Procesando..."
            Case "2"
                ToolStripStatusLabel3.Text = "Processing ..."
            Case Else
                ToolStripStatusLabel3.Text = "Procesando..."

        End Select
        ' Dropping first makes each run start from a fresh table. When temporal does not exist
        ' yet, the DROP throws and the empty Catch swallows that, as it does any failure to open
        ' DBCon here.
        Try
            If Not DBCon Is Nothing Then
                ' MySqlConnection.Open throws on a connection that is already open, so it is
                ' closed first. Close on a closed connection does nothing.
                DBCon.Close()
            End If
            DBCon.Open()
            cmdborrar = New MySqlCommand
            ' The table name is joined into the text because identifiers cannot be passed as
            ' parameters. The DROP runs with no schema name, while the CREATE below names `BSO`
            ' explicitly.
            cmdborrar.CommandText = ("drop table " & tabla)
            cmdborrar.CommandType = CommandType.Text
            cmdborrar.Connection = DBCon
            cmdborrar.ExecuteNonQuery()
        Catch : End Try


        ' The department code is the text before the first space of the selected item, so "12
        ' Ventas" gives "12". An item with no space leaves coddepartamento unset. SelectedItem is
        ' read here outside any Try, so a department item must be selected even for a
        ' single-employee or all-employee report.
        For y = 1 To Len(fichemp.departamento.SelectedItem.ToString)
            z = Mid(fichemp.departamento.SelectedItem.ToString, y, 1)
            If z = " " Then
                coddepartamento = Mid(fichemp.departamento.SelectedItem.ToString, 1, y - 1)


                Exit For
            End If
        Next


        ' The section code is cut the same way. The Try makes the section optional: when reading the
        ' item throws, for instance with nothing selected, codseccion falls back to "0", the Integer
        ' 0 stored in a String.
        Try

            For x = 1 To Len(fichemp.seccion.SelectedItem.ToString)
                w = Mid(fichemp.seccion.SelectedItem.ToString, x, 1)
                If w = " " Then
                    ' The section code is cut the same way as the department code, from the start
                    ' of the item up to but not including the first space.
                    codseccion = Mid(fichemp.seccion.SelectedItem.ToString, 1, x - 1)
                    Exit For
                End If
            Next

        Catch : codseccion = 0 : End Try

        ' From here on, opening DBCon and creating the table run outside any Try. A failure then
        ' propagates to the caller before any report row is written.
        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If
        ' Opened fresh for the CREATE and the nine ALTER statements, which run one after another
        ' on this connection.
        DBCon.Open()
        idioma = My.Settings.idioma
        Select Case idioma
            Case "1"
                ' The table is created with only the auto-increment id, and the nine report
                ' columns are then added one ALTER at a time. The id keeps insertion order, so
                ' each employee's detail rows sit before that employee's totals row. If temporal
                ' still exists because the DROP failed, this CREATE throws and nothing below runs.
                Dim sql As String = "CREATE TABLE `BSO`.`" & tabla & "` ( " & _
               " `id` int(11) NULL AUTO_INCREMENT, " & _
               " PRIMARY KEY (`id`)) ENGINE=InnoDB;"
                Dim insCmd1 As MySqlCommand = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                ' Every report column is a nullable varchar. Times, dates and totals are therefore
                ' stored as text, and a detail row leaves the three totals columns NULL.
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `codusuario` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                ' usuario holds the punch name on detail rows and, on totals rows, the label text
                ' followed by the name; at varchar(140) it is the widest column.
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `usuario` varchar(140) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `fecha` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `Entrada` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `Salida` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `Horas_Trabajadas` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `Total_Horas_Trabajadas` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                ' MySQL column names are not case-sensitive, so this is the column that the totals
                ' insert names horas_laborables.
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `Horas_LaborabLes` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `Horas_Extra` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                ' Case "1" and Case Else close DBCon here, and Case "2" does not. The Close after
                ' End Select leaves the connection closed in every case.
                DBCon.Close()

            ' The same columns as Case "1": every insert below names them, whatever the language.
            Case "2"
                Dim sql As String = "CREATE TABLE `BSO`.`" & tabla & "` ( " & _
               " `id` int(11) NULL AUTO_INCREMENT, " & _
               " PRIMARY KEY (`id`)) ENGINE=InnoDB;"
                ' The English case runs the same CREATE and ALTER sequence. Its only difference is
                ' that it leaves DBCon open until the Close after End Select.
                Dim insCmd1 As MySqlCommand = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `codusuario` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `usuario` varchar(140) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `fecha` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `Entrada` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `Salida` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `Horas_Trabajadas` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `Total_Horas_Trabajadas` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `Horas_LaborabLes` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `Horas_Extra` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
            ' Identical to Case "1".
            Case Else
                Dim sql As String = "CREATE TABLE `BSO`.`" & tabla & "` ( " & _
               " `id` int(11) NULL AUTO_INCREMENT, " & _
               " PRIMARY KEY (`id`)) ENGINE=InnoDB;"
                Dim insCmd1 As MySqlCommand = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `codusuario` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `usuario` varchar(140) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `fecha` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `Entrada` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `Salida` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `Horas_Trabajadas` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `Total_Horas_Trabajadas` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `Horas_LaborabLes` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                sql = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `Horas_Extra` varchar(40) NULL DEFAULT NULL;"

                insCmd1 = New MySqlCommand()
                insCmd1.CommandText = sql
                insCmd1.CommandType = CommandType.Text
                insCmd1.Connection = DBCon
                insCmd1.ExecuteNonQuery()
                DBCon.Close()
        End Select


        ' DBCon is closed whichever language case ran, so each report branch below can reopen it
        ' from a known state.
        DBCon.Close()
        With fichemp
            ' A usuariosempa index other than 0 reports that one employee. Otherwise, a department
            ' without a section lists the department's employees, and a department with a section
            ' lists those in both. Everything else lists every user, including a section chosen
            ' without a department. SelectedIndex 0 in each list is thus the no-filter choice.
            If .usuariosempa.SelectedIndex <> 0 Then

                ' The employee code is the text before the first space, so an item "15 xyz" gives
                ' "15". That code is matched against fichajes.codusuario and written to every row
                ' of this branch.
                For v = 1 To Len(.usuariosempa.SelectedItem.ToString)
                    u = Mid(.usuariosempa.SelectedItem.ToString, v, 1)
                    If u = " " Then
                        usuario = Mid(.usuariosempa.SelectedItem.ToString, 1, v - 1)


                        Exit For
                    End If
                Next
                If Not DBCon Is Nothing Then
                    DBCon.Close()
                End If
                ' DBCon carries the punch reader for this whole branch. The inserts therefore have
                ' to go through DBCon2.
                DBCon.Open()


                Dim selecUsers As MySqlCommand
                selecUsers = New MySqlCommand
                selecUsers.Connection = DBCon
                ' Punches come back ordered by date and then time. The pairing below depends on
                ' that order: each exit is matched with the last entry read before it, so an entry
                ' must come before its exit in the result.
                selecUsers.CommandText = "SELECT * FROM fichajes where (codusuario = @codusuario) and (fecha between @fecha1 And @fecha2)  order by Fecha ASC, Hora ASC"
                selecUsers.Parameters.AddWithValue("@codusuario", usuario)
                ' Both bounds are the raw text of the two date boxes, passed as string parameters.
                ' BETWEEN includes both end values, and the comparison with fecha is done by MySQL
                ' on whatever the user typed.
                selecUsers.Parameters.AddWithValue("@fecha1", .fechalistadosemp1.Text)
                selecUsers.Parameters.AddWithValue("@fecha2", .fechalistadosemp2.Text)
                selecUsers.CommandType = CommandType.Text

                Dim reader As IDataReader
                Try
                    ' If the query fails, the error text goes to ADD_aVISO and the method returns.
                    ' temporal is then left created but empty, the status text still says
                    ' processing, and DBCon stays open.
                    reader = selecUsers.ExecuteReader()
                Catch axcp As Exception
                    ADD_aVISO("Error - " & axcp.ToString())
                    Return
                End Try
                While reader.Read()
                    nombre_usuario = reader("usuaRIO")
                    ' ES is the punch type. Below, it is compared as exact text with the entry
                    ' marker of the current language.
                    tipo_fichaje = reader("ES")
                    fecha = reader("fecha")


                    ' retraso and anticipo are optional per row. When a read throws, for instance on
                    ' a DBNull that cannot become a Date, retraso or anticipo counts as zero for
                    ' that row.
                    Try


                        retraso = reader("retraso")
                    Catch : retraso = Nothing : End Try
                    Try
                        anticipo = reader("anticipo")
                    Catch : anticipo = Nothing : End Try


                    ' In this branch the entry marker depends on the language setting: "Entrada"
                    ' under "1" and any other value, "Input" under "2". A row whose ES does not
                    ' match the marker takes the exit path. The setting is read again for every
                    ' row.
                    idioma = My.Settings.idioma
                    Select Case idioma
                        Case "1"

                            If tipo_fichaje = "Entrada" Then
                                ' Only the entry's time is kept, and it stays in hora until the
                                ' next entry. Two exits in a row are therefore both paired with
                                ' the same entry, and an entry with no later exit adds no row.
                                hora = reader("hora")

                                ' Only the hour, minute and second of retraso are added, so
                                ' total_retraso grows as a running duration from 0001-01-01
                                ' 00:00:00. A total of 25 hours reads as day 2, 01:00:00.
                                total_retraso = total_retraso.AddHours(retraso.Hour)
                                total_retraso = total_retraso.AddMinutes(retraso.Minute)
                                total_retraso = total_retraso.AddSeconds(retraso.Second)

                                ' anticipo accumulates the same way as retraso. Both are added on
                                ' entry rows and again on exit rows, so each punch contributes its
                                ' own values.
                                total_anticipo = total_anticipo.AddHours(anticipo.Hour)
                                total_anticipo = total_anticipo.AddMinutes(anticipo.Minute)
                                total_anticipo = total_anticipo.AddSeconds(anticipo.Second)
                            Else
                                ' An exit completes a pair with the latest hora. Unlike the list
                                ' branches, this branch hands sTiempo bare times rather than
                                ' date-and-time stamps.
                                hora_salida = reader("hora")


                                ' When sTiempo(hora, hora_salida) throws, the fallback takes 24
                                ' hours minus sTiempo(hora_salida, hora). For example, if
                                ' sTiempo(hora_salida, hora) gives 16:00:00, horas_par goes from
                                ' 0001-01-02 00:00:00 down to 0001-01-01 08:00:00, which is an
                                ' 8-hour span.
                                Try
                                    horas_par = sTiempo(hora, hora_salida)
                                Catch : horas_par = "00:00:00"

                                    tiempo_inverso = sTiempo(hora_salida, hora)
                                    horas_par = horas_par.AddHours(24)
                                    horas_par = horas_par.AddHours(-tiempo_inverso.Hour)
                                    horas_par = horas_par.AddMinutes(-tiempo_inverso.Minute)
                                    horas_par = horas_par.AddSeconds(-tiempo_inverso.Second)
                                End Try
                                ' Only the time-of-day part of horas_par is summed, so any whole days
                                ' it holds are dropped.
                                shoras = shoras.AddHours(horas_par.Hour)
                                shoras = shoras.AddMinutes(horas_par.Minute)
                                shoras = shoras.AddSeconds(horas_par.Second)
                                ' The exit row's own retraso and anticipo are added here, just as
                                ' the entry path added the entry's.
                                total_retraso = total_retraso.AddHours(retraso.Hour)
                                total_retraso = total_retraso.AddMinutes(retraso.Minute)
                                total_retraso = total_retraso.AddSeconds(retraso.Second)
                                total_anticipo = total_anticipo.AddHours(anticipo.Hour)
                                total_anticipo = total_anticipo.AddMinutes(anticipo.Minute)
                                total_anticipo = total_anticipo.AddSeconds(anticipo.Second)

                                ' DBCon still has the punch reader open, and a MySQL connection
                                ' serves only one open reader at a time, so the insert runs on
                                ' DBCon2. It is closed and reopened around every detail row.
                                If DBCon2 IsNot Nothing Then
                                    DBCon2.Close()
                                End If
                                DBCon2.Open()

                                '' Insertar los campos 
                                Dim insC2 As MySqlCommand = New MySqlCommand
                                ' Only the six detail columns are set, so the totals columns stay
                                ' NULL. The table name has no schema, so it reaches the temporal
                                ' created in `BSO` only while DBCon2's default database is BSO.
                                insC2.CommandText = "INSERT INTO " & tabla & " (codusuario,usuario,fecha,entrada,salida, horas_trabajadas) values(@codusuario,@usuario,@fecha,@entrada,@salida,@horas)"
                                insC2.Parameters.AddWithValue("@codusuario", usuario)
                                insC2.Parameters.AddWithValue("@usuario", nombre_usuario)
                                insC2.Parameters.AddWithValue("@fecha", fecha)
                                ' CStr converts the Date values with the current culture's
                                ' settings, so the stored text of entrada, salida and horas
                                ' follows the machine's regional format.
                                insC2.Parameters.AddWithValue("@entrada", CStr(hora))
                                insC2.Parameters.AddWithValue("@salida", CStr(hora_salida))
                                insC2.Parameters.AddWithValue("@horas", CStr(horas_par))
                                insC2.CommandType = CommandType.Text
                                insC2.Connection = DBCon2
                                insC2.ExecuteNonQuery()
                                DBCon2.Close()
                            End If
                        Case "2"

                            ' Under idioma "2" the entry marker is "Input". This case otherwise
                            ' matches Case "1" line for line, including the 24-hour fallback.
                            If tipo_fichaje = "Input" Then
                                hora = reader("hora")

                                total_retraso = total_retraso.AddHours(retraso.Hour)
                                total_retraso = total_retraso.AddMinutes(retraso.Minute)
                                total_retraso = total_retraso.AddSeconds(retraso.Second)

                                total_anticipo = total_anticipo.AddHours(anticipo.Hour)
                                total_anticipo = total_anticipo.AddMinutes(anticipo.Minute)
                                total_anticipo = total_anticipo.AddSeconds(anticipo.Second)
                            Else
                                hora_salida = reader("hora")


                                Try
                                    ' As in Case "1", bare times are passed and a failure switches
                                    ' to the complement of sTiempo(hora_salida, hora).
                                    horas_par = sTiempo(hora, hora_salida)
                                Catch : horas_par = "00:00:00"

                                    tiempo_inverso = sTiempo(hora_salida, hora)
                                    horas_par = horas_par.AddHours(24)
                                    horas_par = horas_par.AddHours(-tiempo_inverso.Hour)
                                    horas_par = horas_par.AddMinutes(-tiempo_inverso.Minute)
                                    horas_par = horas_par.AddSeconds(-tiempo_inverso.Second)
                                End Try
                                shoras = shoras.AddHours(horas_par.Hour)
                                shoras = shoras.AddMinutes(horas_par.Minute)
                                shoras = shoras.AddSeconds(horas_par.Second)
                                total_retraso = total_retraso.AddHours(retraso.Hour)
                                total_retraso = total_retraso.AddMinutes(retraso.Minute)
                                total_retraso = total_retraso.AddSeconds(retraso.Second)
                                total_anticipo = total_anticipo.AddHours(anticipo.Hour)
                                total_anticipo = total_anticipo.AddMinutes(anticipo.Minute)
                                total_anticipo = total_anticipo.AddSeconds(anticipo.Second)

                                If DBCon2 IsNot Nothing Then
                                    DBCon2.Close()
                                End If
                                DBCon2.Open()

                                '' Insertar los campos 
                                Dim insC2 As MySqlCommand = New MySqlCommand
                                insC2.CommandText = "INSERT INTO " & tabla & " (codusuario,usuario,fecha,entrada,salida, horas_trabajadas) values(@codusuario,@usuario,@fecha,@entrada,@salida,@horas)"
                                insC2.Parameters.AddWithValue("@codusuario", usuario)
                                insC2.Parameters.AddWithValue("@usuario", nombre_usuario)
                                insC2.Parameters.AddWithValue("@fecha", fecha)
                                insC2.Parameters.AddWithValue("@entrada", CStr(hora))
                                insC2.Parameters.AddWithValue("@salida", CStr(hora_salida))
                                insC2.Parameters.AddWithValue("@horas", CStr(horas_par))
                                insC2.CommandType = CommandType.Text
                                insC2.Connection = DBCon2
                                insC2.ExecuteNonQuery()
                                DBCon2.Close()

                            End If
                        Case Else
                            ' Case Else uses the Spanish marker "Entrada" and repeats Case "1"
                            ' exactly.
                            If tipo_fichaje = "Entrada" Then
                                hora = reader("hora")

                                total_retraso = total_retraso.AddHours(retraso.Hour)
                                total_retraso = total_retraso.AddMinutes(retraso.Minute)
                                total_retraso = total_retraso.AddSeconds(retraso.Second)

                                total_anticipo = total_anticipo.AddHours(anticipo.Hour)
                                total_anticipo = total_anticipo.AddMinutes(anticipo.Minute)
                                total_anticipo = total_anticipo.AddSeconds(anticipo.Second)
                            Else
                                hora_salida = reader("hora")


                                Try
                                    ' The same pair calculation and fallback as Case "1".
                                    horas_par = sTiempo(hora, hora_salida)
                                Catch : horas_par = "00:00:00"

                                    tiempo_inverso = sTiempo(hora_salida, hora)
                                    horas_par = horas_par.AddHours(24)
                                    horas_par = horas_par.AddHours(-tiempo_inverso.Hour)
                                    horas_par = horas_par.AddMinutes(-tiempo_inverso.Minute)
                                    horas_par = horas_par.AddSeconds(-tiempo_inverso.Second)
                                End Try
                                shoras = shoras.AddHours(horas_par.Hour)
                                shoras = shoras.AddMinutes(horas_par.Minute)
                                shoras = shoras.AddSeconds(horas_par.Second)
                                total_retraso = total_retraso.AddHours(retraso.Hour)
                                total_retraso = total_retraso.AddMinutes(retraso.Minute)
                                total_retraso = total_retraso.AddSeconds(retraso.Second)
                                total_anticipo = total_anticipo.AddHours(anticipo.Hour)
                                total_anticipo = total_anticipo.AddMinutes(anticipo.Minute)
                                total_anticipo = total_anticipo.AddSeconds(anticipo.Second)

                                If DBCon2 IsNot Nothing Then
                                    DBCon2.Close()
                                End If
                                DBCon2.Open()

                                '' Insertar los campos 
                                Dim insC2 As MySqlCommand = New MySqlCommand
                                insC2.CommandText = "INSERT INTO " & tabla & " (codusuario,usuario,fecha,entrada,salida, horas_trabajadas) values(@codusuario,@usuario,@fecha,@entrada,@salida,@horas)"
                                insC2.Parameters.AddWithValue("@codusuario", usuario)
                                insC2.Parameters.AddWithValue("@usuario", nombre_usuario)
                                insC2.Parameters.AddWithValue("@fecha", fecha)
                                insC2.Parameters.AddWithValue("@entrada", CStr(hora))
                                insC2.Parameters.AddWithValue("@salida", CStr(hora_salida))
                                insC2.Parameters.AddWithValue("@horas", CStr(horas_par))
                                insC2.CommandType = CommandType.Text
                                insC2.Connection = DBCon2
                                insC2.ExecuteNonQuery()
                                DBCon2.Close()



                            End If
                    End Select

                End While
                ' The reader is dropped and DBCon closed once every punch has been read. From here
                ' this branch only uses DBCon2.
                reader = Nothing
                DBCon.Close()


                ' These four strings build the employee's total as hours:minutes:seconds text.
                ' Each is a String that receives Integer results by implicit conversion, and Len
                ' then measures the digits for zero padding.
                Dim ControlDeHorasL_Y_E_t As String = "0"
                Dim ControlDeHorasL_Y_E As String = "0"
                Dim ControlDeHorasL_Y_E_D As String = "0"
                Dim ControlDeHorasL_Y_E_sub As String = "0"

                ' shoras starts at day 1, so every day beyond it counts as 24 finished hours.
                ' Example: 27 h 5 min 9 s is stored as day 2, 03:05:09. Day - 1 = 1 gives 24, plus
                ' Hour 3 gives 27, and the text becomes "27:05:09".
                If shoras.Day > 1 Then


                    ControlDeHorasL_Y_E_t = 24 * (shoras.Day - 1)

                End If
                ' Int turns the string back into a number before Hour is added. A single digit
                ' such as 7 is padded to "07", and a three-digit total keeps all its digits.
                ControlDeHorasL_Y_E_t = Int(ControlDeHorasL_Y_E_t) + shoras.Hour
                If Len(ControlDeHorasL_Y_E_t) = 1 Then
                    ControlDeHorasL_Y_E_t = "0" & ControlDeHorasL_Y_E_t
                End If
                ' Minutes and seconds are each padded to two digits the same way, so 5 minutes is
                ' written as "05".
                ControlDeHorasL_Y_E = shoras.Minute
                If Len(ControlDeHorasL_Y_E) = 1 Then
                    ControlDeHorasL_Y_E = "0" & ControlDeHorasL_Y_E
                End If
                ControlDeHorasL_Y_E_D = shoras.Second
                If Len(ControlDeHorasL_Y_E_D) = 1 Then
                    ControlDeHorasL_Y_E_D = "0" & ControlDeHorasL_Y_E_D
                End If
                ControlDeHorasL_Y_E_sub = ControlDeHorasL_Y_E_t & ":" & ControlDeHorasL_Y_E & ":" & ControlDeHorasL_Y_E_D

                ' The extra-hours text starts as "0". It keeps that value if sTiempo throws below.
                Dim ControlDeHorasL_Y_E_e As String = "0"

                ' conhoras is built from n_hora in the same day-based form as shoras, starting
                ' from the minimum date, so the expected and worked hours reach sTiempo in
                ' matching form.
                Dim conhoras As Date = Nothing
                ' The spaces are removed in the text box itself. The cleaned value is what stays
                ' on screen and what is stored as horas_laborables.
                .n_hora.Text = Replace(.n_hora.Text, " ", "")
                ' The length sets the width of the hour field: 8 characters means HH:MM:SS, 9
                ' means HHH:MM:SS and 10 means HHHH:MM:SS. With any other length, including an
                ' empty box, nothing is parsed. chora, cdia, cminuto and csegundo then keep their
                ' earlier values, which are 0 on the first totals row.
                Select Case Len(.n_hora.Text)
                    Case 8
                        ' Hours are split into whole days plus the remaining hours using the bands
                        ' below. Example: "30:15:00" gives chora 30, which lies between 24 and 48,
                        ' so cdia becomes 1 and chora 6; cminuto is 15 and csegundo 0. Int throws
                        ' on a part that is not numeric, and nothing here catches it.
                        chora = Int(Mid(.n_hora.Text, 1, 2))
                        If chora < 24 Then
                            cdia = 0
                        ElseIf chora > 24 And chora < 48 Then
                            chora = chora - 24
                            cdia = 1
                        ElseIf chora > 48 And chora < 72 Then
                            chora = chora - 48
                            cdia = 2
                        ElseIf chora > 72 And chora < 96 Then
                            chora = chora - 72
                            cdia = 3
                        ElseIf chora > 96 And chora < 110 Then
                            chora = chora - 96
                            cdia = 4
                        ElseIf chora > 110 And chora < 124 Then
                            chora = chora - 110
                            cdia = 5
                        ElseIf chora > 124 And chora < 140 Then
                            chora = chora - 124
                            cdia = 6
                        ElseIf chora > 140 And chora < 168 Then
                            chora = chora - 140
                            cdia = 7
                        End If
                        ' With a two-digit hour, the minutes sit at positions 4 and 5 and the
                        ' seconds at 7 and 8, each after a colon.
                        cminuto = Int(Mid(.n_hora.Text, 4, 2))
                        csegundo = Int(Mid(.n_hora.Text, 7, 2))
                    Case 9
                        chora = Int(Mid(.n_hora.Text, 1, 3))
                        Select Case chora
                            Case chora < 24
                                cdia = 0
                            Case chora > 24 And chora < 48
                                chora = chora - 24
                                cdia = 1
                            Case chora > 48 And chora < 72
                                chora = chora - 48
                                cdia = 2
                            Case chora > 72 And chora < 96
                                chora = chora - 72
                                cdia = 3
                            Case chora > 96 And chora < 110
                                chora = chora - 96
                                cdia = 4
                            Case chora > 110 And chora < 124
                                chora = chora - 110
                                cdia = 5
                            Case chora > 124 And chora < 140
                                chora = chora - 124
                                cdia = 6
                            Case chora > 140 And chora < 168
                                chora = chora - 140
                                cdia = 7
                        End Select

                        ' A three-digit hour moves every colon one place to the right, so the
                        ' minutes are read from position 5 and the seconds from position 8.
                        cminuto = Int(Mid(.n_hora.Text, 5, 2))
                        csegundo = Int(Mid(.n_hora.Text, 8, 2))

                    Case 10

                        chora = Int(Mid(.n_hora.Text, 1, 4))
                        Select Case chora
                            Case chora < 24
                                cdia = 0
                            Case chora > 24 And chora < 48
                                chora = chora - 24
                                cdia = 1
                            Case chora > 48 And chora < 72
                                chora = chora - 48
                                cdia = 2
                            Case chora > 72 And chora < 96
                                chora = chora - 72
                                cdia = 3
                            Case chora > 96 And chora < 110
                                chora = chora - 96
                                cdia = 4
                            Case chora > 110 And chora < 124
                                chora = chora - 110
                                cdia = 5
                            Case chora > 124 And chora < 140
                                chora = chora - 124
                                cdia = 6
                            Case chora > 140 And chora < 168
                                chora = chora - 140
                                cdia = 7
                        End Select
                        ' A four-digit hour puts the minutes at position 6 and the seconds at
                        ' position 9.
                        cminuto = Int(Mid(.n_hora.Text, 6, 2))
                        csegundo = Int(Mid(.n_hora.Text, 9, 2))


                End Select


                ' Days are added before hours, so conhoras reads as day cdia + 1 at
                ' chora:cminuto:csegundo. For "30:15:00" that is day 2, 06:15:00, the same form in
                ' which shoras holds 30 h 15 min.
                conhoras = conhoras.AddDays(cdia)
                conhoras = conhoras.AddHours(chora)
                conhoras = conhoras.AddMinutes(cminuto)
                conhoras = conhoras.AddSeconds(csegundo)


                Try
                    ' sTiempo receives the expected hours first and the worked hours second, and
                    ' its result becomes the horas_extra text. If it throws, the "0" default stays
                    ' and no message is shown.
                    ControlDeHorasL_Y_E_e = sTiempo(conhoras, shoras)
                Catch axcp As Exception

                End Try

                ' Spaces in sTiempo's text are removed before the value is stored.
                ControlDeHorasL_Y_E_e = Replace(ControlDeHorasL_Y_E_e, " ", "")

                '' Insertar los campos 

                If DBCon2 IsNot Nothing Then
                    DBCon2.Close()
                End If
                ' DBCon2 is reopened for the single totals row of this employee.
                DBCon2.Open()

                Dim insC5 As MySqlCommand = New MySqlCommand
                ' The totals row fills fecha, entrada, salida and horas_trabajadas with empty
                ' strings and sets the three totals columns. It is inserted after all of the
                ' employee's detail rows, so it gets a higher id than any of them.
                insC5.CommandText = "INSERT INTO `" & tabla & "`(codusuario,usuario,fecha,entrada,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_extra) values(@codusuario,@usuario,'','','', '',@total,@laborables,@extra)"
                insC5.Parameters.AddWithValue("@codusuario", usuario)
                ' usuario gets the label text followed by the name from the last punch row read.
                ' With no punch rows in range, the name is unset and only the label is stored.
                insC5.Parameters.AddWithValue("@usuario", " Total horas trabajadas " & nombre_usuario)
                insC5.Parameters.AddWithValue("@total", ControlDeHorasL_Y_E_sub)
                ' horas_laborables stores the n_hora text as typed, once its spaces are removed,
                ' rather than the parsed conhoras.
                insC5.Parameters.AddWithValue("@laborables", .n_hora.Text)
                ' The extra-hours text goes here, either sTiempo's result or "0".
                insC5.Parameters.AddWithValue("@extra", ControlDeHorasL_Y_E_e)

                insC5.CommandType = CommandType.Text
                insC5.Connection = DBCon2


                insC5.ExecuteNonQuery()


                DBCon2.Close()

            ElseIf .departamento.SelectedIndex <> 0 And .seccion.SelectedIndex = 0 Then

                ' DBCon3 carries the employee-list reader for the whole loop, DBCon each
                ' employee's punch reader, and DBCon2 the inserts. Three connections are needed
                ' because each can hold only one open reader.
                If Not DBCon3 Is Nothing Then
                    DBCon3.Close()
                End If
                DBCon3.Open()


                Dim selecUsers As MySqlCommand
                selecUsers = New MySqlCommand
                selecUsers.Connection = DBCon3
                ' Only id and name are read. coddepartamento is the code cut from the departamento
                ' item at the start of the method.
                selecUsers.CommandText = "SELECT id,name FROM USUARIOS where (departamento = @departamento)"
                selecUsers.Parameters.AddWithValue("@departamento", coddepartamento)
                selecUsers.CommandType = CommandType.Text

                Dim reader5 As IDataReader
                Try
                    ' If the employee query fails, the method returns without a message. temporal
                    ' is then left empty and the status text unchanged.
                    reader5 = selecUsers.ExecuteReader()

                Catch : Return
                End Try
                While reader5.Read()
                    ' id is the key that fichajes.codusuario is matched against for this employee.
                    id_usuario = reader5("id")
                    nombre_usuario = reader5("name")
                    ' The hours worked restart for each employee from a time-only Date, whose date
                    ' part is 0001-01-01, so each totals row covers just that employee; tshoras sums
                    ' them for the labels, and total_retraso and total_anticipo run on over all
                    ' employees. hora and the entry timestamp are not reset, so they carry over from
                    ' the previous employee until a new entry is read.
                    shoras = "00:00:00"


                    For v = 1 To Len(.usuariosempa.SelectedItem.ToString)
                        u = Mid(.usuariosempa.SelectedItem.ToString, v, 1)
                        If u = " " Then
                            usuario = Mid(.usuariosempa.SelectedItem.ToString, 1, v - 1)


                            Exit For

                        End If
                    Next

                    Dim selecUsers2 As MySqlCommand
                    selecUsers2 = New MySqlCommand
                    If Not DBCon Is Nothing Then
                        DBCon.Close()
                    End If
                    ' DBCon is reopened for each employee, since it was closed after the previous
                    ' employee's punches were read.
                    DBCon.Open()


                    selecUsers2.Connection = DBCon
                    selecUsers2.CommandText = "SELECT * FROM fichajes where (codusuario = @codusuario) and (fecha between @fecha1 And @fecha2)  order by Fecha ASC, Hora ASC"
                    ' Punches are fetched by id_usuario, the id from USUARIOS.
                    selecUsers2.Parameters.AddWithValue("@codusuario", id_usuario)
                    ' The same date range applies to every employee in the list.
                    selecUsers2.Parameters.AddWithValue("@fecha1", .fechalistadosemp1.Text)
                    selecUsers2.Parameters.AddWithValue("@fecha2", .fechalistadosemp2.Text)
                    selecUsers2.CommandType = CommandType.Text

                    Dim reader2 As IDataReader
                    Try
                        ' A failed punch query returns from the method at once. Rows for earlier
                        ' employees remain in temporal, and the final labels are never set.
                        reader2 = selecUsers2.ExecuteReader()
                    Catch : Return
                    End Try
                    While reader2.Read()
                        ' nombre_usuario starts as the USUARIOS name and is then replaced by usuaRIO
                        ' from each punch row. The totals row uses whichever came last.
                        nombre_usuario = reader2("usuaRIO")
                        tipo_fichaje = reader2("ES")
                        fecha = reader2("fecha")
                        Try
                            retraso = reader2("retraso")
                        Catch : retraso = Nothing : End Try
                        Try
                            anticipo = reader2("anticipo")
                        Catch : anticipo = Nothing : End Try

                        ' In this branch "Entrada" or the English "Input" marks an entry, whatever
                        ' the language setting. Any other ES value is treated as an exit.
                        If tipo_fichaje = "Entrada" Or tipo_fichaje = "Input" Then
                            ' The entry's bare time goes into hora for the fallback, and the
                            ' joined date-and-time text goes into fficha_f_entrada for the main
                            ' calculation.
                            hora = reader2("hora")
                            Try
                                fechaa = reader2("fecha")
                                ' fecha and hora are joined with a space and converted to a Date.
                                ' If the conversion throws, the empty Catch keeps the previous
                                ' entry stamp, and the next exit is measured from that stamp.
                                fficha_f_entrada = reader2("fecha") & " " & reader2("hora")
                            Catch axcp As Exception

                            End Try
                            ' A failure while adding is reported through gestion_de_error and
                            ' ADD_aVISO, and processing continues with the next row.
                            Try
                                total_retraso = total_retraso.AddHours(retraso.Hour)
                                total_retraso = total_retraso.AddMinutes(retraso.Minute)
                                total_retraso = total_retraso.AddSeconds(retraso.Second)
                                total_anticipo = total_anticipo.AddHours(anticipo.Hour)
                                total_anticipo = total_anticipo.AddMinutes(anticipo.Minute)
                                total_anticipo = total_anticipo.AddSeconds(anticipo.Second)
                            Catch axcp As Exception
                                gestion_de_error(axcp.ToString)
                                ADD_aVISO("Error " & axcp.ToString)
                            End Try

                        Else
                            ' An exit row: the pair's hours are computed and one detail row is
                            ' written, even when the calculation failed.
                            hora_salida = reader2("hora")


                            'añade hoars trabajadas y la salida que me la trago el for 
                            fdia = reader2("fecha")

                            ' The exit stamp is converted outside any Try. A row whose fecha and
                            ' hora do not join into a valid date therefore throws out of the
                            ' method.
                            fficha_f_salida = reader2("fecha") & " " & reader2("hora")
                            Try
                                ' These three values are not locals of this method. They are set
                                ' to 0 just before each sTiempo call in the list branches.
                                horas_tiempo = 0
                                minutos_tiempo = 0
                                segundos_tiempo = 0
                                ' Here sTiempo gets full stamps, so an entry and an exit on
                                ' different days arrive with their dates instead of as bare times.
                                horas_par = sTiempo(fficha_f_entrada, fficha_f_salida)
                            Catch axc As Exception

                                ' The fallback uses the bare times and the 24-hour complement, as
                                ' in the single-employee branch. A failure of the fallback itself
                                ' goes only to gestion_de_error in this branch.
                                Try

                                    horas_par = "00:00:00" 'obteniendo extras

                                    tiempo_inverso = sTiempo(hora_salida, hora)

                                    horas_par = horas_par.AddHours(24)
                                    horas_par = horas_par.AddHours(-tiempo_inverso.Hour)
                                    horas_par = horas_par.AddMinutes(-tiempo_inverso.Minute)
                                    horas_par = horas_par.AddSeconds(-tiempo_inverso.Second)


                                    extras = extras.AddHours(horas_par.Hour)
                                    extras = extras.AddMinutes(horas_par.Minute)
                                    extras = extras.AddSeconds(horas_par.Second)


                                Catch lax As Exception
                                    gestion_de_error(lax.ToString)

                                End Try
                            End Try
                            ' A failure in these additions is reported, and the detail row below
                            ' is still inserted.
                            Try
                                ' Only the time of day of horas_par is added, so a pair of 24 hours or
                                ' more loses its whole days.
                                shoras = shoras.AddHours(horas_par.Hour)
                                shoras = shoras.AddMinutes(horas_par.Minute)
                                shoras = shoras.AddSeconds(horas_par.Second)


                                total_retraso = total_retraso.AddHours(retraso.Hour)
                                total_retraso = total_retraso.AddMinutes(retraso.Minute)
                                total_retraso = total_retraso.AddSeconds(retraso.Second)

                                total_anticipo = total_anticipo.AddHours(anticipo.Hour)
                                total_anticipo = total_anticipo.AddMinutes(anticipo.Minute)
                                total_anticipo = total_anticipo.AddSeconds(anticipo.Second)
                            Catch axcp As Exception
                                gestion_de_error(axcp.ToString)
                                ADD_aVISO("Error " & axcp.ToString)

                            End Try

                            ' DBCon is busy with the punch reader and DBCon3 with the employee
                            ' list, so each insert uses DBCon2.
                            If DBCon2 IsNot Nothing Then
                                DBCon2.Close()
                            End If
                            DBCon2.Open()

                            '' Insertar los campos 
                            Dim insC2 As MySqlCommand = New MySqlCommand
                            insC2.CommandText = "INSERT INTO " & tabla & " (codusuario,usuario,fecha,entrada,salida, horas_trabajadas) values(@codusuario,@usuario,@fecha,@entrada,@salida,@horas)"
                            ' Detail rows in the list branches store id_usuario, the id read from
                            ' USUARIOS, as codusuario.
                            insC2.Parameters.AddWithValue("@codusuario", id_usuario)
                            insC2.Parameters.AddWithValue("@usuario", nombre_usuario)
                            insC2.Parameters.AddWithValue("@fecha", fecha)
                            insC2.Parameters.AddWithValue("@entrada", CStr(hora))
                            insC2.Parameters.AddWithValue("@salida", CStr(hora_salida))
                            ' horas_par is whatever the main calculation or its fallback left for
                            ' this pair.
                            insC2.Parameters.AddWithValue("@horas", CStr(horas_par))
                            insC2.CommandType = CommandType.Text
                            insC2.Connection = DBCon2


                            insC2.ExecuteNonQuery()


                            DBCon2.Close()

                        End If

                    End While


                    reader2 = Nothing
                    ' DBCon is closed before the totals row so that it can be reopened for the
                    ' next employee.
                    DBCon.Close()


                    ' The employee's total is formatted exactly as in the single-employee branch,
                    ' with each day past day 1 adding 24 to the hour field.
                    Dim ControlDeHorasL_Y_E_t As String = "0"
                    Dim ControlDeHorasL_Y_E As String = "0"
                    Dim ControlDeHorasL_Y_E_D As String = "0"
                    Dim ControlDeHorasL_Y_E_sub As String = "0"

                    If shoras.Day > 1 Then


                        ControlDeHorasL_Y_E_t = 24 * (shoras.Day - 1)

                    End If
                    ' Example: a shoras of day 1, 08:30:00 gives 0 + 8 = 8, padded to "08", so the
                    ' text is "08:30:00".
                    ControlDeHorasL_Y_E_t = Int(ControlDeHorasL_Y_E_t) + shoras.Hour
                    If Len(ControlDeHorasL_Y_E_t) = 1 Then
                        ControlDeHorasL_Y_E_t = "0" & ControlDeHorasL_Y_E_t
                    End If
                    ControlDeHorasL_Y_E = shoras.Minute
                    If Len(ControlDeHorasL_Y_E) = 1 Then
                        ControlDeHorasL_Y_E = "0" & ControlDeHorasL_Y_E
                    End If
                    ControlDeHorasL_Y_E_D = shoras.Second
                    If Len(ControlDeHorasL_Y_E_D) = 1 Then
                        ControlDeHorasL_Y_E_D = "0" & ControlDeHorasL_Y_E_D
                    End If
                    ControlDeHorasL_Y_E_sub = ControlDeHorasL_Y_E_t & ":" & ControlDeHorasL_Y_E & ":" & ControlDeHorasL_Y_E_D

                    Dim ControlDeHorasL_Y_E_e As String = "0"

                    Dim conhoras As Date = Nothing
                    ' n_hora is cleaned and parsed again for every employee. Every totals row in
                    ' the list therefore stores the same expected hours.
                    .n_hora.Text = Replace(.n_hora.Text, " ", "")
                    Select Case Len(.n_hora.Text)
                        Case 8
                            chora = Int(Mid(.n_hora.Text, 1, 2))
                            If chora < 24 Then
                                cdia = 0
                            ElseIf chora > 24 And chora < 48 Then
                                chora = chora - 24
                                cdia = 1
                            ElseIf chora > 48 And chora < 72 Then
                                chora = chora - 48
                                cdia = 2
                            ElseIf chora > 72 And chora < 96 Then
                                chora = chora - 72
                                cdia = 3
                            ElseIf chora > 96 And chora < 110 Then
                                chora = chora - 96
                                cdia = 4
                            ElseIf chora > 110 And chora < 124 Then
                                chora = chora - 110
                                cdia = 5
                            ElseIf chora > 124 And chora < 140 Then
                                chora = chora - 124
                                cdia = 6
                            ElseIf chora > 140 And chora < 168 Then
                                chora = chora - 140
                                cdia = 7
                            End If
                            cminuto = Int(Mid(.n_hora.Text, 4, 2))
                            csegundo = Int(Mid(.n_hora.Text, 7, 2))
                        Case 9
                            chora = Int(Mid(.n_hora.Text, 1, 3))
                            Select Case chora
                                Case chora < 24
                                    cdia = 0
                                Case chora > 24 And chora < 48
                                    chora = chora - 24
                                    cdia = 1
                                Case chora > 48 And chora < 72
                                    chora = chora - 48
                                    cdia = 2
                                Case chora > 72 And chora < 96
                                    chora = chora - 72
                                    cdia = 3
                                Case chora > 96 And chora < 110
                                    chora = chora - 96
                                    cdia = 4
                                Case chora > 110 And chora < 124
                                    chora = chora - 110
                                    cdia = 5
                                Case chora > 124 And chora < 140
                                    chora = chora - 124
                                    cdia = 6
                                Case chora > 140 And chora < 168
                                    chora = chora - 140
                                    cdia = 7
                            End Select

                            cminuto = Int(Mid(.n_hora.Text, 5, 2))
                            csegundo = Int(Mid(.n_hora.Text, 8, 2))

                        Case 10

                            chora = Int(Mid(.n_hora.Text, 1, 4))
                            Select Case chora
                                Case chora < 24
                                    cdia = 0
                                Case chora > 24 And chora < 48
                                    chora = chora - 24
                                    cdia = 1
                                Case chora > 48 And chora < 72
                                    chora = chora - 48
                                    cdia = 2
                                Case chora > 72 And chora < 96
                                    chora = chora - 72
                                    cdia = 3
                                Case chora > 96 And chora < 110
                                    chora = chora - 96
                                    cdia = 4
                                Case chora > 110 And chora < 124
                                    chora = chora - 110
                                    cdia = 5
                                Case chora > 124 And chora < 140
                                    chora = chora - 124
                                    cdia = 6
                                Case chora > 140 And chora < 168
                                    chora = chora - 140
                                    cdia = 7
                            End Select
                            cminuto = Int(Mid(.n_hora.Text, 6, 2))
                            csegundo = Int(Mid(.n_hora.Text, 9, 2))


                    End Select


                    ' conhoras is rebuilt from the minimum date for each employee, so the expected
                    ' hours never accumulate across the list.
                    conhoras = conhoras.AddDays(cdia)
                    conhoras = conhoras.AddHours(chora)
                    conhoras = conhoras.AddMinutes(cminuto)
                    conhoras = conhoras.AddSeconds(csegundo)


                    Try
                        ' If sTiempo throws, the extras text stays "0" for this employee only,
                        ' since it is declared again each time through the loop.
                        ControlDeHorasL_Y_E_e = sTiempo(conhoras, shoras)
                    Catch axcp As Exception

                    End Try

                    ControlDeHorasL_Y_E_e = Replace(ControlDeHorasL_Y_E_e, " ", "")

                    '' Insertar los campos 

                    If DBCon2 IsNot Nothing Then
                        DBCon2.Close()
                    End If
                    DBCon2.Open()

                    Dim insC5 As MySqlCommand = New MySqlCommand
                    insC5.CommandText = "INSERT INTO `" & tabla & "`(codusuario,usuario,fecha,entrada,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_extra) values(@codusuario,@usuario,'','','', '',@total,@laborables,@extra)"
                    ' The totals row is keyed by the same id_usuario as that employee's detail
                    ' rows.
                    insC5.Parameters.AddWithValue("@codusuario", id_usuario)
                    insC5.Parameters.AddWithValue("@usuario", " Total horas trabajadas " & nombre_usuario)
                    insC5.Parameters.AddWithValue("@total", ControlDeHorasL_Y_E_sub)
                    insC5.Parameters.AddWithValue("@laborables", .n_hora.Text)
                    insC5.Parameters.AddWithValue("@extra", ControlDeHorasL_Y_E_e)

                    insC5.CommandType = CommandType.Text
                    insC5.Connection = DBCon2


                    insC5.ExecuteNonQuery()
                    ' shoras - Date.MinValue turns the employee's total into a TimeSpan that keeps
                    ' its whole days, and tshoras adds it. Example: employees with 30:00:00 and
                    ' 10:00:00 bring tshoras to day 2, 16:00:00, which the final label shows as
                    ' "40:00:00".
                    tshoras = tshoras.Add(shoras - Date.MinValue)


                    DBCon2.Close()
                End While
                ' The employee reader is closed before DBCon3. shoras then takes the grand total,
                ' so the final labels describe every listed employee.
                reader5.Close()
                reader5 = Nothing
                DBCon3.Close()
                shoras = tshoras
                'seccion y departamento
            ElseIf .departamento.SelectedIndex <> 0 And .seccion.SelectedIndex <> 0 Then

                ' A department and a section are both chosen. The code is the department branch
                ' with a section filter added to the employee query.
                If Not DBCon3 Is Nothing Then
                    DBCon3.Close()
                End If
                DBCon3.Open()


                Dim selecUsers As MySqlCommand
                selecUsers = New MySqlCommand
                selecUsers.Connection = DBCon3
                ' An employee must match both codes to be listed.
                selecUsers.CommandText = "SELECT id,name FROM USUARIOS where (departamento = @departamento) and (seccion = @seccion)"
                selecUsers.Parameters.AddWithValue("@departamento", coddepartamento)
                ' codseccion is "0" when the section could not be read above.
                selecUsers.Parameters.AddWithValue("@seccion", codseccion)
                selecUsers.CommandType = CommandType.Text

                Dim reader5 As IDataReader
                Try
                    ' A failure here also returns silently and leaves the table empty.
                    reader5 = selecUsers.ExecuteReader()

                Catch : Return
                End Try
                While reader5.Read()
                    id_usuario = reader5("id")
                    ' This name is replaced by usuaRIO from each punch row read below.
                    nombre_usuario = reader5("name")
                    ' The hours worked restart per employee, as in the department branch.
                    shoras = "00:00:00"


                    For v = 1 To Len(.usuariosempa.SelectedItem.ToString)
                        u = Mid(.usuariosempa.SelectedItem.ToString, v, 1)
                        If u = " " Then
                            usuario = Mid(.usuariosempa.SelectedItem.ToString, 1, v - 1)


                            Exit For

                        End If
                    Next

                    Dim selecUsers2 As MySqlCommand
                    selecUsers2 = New MySqlCommand
                    If Not DBCon Is Nothing Then
                        DBCon.Close()
                    End If
                    DBCon.Open()


                    selecUsers2.Connection = DBCon
                    selecUsers2.CommandText = "SELECT * FROM fichajes where (codusuario = @codusuario) and (fecha between @fecha1 And @fecha2)  order by Fecha ASC, Hora ASC"
                    selecUsers2.Parameters.AddWithValue("@codusuario", id_usuario)
                    selecUsers2.Parameters.AddWithValue("@fecha1", .fechalistadosemp1.Text)
                    selecUsers2.Parameters.AddWithValue("@fecha2", .fechalistadosemp2.Text)
                    selecUsers2.CommandType = CommandType.Text

                    Dim reader2 As IDataReader
                    Try
                        reader2 = selecUsers2.ExecuteReader()
                    Catch : Return
                    End Try
                    While reader2.Read()
                        ' As in the department branch, each punch row's name replaces the one read
                        ' from USUARIOS.
                        nombre_usuario = reader2("usuaRIO")
                        tipo_fichaje = reader2("ES")
                        fecha = reader2("fecha")
                        Try
                            retraso = reader2("retraso")
                        Catch : retraso = Nothing : End Try
                        Try
                            anticipo = reader2("anticipo")
                        Catch : anticipo = Nothing : End Try

                        ' "Entrada" or "Input" counts as an entry here as well; any other ES value
                        ' is an exit.
                        If tipo_fichaje = "Entrada" Or tipo_fichaje = "Input" Then
                            ' hora keeps the bare entry time for the fallback, as in the
                            ' department branch.
                            hora = reader2("hora")
                            Try
                                fechaa = reader2("fecha")
                                ' A date and time that cannot be converted leave the previous
                                ' entry stamp in place, because the Catch is empty.
                                fficha_f_entrada = reader2("fecha") & " " & reader2("hora")
                            Catch axcp As Exception

                            End Try
                            Try
                                total_retraso = total_retraso.AddHours(retraso.Hour)
                                total_retraso = total_retraso.AddMinutes(retraso.Minute)
                                total_retraso = total_retraso.AddSeconds(retraso.Second)
                                total_anticipo = total_anticipo.AddHours(anticipo.Hour)
                                total_anticipo = total_anticipo.AddMinutes(anticipo.Minute)
                                total_anticipo = total_anticipo.AddSeconds(anticipo.Second)
                            Catch axcp As Exception
                                gestion_de_error(axcp.ToString)
                                ADD_aVISO("Error " & axcp.ToString)
                            End Try

                        Else
                            ' An exit row produces one detail row whatever the outcome of the
                            ' calculation.
                            hora_salida = reader2("hora")


                            'añade hoars trabajadas y la salida que me la trago el for 
                            fdia = reader2("fecha")

                            ' This conversion is outside any Try, so a bad fecha or hora on an
                            ' exit row stops the method.
                            fficha_f_salida = reader2("fecha") & " " & reader2("hora")

                            Try
                                horas_tiempo = 0
                                minutos_tiempo = 0
                                segundos_tiempo = 0
                                ' If this throws, horas_par is rebuilt by the fallback below.
                                horas_par = sTiempo(fficha_f_entrada, fficha_f_salida)
                            Catch axc As Exception

                                Try

                                    horas_par = "00:00:00" 'obteniendo extras

                                    tiempo_inverso = sTiempo(hora_salida, hora)

                                    horas_par = horas_par.AddHours(24)
                                    horas_par = horas_par.AddHours(-tiempo_inverso.Hour)
                                    horas_par = horas_par.AddMinutes(-tiempo_inverso.Minute)
                                    horas_par = horas_par.AddSeconds(-tiempo_inverso.Second)


                                    extras = extras.AddHours(horas_par.Hour)
                                    extras = extras.AddMinutes(horas_par.Minute)
                                    extras = extras.AddSeconds(horas_par.Second)


                                Catch lax As Exception
                                    gestion_de_error(lax.ToString)
                                    ' In this branch a failure of the fallback is shown through
                                    ' ADD_aVISO as well as logged.
                                    ADD_aVISO("Error " & lax.ToString)

                                End Try
                            End Try
                            Try
                                ' Only horas_par's time of day is summed.
                                shoras = shoras.AddHours(horas_par.Hour)
                                shoras = shoras.AddMinutes(horas_par.Minute)
                                shoras = shoras.AddSeconds(horas_par.Second)


                                total_retraso = total_retraso.AddHours(retraso.Hour)
                                total_retraso = total_retraso.AddMinutes(retraso.Minute)
                                total_retraso = total_retraso.AddSeconds(retraso.Second)

                                total_anticipo = total_anticipo.AddHours(anticipo.Hour)
                                total_anticipo = total_anticipo.AddMinutes(anticipo.Minute)
                                total_anticipo = total_anticipo.AddSeconds(anticipo.Second)
                            Catch axcp As Exception
                                gestion_de_error(axcp.ToString)
                                ADD_aVISO("Error " & axcp.ToString)

                            End Try

                            If DBCon2 IsNot Nothing Then
                                DBCon2.Close()
                            End If
                            DBCon2.Open()

                            '' Insertar los campos 
                            Dim insC2 As MySqlCommand = New MySqlCommand
                            insC2.CommandText = "INSERT INTO " & tabla & " (codusuario,usuario,fecha,entrada,salida, horas_trabajadas) values(@codusuario,@usuario,@fecha,@entrada,@salida,@horas)"
                            ' codusuario is the USUARIOS id, as in the department branch.
                            insC2.Parameters.AddWithValue("@codusuario", id_usuario)
                            insC2.Parameters.AddWithValue("@usuario", nombre_usuario)
                            insC2.Parameters.AddWithValue("@fecha", fecha)
                            insC2.Parameters.AddWithValue("@entrada", CStr(hora))
                            insC2.Parameters.AddWithValue("@salida", CStr(hora_salida))
                            insC2.Parameters.AddWithValue("@horas", CStr(horas_par))
                            insC2.CommandType = CommandType.Text
                            insC2.Connection = DBCon2


                            insC2.ExecuteNonQuery()


                            DBCon2.Close()

                        End If

                    End While


                    reader2 = Nothing
                    ' DBCon is closed after each employee's punches and reopened for the next.
                    DBCon.Close()


                    Dim ControlDeHorasL_Y_E_t As String = "0"
                    Dim ControlDeHorasL_Y_E As String = "0"
                    Dim ControlDeHorasL_Y_E_D As String = "0"
                    Dim ControlDeHorasL_Y_E_sub As String = "0"

                    If shoras.Day > 1 Then


                        ControlDeHorasL_Y_E_t = 24 * (shoras.Day - 1)

                    End If
                    ' The same hour-field arithmetic as above. For example, a total of day 3,
                    ' 02:00:00 gives 48 + 2 = 50.
                    ControlDeHorasL_Y_E_t = Int(ControlDeHorasL_Y_E_t) + shoras.Hour
                    If Len(ControlDeHorasL_Y_E_t) = 1 Then
                        ControlDeHorasL_Y_E_t = "0" & ControlDeHorasL_Y_E_t
                    End If
                    ControlDeHorasL_Y_E = shoras.Minute
                    If Len(ControlDeHorasL_Y_E) = 1 Then
                        ControlDeHorasL_Y_E = "0" & ControlDeHorasL_Y_E
                    End If
                    ControlDeHorasL_Y_E_D = shoras.Second
                    If Len(ControlDeHorasL_Y_E_D) = 1 Then
                        ControlDeHorasL_Y_E_D = "0" & ControlDeHorasL_Y_E_D
                    End If
                    ControlDeHorasL_Y_E_sub = ControlDeHorasL_Y_E_t & ":" & ControlDeHorasL_Y_E & ":" & ControlDeHorasL_Y_E_D

                    Dim ControlDeHorasL_Y_E_e As String = "0"

                    Dim conhoras As Date = Nothing
                    ' The expected hours are read again from the cleaned box text for each
                    ' employee in the section.
                    .n_hora.Text = Replace(.n_hora.Text, " ", "")
                    Select Case Len(.n_hora.Text)
                        Case 8
                            chora = Int(Mid(.n_hora.Text, 1, 2))
                            If chora < 24 Then
                                cdia = 0
                            ElseIf chora > 24 And chora < 48 Then
                                chora = chora - 24
                                cdia = 1
                            ElseIf chora > 48 And chora < 72 Then
                                chora = chora - 48
                                cdia = 2
                            ElseIf chora > 72 And chora < 96 Then
                                chora = chora - 72
                                cdia = 3
                            ElseIf chora > 96 And chora < 110 Then
                                chora = chora - 96
                                cdia = 4
                            ElseIf chora > 110 And chora < 124 Then
                                chora = chora - 110
                                cdia = 5
                            ElseIf chora > 124 And chora < 140 Then
                                chora = chora - 124
                                cdia = 6
                            ElseIf chora > 140 And chora < 168 Then
                                chora = chora - 140
                                cdia = 7
                            End If
                            cminuto = Int(Mid(.n_hora.Text, 4, 2))
                            csegundo = Int(Mid(.n_hora.Text, 7, 2))
                        Case 9
                            chora = Int(Mid(.n_hora.Text, 1, 3))
                            Select Case chora
                                Case chora < 24
                                    cdia = 0
                                Case chora > 24 And chora < 48
                                    chora = chora - 24
                                    cdia = 1
                                Case chora > 48 And chora < 72
                                    chora = chora - 48
                                    cdia = 2
                                Case chora > 72 And chora < 96
                                    chora = chora - 72
                                    cdia = 3
                                Case chora > 96 And chora < 110
                                    chora = chora - 96
                                    cdia = 4
                                Case chora > 110 And chora < 124
                                    chora = chora - 110
                                    cdia = 5
                                Case chora > 124 And chora < 140
                                    chora = chora - 124
                                    cdia = 6
                                Case chora > 140 And chora < 168
                                    chora = chora - 140
                                    cdia = 7
                            End Select

                            cminuto = Int(Mid(.n_hora.Text, 5, 2))
                            csegundo = Int(Mid(.n_hora.Text, 8, 2))

                        Case 10

                            chora = Int(Mid(.n_hora.Text, 1, 4))
                            Select Case chora
                                Case chora < 24
                                    cdia = 0
                                Case chora > 24 And chora < 48
                                    chora = chora - 24
                                    cdia = 1
                                Case chora > 48 And chora < 72
                                    chora = chora - 48
                                    cdia = 2
                                Case chora > 72 And chora < 96
                                    chora = chora - 72
                                    cdia = 3
                                Case chora > 96 And chora < 110
                                    chora = chora - 96
                                    cdia = 4
                                Case chora > 110 And chora < 124
                                    chora = chora - 110
                                    cdia = 5
                                Case chora > 124 And chora < 140
                                    chora = chora - 124
                                    cdia = 6
                                Case chora > 140 And chora < 168
                                    chora = chora - 140
                                    cdia = 7
                            End Select
                            cminuto = Int(Mid(.n_hora.Text, 6, 2))
                            csegundo = Int(Mid(.n_hora.Text, 9, 2))


                    End Select


                    conhoras = conhoras.AddDays(cdia)
                    conhoras = conhoras.AddHours(chora)
                    conhoras = conhoras.AddMinutes(cminuto)
                    conhoras = conhoras.AddSeconds(csegundo)


                    Try
                        ' The extras for this employee come from its own shoras against the shared
                        ' expected hours.
                        ControlDeHorasL_Y_E_e = sTiempo(conhoras, shoras)
                    Catch axcp As Exception

                    End Try

                    ControlDeHorasL_Y_E_e = Replace(ControlDeHorasL_Y_E_e, " ", "")

                    '' Insertar los campos 

                    If DBCon2 IsNot Nothing Then
                        DBCon2.Close()
                    End If
                    DBCon2.Open()

                    Dim insC5 As MySqlCommand = New MySqlCommand
                    insC5.CommandText = "INSERT INTO `" & tabla & "`(codusuario,usuario,fecha,entrada,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_extra) values(@codusuario,@usuario,'','','', '',@total,@laborables,@extra)"
                    insC5.Parameters.AddWithValue("@codusuario", id_usuario)
                    insC5.Parameters.AddWithValue("@usuario", " Total horas trabajadas " & nombre_usuario)
                    insC5.Parameters.AddWithValue("@total", ControlDeHorasL_Y_E_sub)
                    insC5.Parameters.AddWithValue("@laborables", .n_hora.Text)
                    insC5.Parameters.AddWithValue("@extra", ControlDeHorasL_Y_E_e)

                    insC5.CommandType = CommandType.Text
                    insC5.Connection = DBCon2


                    insC5.ExecuteNonQuery()
                    ' The employee's total joins the grand total before shoras is reset for the
                    ' next employee.
                    tshoras = tshoras.Add(shoras - Date.MinValue)


                    DBCon2.Close()
                End While
                reader5.Close()
                reader5 = Nothing
                DBCon3.Close()
                ' After the loop, shoras holds the total for all employees of the department and
                ' section.
                shoras = tshoras

            Else

                ' Reached when usuariosempa is at index 0 and departamento is at index 0, whatever
                ' seccion holds. Every user in USUARIOS is processed.
                If Not DBCon3 Is Nothing Then
                    DBCon3.Close()
                End If
                DBCon3.Open()


                Dim selecUsers As MySqlCommand
                selecUsers = New MySqlCommand
                selecUsers.Connection = DBCon3
                ' No filter is applied, so every user row is listed, including users with no
                ' punches in the range; such a user still gets a totals row.
                selecUsers.CommandText = "SELECT id,name FROM USUARIOS;"
                selecUsers.CommandType = CommandType.Text
                Dim reader5 As IDataReader
                Try
                    reader5 = selecUsers.ExecuteReader()

                Catch : Return
                End Try
                While reader5.Read()
                    id_usuario = reader5("id")
                    nombre_usuario = reader5("name")
                    ' shoras restarts for each user, so each totals row covers only that user.
                    shoras = "00:00:00"
                    ' This branch sums tiempo_trabajado rather than horas_par, so it also restarts at
                    ' zero for each employee.
                    tiempo_trabajado = "00:00:00"


                    For v = 1 To Len(.usuariosempa.SelectedItem.ToString)
                        u = Mid(.usuariosempa.SelectedItem.ToString, v, 1)
                        If u = " " Then
                            usuario = Mid(.usuariosempa.SelectedItem.ToString, 1, v - 1)


                            Exit For

                        End If
                    Next

                    Dim selecUsers2 As MySqlCommand
                    selecUsers2 = New MySqlCommand
                    If Not DBCon Is Nothing Then
                        DBCon.Close()
                    End If
                    DBCon.Open()


                    selecUsers2.Connection = DBCon
                    selecUsers2.CommandText = "SELECT * FROM fichajes where (codusuario = @codusuario) and (fecha between @fecha1 And @fecha2)  order by Fecha ASC, Hora ASC"
                    ' Punches are again matched by the USUARIOS id.
                    selecUsers2.Parameters.AddWithValue("@codusuario", id_usuario)
                    selecUsers2.Parameters.AddWithValue("@fecha1", .fechalistadosemp1.Text)
                    selecUsers2.Parameters.AddWithValue("@fecha2", .fechalistadosemp2.Text)

                    selecUsers2.CommandType = CommandType.Text

                    Dim reader2 As IDataReader
                    Try
                        reader2 = selecUsers2.ExecuteReader()
                    Catch : Return
                    End Try
                    While reader2.Read()
                        nombre_usuario = reader2("usuaRIO")
                        tipo_fichaje = reader2("ES")
                        fecha = reader2("fecha")
                        Try
                            retraso = reader2("retraso")
                        Catch : retraso = Nothing : End Try
                        Try
                            anticipo = reader2("anticipo")
                        Catch : anticipo = Nothing : End Try
                        ' Either marker counts as an entry here. The entry stamp goes into
                        ' f_p_iniciodejornada instead of fficha_f_entrada.
                        If tipo_fichaje = "Entrada" Or tipo_fichaje = "Input" Then
                            hora = reader2("hora")
                            Try
                                fechaa = reader2("fecha")
                                ' If fecha and hora do not form a date, the empty Catch keeps the
                                ' previous start stamp.
                                f_p_iniciodejornada = reader2("fecha") & " " & reader2("hora")
                            Catch axcpa As Exception

                            End Try
                            Try
                                total_retraso = total_retraso.AddHours(retraso.Hour)
                                total_retraso = total_retraso.AddMinutes(retraso.Minute)
                                total_retraso = total_retraso.AddSeconds(retraso.Second)
                                total_anticipo = total_anticipo.AddHours(anticipo.Hour)
                                total_anticipo = total_anticipo.AddMinutes(anticipo.Minute)
                                total_anticipo = total_anticipo.AddSeconds(anticipo.Second)
                            Catch axcp As Exception
                                gestion_de_error(axcp.ToString)
                                ADD_aVISO("Error " & axcp.ToString)
                            End Try

                        Else
                            ' An exit row: the worked time is computed into tiempo_trabajado and
                            ' one detail row is written.
                            hora_salida = reader2("hora")


                            'añade hoars trabajadas y la salida que me la trago el for 
                            fdia = reader2("fecha")

                            ' lm_fecha_hora_salida is built outside any Try. A row whose text
                            ' cannot become a Date stops the method.
                            lm_fecha_hora_salida = reader2("fecha") & " " & reader2("hora")
                            Try
                                ' The same three outside values are set to 0 before sTiempo, as in
                                ' the other list branches.
                                horas_tiempo = 0
                                minutos_tiempo = 0
                                segundos_tiempo = 0
                                ' tiempo_trabajado takes sTiempo's result directly. The fallback
                                ' below writes horas_par, which this branch neither sums nor stores.
                                tiempo_trabajado = sTiempo(f_p_iniciodejornada, lm_fecha_hora_salida)
                            Catch axc As Exception

                                Try
                                    horas_par = "00:00:00" 'obteniendo extras
                                    tiempo_inverso = sTiempo(hora_salida, hora)
                                    horas_par = horas_par.AddHours(24)
                                    horas_par = horas_par.AddHours(-tiempo_inverso.Hour)
                                    horas_par = horas_par.AddMinutes(-tiempo_inverso.Minute)
                                    horas_par = horas_par.AddSeconds(-tiempo_inverso.Second)

                                    extras = extras.AddHours(horas_par.Hour)
                                    extras = extras.AddMinutes(horas_par.Minute)
                                    extras = extras.AddSeconds(horas_par.Second)

                                Catch lax As Exception
                                    gestion_de_error(lax.ToString)
                                    ADD_aVISO("Error " & lax.ToString)

                                End Try
                            End Try
                            ' Only the time of day of tiempo_trabajado is added, so whole days in
                            ' a single pair are dropped, as with horas_par elsewhere.
                            Try
                                shoras = shoras.AddHours(tiempo_trabajado.Hour)
                                shoras = shoras.AddMinutes(tiempo_trabajado.Minute)
                                shoras = shoras.AddSeconds(tiempo_trabajado.Second)

                                total_retraso = total_retraso.AddHours(retraso.Hour)
                                total_retraso = total_retraso.AddMinutes(retraso.Minute)
                                total_retraso = total_retraso.AddSeconds(retraso.Second)
                                total_anticipo = total_anticipo.AddHours(anticipo.Hour)
                                total_anticipo = total_anticipo.AddMinutes(anticipo.Minute)
                                total_anticipo = total_anticipo.AddSeconds(anticipo.Second)
                            Catch axcp As Exception
                                gestion_de_error(axcp.ToString)
                                ADD_aVISO("Error " & axcp.ToString)

                            End Try

                            ' Each detail insert again opens DBCon2 on its own.
                            If DBCon2 IsNot Nothing Then
                                DBCon2.Close()
                            End If
                            DBCon2.Open()

                            '' Insertar los campos 
                            Dim insC2 As MySqlCommand = New MySqlCommand
                            insC2.CommandText = "INSERT INTO " & tabla & " (codusuario,usuario,fecha,entrada,salida, horas_trabajadas) values(@codusuario,@usuario,@fecha,@entrada,@salida,@horas)"
                            ' codusuario is the USUARIOS id in this branch as well.
                            insC2.Parameters.AddWithValue("@codusuario", id_usuario)
                            insC2.Parameters.AddWithValue("@usuario", nombre_usuario)
                            insC2.Parameters.AddWithValue("@fecha", fecha)
                            insC2.Parameters.AddWithValue("@entrada", CStr(hora))
                            insC2.Parameters.AddWithValue("@salida", CStr(hora_salida))
                            ' The hours column stores tiempo_trabajado in this branch, not horas_par.
                            insC2.Parameters.AddWithValue("@horas", CStr(tiempo_trabajado))
                            insC2.CommandType = CommandType.Text
                            insC2.Connection = DBCon2


                            insC2.ExecuteNonQuery()


                            DBCon2.Close()

                        End If

                    End While


                    reader2 = Nothing
                    ' DBCon is closed after each user so that it can be reopened for the next one.
                    DBCon.Close()


                    Dim ControlDeHorasL_Y_E_t As String = "0"
                    Dim ControlDeHorasL_Y_E As String = "0"
                    Dim ControlDeHorasL_Y_E_D As String = "0"
                    Dim ControlDeHorasL_Y_E_sub As String = "0"

                    If shoras.Day > 1 Then


                        ControlDeHorasL_Y_E_t = 24 * (shoras.Day - 1)

                    End If
                    ' The same formatting as above. For example, day 2, 01:00:00 becomes
                    ' "25:00:00".
                    ControlDeHorasL_Y_E_t = Int(ControlDeHorasL_Y_E_t) + shoras.Hour
                    If Len(ControlDeHorasL_Y_E_t) = 1 Then
                        ControlDeHorasL_Y_E_t = "0" & ControlDeHorasL_Y_E_t
                    End If
                    ControlDeHorasL_Y_E = shoras.Minute
                    If Len(ControlDeHorasL_Y_E) = 1 Then
                        ControlDeHorasL_Y_E = "0" & ControlDeHorasL_Y_E
                    End If
                    ControlDeHorasL_Y_E_D = shoras.Second
                    If Len(ControlDeHorasL_Y_E_D) = 1 Then
                        ControlDeHorasL_Y_E_D = "0" & ControlDeHorasL_Y_E_D
                    End If
                    ControlDeHorasL_Y_E_sub = ControlDeHorasL_Y_E_t & ":" & ControlDeHorasL_Y_E & ":" & ControlDeHorasL_Y_E_D

                    Dim ControlDeHorasL_Y_E_e As String = "0"

                    Dim conhoras As Date = Nothing
                    ' n_hora is parsed again for every user, with the same length rules.
                    .n_hora.Text = Replace(.n_hora.Text, " ", "")
                    Select Case Len(.n_hora.Text)
                        Case 8
                            chora = Int(Mid(.n_hora.Text, 1, 2))
                            If chora < 24 Then
                                cdia = 0
                            ElseIf chora > 24 And chora < 48 Then
                                chora = chora - 24
                                cdia = 1
                            ElseIf chora > 48 And chora < 72 Then
                                chora = chora - 48
                                cdia = 2
                            ElseIf chora > 72 And chora < 96 Then
                                chora = chora - 72
                                cdia = 3
                            ElseIf chora > 96 And chora < 110 Then
                                chora = chora - 96
                                cdia = 4
                            ElseIf chora > 110 And chora < 124 Then
                                chora = chora - 110
                                cdia = 5
                            ElseIf chora > 124 And chora < 140 Then
                                chora = chora - 124
                                cdia = 6
                            ElseIf chora > 140 And chora < 168 Then
                                chora = chora - 140
                                cdia = 7
                            End If
                            cminuto = Int(Mid(.n_hora.Text, 4, 2))
                            csegundo = Int(Mid(.n_hora.Text, 7, 2))
                        Case 9
                            chora = Int(Mid(.n_hora.Text, 1, 3))
                            Select Case chora
                                Case chora < 24
                                    cdia = 0
                                Case chora > 24 And chora < 48
                                    chora = chora - 24
                                    cdia = 1
                                Case chora > 48 And chora < 72
                                    chora = chora - 48
                                    cdia = 2
                                Case chora > 72 And chora < 96
                                    chora = chora - 72
                                    cdia = 3
                                Case chora > 96 And chora < 110
                                    chora = chora - 96
                                    cdia = 4
                                Case chora > 110 And chora < 124
                                    chora = chora - 110
                                    cdia = 5
                                Case chora > 124 And chora < 140
                                    chora = chora - 124
                                    cdia = 6
                                Case chora > 140 And chora < 168
                                    chora = chora - 140
                                    cdia = 7
                            End Select

                            cminuto = Int(Mid(.n_hora.Text, 5, 2))
                            csegundo = Int(Mid(.n_hora.Text, 8, 2))

                        Case 10

                            chora = Int(Mid(.n_hora.Text, 1, 4))
                            Select Case chora
                                Case chora < 24
                                    cdia = 0
                                Case chora > 24 And chora < 48
                                    chora = chora - 24
                                    cdia = 1
                                Case chora > 48 And chora < 72
                                    chora = chora - 48
                                    cdia = 2
                                Case chora > 72 And chora < 96
                                    chora = chora - 72
                                    cdia = 3
                                Case chora > 96 And chora < 110
                                    chora = chora - 96
                                    cdia = 4
                                Case chora > 110 And chora < 124
                                    chora = chora - 110
                                    cdia = 5
                                Case chora > 124 And chora < 140
                                    chora = chora - 124
                                    cdia = 6
                                Case chora > 140 And chora < 168
                                    chora = chora - 140
                                    cdia = 7
                            End Select
                            cminuto = Int(Mid(.n_hora.Text, 6, 2))
                            csegundo = Int(Mid(.n_hora.Text, 9, 2))


                    End Select


                    conhoras = conhoras.AddDays(cdia)
                    conhoras = conhoras.AddHours(chora)
                    conhoras = conhoras.AddMinutes(cminuto)
                    conhoras = conhoras.AddSeconds(csegundo)


                    Try
                        ' The extras text for each user comes from that user's shoras.
                        ControlDeHorasL_Y_E_e = sTiempo(conhoras, shoras)
                    Catch axcp As Exception

                    End Try

                    ControlDeHorasL_Y_E_e = Replace(ControlDeHorasL_Y_E_e, " ", "")

                    '' Insertar los campos 

                    If DBCon2 IsNot Nothing Then
                        DBCon2.Close()
                    End If
                    DBCon2.Open()

                    Dim insC5 As MySqlCommand = New MySqlCommand
                    insC5.CommandText = "INSERT INTO `" & tabla & "`(codusuario,usuario,fecha,entrada,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_extra) values(@codusuario,@usuario,'','','', '',@total,@laborables,@extra)"
                    insC5.Parameters.AddWithValue("@codusuario", id_usuario)
                    insC5.Parameters.AddWithValue("@usuario", " Total horas trabajadas " & nombre_usuario)
                    insC5.Parameters.AddWithValue("@total", ControlDeHorasL_Y_E_sub)
                    insC5.Parameters.AddWithValue("@laborables", .n_hora.Text)
                    insC5.Parameters.AddWithValue("@extra", ControlDeHorasL_Y_E_e)

                    insC5.CommandType = CommandType.Text
                    insC5.Connection = DBCon2


                    insC5.ExecuteNonQuery()
                    ' Each user's total is added to the grand total as a TimeSpan measured from
                    ' Date.MinValue.
                    tshoras = tshoras.Add(shoras - Date.MinValue)


                    DBCon2.Close()
                End While
                reader5.Close()
                reader5 = Nothing
                DBCon3.Close()
                ' The final labels then show the total over every user in USUARIOS.
                shoras = tshoras

            End If


            ' The final labels format shoras, total_retraso and total_anticipo the same way, as
            ' H:MM:SS with hours beyond 24 folded into the hour field. Day <> 1 is the same test as
            ' Day > 1, since Day is never below 1. In the loop branches these values cover every
            ' employee processed.
            Dim ControlDeHorasL_Y_E_tb As String = "0"
            Dim ControlDeHorasL_Y_E_b As String = "0"
            Dim ControlDeHorasL_Y_E_D_b As String = "0"
            Dim ControlDeHorasL_Y_E_sub_b As String = "0"

            If shoras.Day <> 1 Then

                ControlDeHorasL_Y_E_tb = 24 * (shoras.Day - 1)

            End If
            ' Example: a grand total of day 3, 04:07:00 gives 24 × 2 = 48 plus 4, so the label
            ' reads "52:07:00". Five hours alone read "05:00:00".
            ControlDeHorasL_Y_E_tb = Int(ControlDeHorasL_Y_E_tb) + shoras.Hour
            If Len(ControlDeHorasL_Y_E_tb) = 1 Then
                ControlDeHorasL_Y_E_tb = "0" & ControlDeHorasL_Y_E_tb
            End If
            ' Minutes and seconds are padded to two digits, so 9 seconds show as "09".
            ControlDeHorasL_Y_E_b = shoras.Minute
            If Len(ControlDeHorasL_Y_E_b) = 1 Then
                ControlDeHorasL_Y_E_b = "0" & ControlDeHorasL_Y_E_b
            End If
            ControlDeHorasL_Y_E_D_b = shoras.Second
            If Len(ControlDeHorasL_Y_E_D_b) = 1 Then
                ControlDeHorasL_Y_E_D_b = "0" & ControlDeHorasL_Y_E_D_b
            End If
            ControlDeHorasL_Y_E_sub_b = ControlDeHorasL_Y_E_tb & ":" & ControlDeHorasL_Y_E_b & ":" & ControlDeHorasL_Y_E_D_b
            Dim ControlDeHorasL_Y_E_t2_b As String = "0"
            Dim ControlDeHorasL_Y_E_2_b As String = "0"
            Dim ControlDeHorasL_Y_E_D2_b As String = "0"
            Dim ControlDeHorasL_Y_E_sub2_b As String = "0"

            ' total_retraso is the summed retraso, shown as hours lost from the schedule.
            If total_retraso.Day <> 1 Then

                ControlDeHorasL_Y_E_t2_b = 24 * (total_retraso.Day - 1)

            End If
            ' Example: a summed retraso of 1 h 20 min 5 s has Day 1, so the hour field is 0 + 1 =
            ' 1, padded to "01", and the text is "01:20:05".
            ControlDeHorasL_Y_E_t2_b = Int(ControlDeHorasL_Y_E_t2_b) + total_retraso.Hour
            If Len(ControlDeHorasL_Y_E_t2_b) = 1 Then
                ControlDeHorasL_Y_E_t2_b = "0" & ControlDeHorasL_Y_E_t2_b
            End If
            ControlDeHorasL_Y_E_2_b = total_retraso.Minute
            If Len(ControlDeHorasL_Y_E_2_b) = 1 Then
                ControlDeHorasL_Y_E_2_b = "0" & ControlDeHorasL_Y_E_2_b
            End If
            ControlDeHorasL_Y_E_D2_b = total_retraso.Second
            If Len(ControlDeHorasL_Y_E_D2_b) = 1 Then
                ControlDeHorasL_Y_E_D2_b = "0" & ControlDeHorasL_Y_E_D2_b
            End If
            ControlDeHorasL_Y_E_sub2_b = ControlDeHorasL_Y_E_t2_b & ":" & ControlDeHorasL_Y_E_2_b & ":" & ControlDeHorasL_Y_E_D2_b


            Dim ControlDeHorasL_Y_E_t2 As String = "0"
            Dim ControlDeHorasL_Y_E_2 As String = "0"
            Dim ControlDeHorasL_Y_E_D2 As String = "0"
            Dim ControlDeHorasL_Y_E_sub2 As String = "0"

            ' total_anticipo is the summed anticipo, shown as hours added to the schedule.
            If total_anticipo.Day <> 1 Then
                ' A summed anticipo above 24 hours has Day 2 or more, and each extra day adds 24
                ' to the hour field.
                ControlDeHorasL_Y_E_t2 = 24 * (total_anticipo.Day - 1)

            End If
            ' The hour field gets the same padding as the other two totals.
            ControlDeHorasL_Y_E_t2 = Int(ControlDeHorasL_Y_E_t2) + total_anticipo.Hour
            If Len(ControlDeHorasL_Y_E_t2) = 1 Then
                ControlDeHorasL_Y_E_t2 = "0" & ControlDeHorasL_Y_E_t2
            End If
            ControlDeHorasL_Y_E_2 = total_anticipo.Minute
            If Len(ControlDeHorasL_Y_E_2) = 1 Then
                ControlDeHorasL_Y_E_2 = "0" & ControlDeHorasL_Y_E_2
            End If
            ControlDeHorasL_Y_E_D2 = total_anticipo.Second
            If Len(ControlDeHorasL_Y_E_D2) = 1 Then
                ControlDeHorasL_Y_E_D2 = "0" & ControlDeHorasL_Y_E_D2
            End If
            ControlDeHorasL_Y_E_sub2 = ControlDeHorasL_Y_E_t2 & ":" & ControlDeHorasL_Y_E_2 & ":" & ControlDeHorasL_Y_E_D2
            ' showgrid5 runs once every row is in temporal and before the labels are filled.
            showgrid5()


            idioma = My.Settings.idioma
            ' The labels follow idioma: "2" gives the English texts, and "1" or any other value
            ' gives the Spanish ones.
            Select Case idioma
                Case "1"
                    ' tretraso shows the summed retraso, tanticipo the summed anticipo, and thoras
                    ' the hours worked.
                    .tretraso.Text = "Total Horas Perdidas del Horario: " & ControlDeHorasL_Y_E_sub2_b
                    .tanticipo.Text = "Total Horas Añadidas al Horario: " & ControlDeHorasL_Y_E_sub2
                    .thoras.Text = "Total Horas Trabajadas : " & ControlDeHorasL_Y_E_sub_b
                Case "2"
                    .tretraso.Text = "Total Hours Hours losses: " & ControlDeHorasL_Y_E_sub2_b
                    .tanticipo.Text = "Total Hours Added to Schedule: " & ControlDeHorasL_Y_E_sub2
                    .thoras.Text = "Total Hours Worked: " & ControlDeHorasL_Y_E_sub_b
                Case Else

                    .tretraso.Text = "Total Horas Perdidas del Horario: " & ControlDeHorasL_Y_E_sub2_b
                    .tanticipo.Text = "Total Horas Añadidas al Horario: " & ControlDeHorasL_Y_E_sub2
                    .thoras.Text = "Total Horas Trabajadas : " & ControlDeHorasL_Y_E_sub_b
            End Select

            ' The status text is cleared only on this path. The early Return paths leave it
            ' showing the processing message.
            ToolStripStatusLabel3.Text = ""
        End With
    End Sub

End Class
