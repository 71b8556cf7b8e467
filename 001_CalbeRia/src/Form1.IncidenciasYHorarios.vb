Imports MySql.Data.MySqlClient

Partial Public Class Form1
    Inherits Form

    '********************************************************************************************************************************************
    'Iniciar informe Incidencias
    Sub creartablatinc()
        ' Builds the incidents report for one user and date range. It checks the user picker, then
        ' drops and recreates the temporalinc table. Each matching incidencias row is copied into
        ' that table with a computed duration. Finally it fills the grid through showgrid6 and
        ' shows the summed hours. The locals below hold one source row at a time, and only
        ' acumulativo_tiempo carries over from one row to the next.
        Dim incidencia As String
        Dim usuario As String
        Dim fecha As Date
        Dim hora_inicio As Date
        Dim hora_final As Date
        Dim tiempo As Date
        Dim acumulativo_tiempo As Date
        Dim cmd As MySqlCommand
        Dim query As String
        Dim fechaactual As String

        ' Every dotted name inside this block, such as .usuariosempa and .thoras, is a control on
        ' the Listadoinci form. DBCon, DBCon2, tabla and estadoinc are not declared here and are
        ' shared with the other routines.
        With Listadoinci
            ' Index 0 is the prompt entry added to the picker, so it means no user has been
            ' chosen.
            If .usuariosempa.SelectedIndex = 0 Then
                MsgBox("Por favor Seleccione Usuario")
                Exit Sub
            End If
            ToolStripStatusLabel3.Text = "Procesando..."

            ' showgrid6 reads a fixed table name, so this value and the name used there must stay
            ' the same for the grid to show what was built here.
            tabla = "temporalinc"
            Dim cmdi As MySqlCommand

            ' The drop raises an error when the table does not exist yet, as on the first run. The
            ' empty Catch lets the build go on in that case.
            Try
                ' Closing first means an earlier routine that left the connection open does not
                ' make Open throw. Opening an already open MySqlConnection raises an exception.
                If DBCon IsNot Nothing Then
                    DBCon.Close()
                End If
                DBCon.Open()
                cmdi = New MySqlCommand
                ' Table names cannot be passed as command parameters, so tabla is joined into the
                ' SQL text here and in the statements below.
                cmdi.CommandText = "drop table " & tabla
                cmdi.CommandType = CommandType.Text
                cmdi.Connection = DBCon
                cmdi.ExecuteNonQuery()
                DBCon.Close()
            Catch
            End Try
            ' Reached whether or not the drop worked. When the drop failed, the Close inside the
            ' Try was skipped, so DBCon may still be open here and is closed before the reopen.
            If DBCon IsNot Nothing Then
                DBCon.Close()
            End If
            DBCon.Open()
            fechaactual = Format(Now.Date, "yyyy/mm/dd")
            ' The table starts with only the id key, and the columns are added one by one below.
            ' All of them are varchar(40), so dates, times and durations are kept as their text
            ' form. Because showgrid6 selects *, the order of these statements is the column order
            ' shown in the grid.
            query = "CREATE TABLE `BSO`.`" & tabla & "` (  `id` int(11) NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
            cmd = New MySqlCommand
            cmd.CommandText = query
            cmd.CommandType = CommandType.Text
            cmd.Connection = DBCon
            ' CREATE has no IF NOT EXISTS. If the drop above failed for any reason other than a
            ' missing table, this statement raises an error and the method stops.
            cmd.ExecuteNonQuery()

            query = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `codusuario` varchar(40) NULL DEFAULT NULL;"
            cmd = New MySqlCommand
            cmd.CommandText = query
            cmd.CommandType = CommandType.Text
            cmd.Connection = DBCon
            cmd.ExecuteNonQuery()

            query = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `usuario` varchar(40) NULL DEFAULT NULL;"
            cmd = New MySqlCommand
            cmd.CommandText = query
            cmd.CommandType = CommandType.Text
            cmd.Connection = DBCon
            cmd.ExecuteNonQuery()

            query = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `fecha` varchar(40) NULL DEFAULT NULL;"
            cmd = New MySqlCommand
            cmd.CommandText = query
            cmd.CommandType = CommandType.Text
            cmd.Connection = DBCon
            cmd.ExecuteNonQuery()

            query = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `incidencia` varchar(40) NULL DEFAULT NULL;"
            cmd = New MySqlCommand
            cmd.CommandText = query
            cmd.CommandType = CommandType.Text
            cmd.Connection = DBCon
            cmd.ExecuteNonQuery()
            query = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `Entrada` varchar(40) NULL DEFAULT NULL;"
            cmd = New MySqlCommand
            cmd.CommandText = query
            cmd.CommandType = CommandType.Text
            cmd.Connection = DBCon
            cmd.ExecuteNonQuery()
            query = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `Salida` varchar(40) NULL DEFAULT NULL;"
            cmd = New MySqlCommand
            cmd.CommandText = query
            cmd.CommandType = CommandType.Text
            cmd.Connection = DBCon
            cmd.ExecuteNonQuery()
            query = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `Horas_de_Incidencia` varchar(40) NULL DEFAULT NULL;"
            cmd = New MySqlCommand
            cmd.CommandText = query
            cmd.CommandType = CommandType.Text
            cmd.Connection = DBCon
            cmd.ExecuteNonQuery()
            query = "ALTER TABLE `BSO`.`" & tabla & "` ADD COLUMN `Estado` varchar(40) NULL DEFAULT NULL;"
            cmd = New MySqlCommand
            cmd.CommandText = query
            cmd.CommandType = CommandType.Text
            cmd.Connection = DBCon
            cmd.ExecuteNonQuery()


            DBCon.Close()
            If DBCon IsNot Nothing Then
                DBCon.Close()
            End If
            ' DBCon carries the reader for the whole loop below, so none of the inserts may run on
            ' it.
            DBCon.Open()
            Dim cmdincidencia As MySqlCommand
            cmdincidencia = New MySqlCommand
            cmdincidencia.Connection = DBCon
            cmdincidencia.CommandText _
            = "SELECT * FROM incidencias where codusuario = @codusuario and fecha between @fecha1 And @fecha2"
            ' The user code sent is the id text before " - " in the picker's "id - name" entry. The
            ' same value is written into every inserted row.
            cmdincidencia.Parameters.AddWithValue("@codusuario", Split(.usuariosempa.SelectedItem.ToString, " - ")(0))
            ' Both bounds come straight from the pickers' text, and BETWEEN includes both ends of
            ' the range.
            cmdincidencia.Parameters.AddWithValue("@fecha1", .fechalistadosemp1.Text)
            cmdincidencia.Parameters.AddWithValue("@fecha2", .fechalistadosemp2.Text)
            cmdincidencia.CommandType = CommandType.Text

            Dim readerincidencia As IDataReader

            Try
                ' If the select fails, the error is shown through ADD_aVISO and the method
                ' returns. temporalinc is left rebuilt but empty, and DBCon stays open until the
                ' next routine closes it before its own Open.
                readerincidencia = cmdincidencia.ExecuteReader
            Catch ex As Exception
                ADD_aVISO("Error " & ex.ToString)
                Exit Sub
            End Try

            ' Each row is read on DBCon and written on DBCon2, because a MySqlConnection cannot
            ' run another command while it has an open data reader.
            While readerincidencia.Read

                ' Reset for each row so that a record with no estado does not keep the previous
                ' record's value.
                estadoinc = ""
                ' Unlike estado and Hora_final, these three reads are outside any Try. A NULL in
                ' usuario, incidencia or fecha raises an error that stops the report part way, and
                ' the rows inserted so far stay in temporalinc.
                usuario = readerincidencia("usuaRIO")
                incidencia = readerincidencia("incidencia")
                fecha = readerincidencia("fecha")
                ' The current time is the default end. When Hora_final is NULL, the assignment
                ' below throws, and this value stays as the end of an incident still in progress.
                hora_final = Now.ToShortTimeString
                Try
                    estadoinc = readerincidencia("estado")
                Catch
                End Try

                ' hora_inicio is also unguarded and must hold a value that converts to Date.
                hora_inicio = readerincidencia("hora_inicio")

                Try
                    hora_final = readerincidencia("Hora_final")
                Catch
                End Try

                Try
                    ' tiempo is not reset for each row. If sTiempo throws, the duration left from
                    ' the previous row is added to the total and written again for this row. On
                    ' the first row it is the default zero time.
                    tiempo = sTiempo(hora_inicio, hora_final)
                Catch
                End Try
                ' The running total is a Date that starts at its default, midnight of day one.
                ' Only the time-of-day fields of each duration are added. For example, 1:30:00
                ' plus 2:45:00 gives 4:15:00. A total of 24 hours or more moves into the date
                ' part, and the whole Date is printed later.
                acumulativo_tiempo = acumulativo_tiempo.AddHours(tiempo.Hour)
                acumulativo_tiempo = acumulativo_tiempo.AddMinutes(tiempo.Minute)
                acumulativo_tiempo = acumulativo_tiempo.AddSeconds(tiempo.Second)


                ' The connection is closed and reopened for every row, so each insert runs on a
                ' fresh open of DBCon2.
                If DBCon2 IsNot Nothing Then
                    DBCon2.Close()
                End If
                DBCon2.Open()


                'CONSULTA INSERT AÑADIENDO

                Dim queryh As String = "INSERT INTO " & tabla & " (codusuario,usuario,fecha,incidencia, entrada,salida, horas_de_incidencia,estado) "
                queryh += "values(@codusuario,@usuario,@fecha,@incidencia,@entrada,@salida, @horas, @estado)"

                Dim cmdh As New MySqlCommand
                cmdh.CommandText = queryh
                cmdh.Parameters.AddWithValue("@codusuario", Split(.usuariosempa.SelectedItem.ToString, " - ")(0))
                cmdh.Parameters.AddWithValue("@usuario", usuario)
                ' CStr turns these Date values into text with the machine's current culture, so
                ' the stored date and time formats depend on the regional settings where the
                ' report runs.
                cmdh.Parameters.AddWithValue("@fecha", CStr(fecha))
                cmdh.Parameters.AddWithValue("@incidencia", incidencia)
                cmdh.Parameters.AddWithValue("@entrada", CStr(hora_inicio))
                cmdh.Parameters.AddWithValue("@salida", CStr(hora_final))
                cmdh.Parameters.AddWithValue("@horas", CStr(tiempo))
                ' estadoinc is "" when the source estado was NULL, so those rows get an empty
                ' Estado rather than NULL.
                cmdh.Parameters.AddWithValue("@estado", estadoinc)
                cmdh.CommandType = CommandType.Text
                cmdh.Connection = DBCon2
                cmdh.ExecuteNonQuery()


            End While

            ' The reader must be closed before DBCon.Close and before showgrid6 reopens DBCon.
            readerincidencia.Close()
            readerincidencia = Nothing

            ' Only DBCon is closed here. DBCon2 stays open after the last insert until some
            ' routine closes it before reopening.
            DBCon.Close()

            Call showgrid6()
            ' Concatenating a Date uses CStr, which prints only the time while the date part is
            ' still day one. Totals under 24 hours therefore show as a time such as 4:15:00, and
            ' no rows gives midnight. A total of 24 hours or more also prints the date part.
            .thoras.Text = "Total Horas en Incidencias: " & acumulativo_tiempo
            ToolStripStatusLabel3.Text = ""

        End With
    End Sub
    '********************************************************************************************************************************************
    'Poblar datagrid con las columnas de  informe de incidencias
    Private Sub showgrid6()

        ' Loads every row of temporalinc into a new DataSet and binds its first table's
        ' DefaultView to DataGrid4, so the grid columns follow the table's column order. If Fill
        ' fails, the error is shown through ADD_aVISO and the grid keeps whatever source it had
        ' before.
        With Listadoinci
            Dim SQLcmd As New MySqlCommand
            Dim DataAdapter As MySqlDataAdapter
            Dim DataSet As DataSet

            If DBCon IsNot Nothing Then
                DBCon.Close()
            End If
            DBCon.Open()
            SQLcmd.Connection = DBCon
            SQLcmd.CommandText = "SELECT * FROM temporalinc"
            SQLcmd.CommandType = CommandType.Text
            SQLcmd.Connection = DBCon
            DataAdapter = New MySqlDataAdapter(SQLcmd)
            DataSet = New DataSet()
            Try

                DataAdapter.Fill(DataSet)

                .DataGrid4.DataSource = DataSet.Tables(0).DefaultView

            Catch ex As Exception
                ADD_aVISO("Error " & ex.ToString)

            End Try

            DBCon.Close()

        End With

    End Sub

    '********************************************************************************************************************************************
    'Menu Principal>> Empleados en incidencia>> A_C matricula
    Private Sub EmpleadosEnIncidenciaAcToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmpleadosEnIncidenciaAcToolStripMenuItem.Click

        ' The list is filled before ShowDialog so that the dialog opens with the current
        ' incidents.
        empleadosincidencia()
        ' ShowDialog is modal, so this handler waits here until empleinci is closed.
        empleinci.ShowDialog()
    End Sub
    '********************************************************************************************************************************************
    'llenar listbox con empleados en incidencia
    Sub empleadosincidencia()


        ' Lists in ListBox1 one line per incidencias row whose estado is not "Iniciada". Each line
        ' shows the row's usuario and the description of its type from tipos_incidencia, separated
        ' by a tab. Rows are read on DBCon, and each type lookup runs on DBCon2 while that reader
        ' stays open.
        With empleinci

            Dim codempleado, incidencia, tipo, estadoactual As String

            .ListBox1.Items.Clear()

            codempleado = "0,80"
            incidencia = "Empleado,Incidencia"

            With .ListBox1


                If DBCon IsNot Nothing Then
                    DBCon.Close()
                End If

                DBCon.Open()
                Dim cmduser As MySqlCommand
                cmduser = New MySqlCommand
                cmduser.Connection = DBCon
                cmduser.CommandText _
                = "SELECT * FROM incidencias"
                cmduser.CommandType = CommandType.Text

                Dim readeruser As IDataReader

                Try
                    readeruser = cmduser.ExecuteReader
                Catch ex As Exception
                    ADD_aVISO("Error " & ex.ToString)
                    Exit Sub
                End Try


                While readeruser.Read

                    ' Cleared for each row. A NULL estado makes the assignment below throw, so it
                    ' is treated as "" and that row is listed.
                    estadoactual = ""
                    Try
                        estadoactual = readeruser("estado")
                    Catch

                    End Try
                    ' Only the exact text "Iniciada" is skipped. Any other estado, including an
                    ' empty one, goes on to the type lookup.
                    If estadoactual = "Iniciada" Then


                    Else
                        If DBCon2 IsNot Nothing Then
                            DBCon2.Close()
                        End If
                        ' DBCon2 is closed and reopened for every row that reaches the lookup, and
                        ' closed again once its reader is done.
                        DBCon2.Open()

                        Dim cmduser2 As MySqlCommand
                        cmduser2 = New MySqlCommand
                        cmduser2.Connection = DBCon2
                        cmduser2.CommandText _
                        = "SELECT * FROM tipos_incidencia where id = @id;"
                        ' A type id with no match in tipos_incidencia adds no line. An id that
                        ' matches several rows adds one line for each match.
                        cmduser2.Parameters.AddWithValue("@id", readeruser("incidencia").ToString())
                        cmduser2.CommandType = CommandType.Text

                        Dim readeruser2 As IDataReader

                        Try
                            readeruser2 = cmduser2.ExecuteReader
                        Catch ex As Exception
                            ADD_aVISO("Error " & ex.ToString)
                            Exit Sub
                        End Try
                        While readeruser2.Read
                            tipo = readeruser2("descripcion")

                            ' The user name comes from the outer reader, which stays on its
                            ' current row while the inner reader is walked.
                            .Items.Add(readeruser("usuaRIO") & vbTab & tipo)

                        End While


                        readeruser2.Close()
                        readeruser2 = Nothing

                        DBCon2.Close()
                    End If
                End While
                readeruser.Close()
                readeruser = Nothing

                DBCon.Close()

            End With

        End With

    End Sub

    '*******************************************************************************************************************************************
    'comprobamos empleado en list_inc_temp para que no se repita
    Function comprobar_emple_inci_temp(ByVal nombre As String)

        ' Returns True when some row of List_inc_temp has n_emple equal to nombre, and False when
        ' rows exist but none match. The Function has no As clause, so it returns Object. With an
        ' empty table no assignment runs and the result is Nothing, which reads as False where a
        ' Boolean is expected.
        Dim cmds As New MySqlCommand
        Dim readers As IDataReader
        Dim empleado As String

        If DBCon IsNot Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()
        cmds.Connection = DBCon
        cmds.CommandText = "SELECT * FROM List_inc_temp"
        cmds.CommandType = CommandType.Text
        ' There is no Try here, so a failed query raises the error to the caller with DBCon still
        ' open.
        readers = cmds.ExecuteReader
        While readers.Read

            ' A NULL n_emple makes this assignment throw, which ends the check.
            empleado = readers("n_emple")

            If empleado = nombre Then
                comprobar_emple_inci_temp = True
                ' The jump skips the remaining rows but still reaches the Close calls below, so
                ' the reader and connection are released on a match as well.
                GoTo aqui
            Else
                ' Reassigned on every row that does not match. Only the value at the moment the
                ' loop ends or jumps is returned.
                comprobar_emple_inci_temp = False

            End If

        End While
aqui:
        readers.Close()
        readers = Nothing

        DBCon.Close()


    End Function


    '********************************************************************************************************************************************
    'llenar listbox con empleados en incidencia temporal
    Sub empleadosincidenciatemp()
        ' Fills ListBox2 from List_inc_temp with one line per row whose hora is still ahead of the
        ' current time of day. Each line shows n_emple, the type description from
        ' tipos_incidencia_temp and the time, separated by tabs. Like empleadosincidencia, it
        ' walks one reader on DBCon and runs each type lookup on DBCon2.
        Dim codempleado, incidencia, tipo As String
        Dim hora As Date

        With empleinci
            .ListBox2.Items.Clear()

            codempleado = "0,80"
            incidencia = "Empleado,Incidencia"

            With .ListBox2


                If DBCon IsNot Nothing Then
                    DBCon.Close()
                End If

                DBCon.Open()
                Dim cmduser As MySqlCommand
                cmduser = New MySqlCommand
                cmduser.Connection = DBCon
                cmduser.CommandText _
                = "SELECT * FROM List_inc_temp"
                cmduser.CommandType = CommandType.Text

                Dim readeruser As IDataReader


                ' This ExecuteReader has no Try, unlike the type lookup below, so a failure here
                ' goes up to the caller.
                readeruser = cmduser.ExecuteReader

                While readeruser.Read

                    ' This default is replaced on the next line. A NULL hora there raises an error
                    ' instead of leaving midnight.
                    hora = "00:00:00"


                    hora = readeruser("hora")
                    ' Only the time of day is compared, and Now includes seconds. At 10:30:15, for
                    ' example, an entry for 09:00 or 10:30 is left out and one for 11:00 is
                    ' listed. The date part of hora plays no role.
                    If hora.TimeOfDay < Now.TimeOfDay Then

                    Else


                        If DBCon2 IsNot Nothing Then
                            DBCon2.Close()
                        End If
                        DBCon2.Open()

                        Dim cmduser2 As MySqlCommand
                        cmduser2 = New MySqlCommand
                        cmduser2.Connection = DBCon2
                        cmduser2.CommandText _
                        = "SELECT * FROM tipos_incidencia_temp where id = @id;"
                        ' As in the other list, an n_inci value with no type row adds nothing, and
                        ' duplicates add one line each.
                        cmduser2.Parameters.AddWithValue("@id", readeruser("n_inci").ToString())
                        cmduser2.CommandType = CommandType.Text

                        Dim readeruser2 As IDataReader

                        Try
                            readeruser2 = cmduser2.ExecuteReader
                        Catch ex As Exception
                            ADD_aVISO("Error " & ex.ToString)
                            Exit Sub
                        End Try
                        While readeruser2.Read
                            tipo = readeruser2("descripcion")

                            ' ToShortTimeString uses the current culture's short time pattern, so
                            ' seconds are not shown.
                            .Items.Add(readeruser("N_emple") & vbTab & tipo & vbTab & hora.ToShortTimeString)

                        End While


                        readeruser2.Close()
                        readeruser2 = Nothing

                        DBCon2.Close()
                    End If
                End While
                readeruser.Close()
                readeruser = Nothing

                DBCon.Close()

            End With

        End With

    End Sub

    '********************************************************************************************************************************************
    'Iniciar IMP nominas
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Neither this handler nor the next has a Handles clause, so each runs only when attached
        ' elsewhere with AddHandler. Show opens inicio without blocking, unlike the ShowDialog
        ' used for empleinci.
        inicio.Show()
    End Sub
    '********************************************************************************************************************************************
    'Altas en Menu principal >> configurar
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' registro is likewise opened without blocking, and this call returns at once.
        registro.Show()
    End Sub
    '********************************************************************************************************************************************
    'Insertar horarios
    Sub insertnhorario()

        ' Adds one row to BSO.Horarios from the Nhorario form. Days are numbered 0 to 6 in the
        ' controls and map in that order to the column groups prefixed L, M, X, J, V, S and D.
        ' Each day has two entry and exit pairs, the HE1/HS1 and HE2/HS2 columns, plus a flag
        ' column ending in L. Times are sent exactly as typed, with no checks.
        With Nhorario
            ' Integers start at 0, so an unchecked day is stored as "0" and a checked day as "1".
            Dim labo_0, labo_1, labo_2, labo_3, labo_4, labo_5, labo_6 As Integer

            If .labo_0.Checked Then
                labo_0 = 1
            End If

            If .labo_1.Checked Then
                labo_1 = 1
            End If

            If .labo_2.Checked Then
                labo_2 = 1
            End If

            If .labo_3.Checked Then
                labo_3 = 1
            End If

            If .labo_4.Checked Then
                labo_4 = 1
            End If

            If .labo_5.Checked Then
                labo_5 = 1
            End If

            If .labo_6.Checked Then
                labo_6 = 1
            End If

            If DBCon IsNot Nothing Then
                DBCon.Close()
            End If

            DBCon.Open()

            ' The column list and the values list are matched by position. A column added to one
            ' list must go in the same place in the other.
            Dim query As String = "INSERT INTO BSO.Horarios(alias,LHE1,LHS1,LHE2,LHS2,LL,MHE1,MHS1,MHE2,MHS2,ML,XHE1,XHS1,XHE2,XHS2,XL,JHE1,JHS1,JHE2,JHS2,JL,VHE1,VHS1,VHE2,VHS2,VL,SHE1,SHS1,SHE2,SHS2,SL,DHE1,DHS1,DHE2,DHS2,DL) "

            query += "values( @ali,@hentr1_0,@hsal1_0,@hentr2_0,@hsal2_0,@labo_0" _
            & ",@hentr1_1,@hsal1_1,@hentr2_1,@hsal2_1,@labo_1" _
            & ",@hentr1_2,@hsal1_2,@hentr2_2,@hsal2_2,@labo_2" _
            & ",@hentr1_3,@hsal1_3,@hentr2_3,@hsal2_3,@labo_3" _
            & ",@hentr1_4,@hsal1_4,@hentr2_4,@hsal2_4,@labo_4" _
            & ",@hentr1_5,@hsal1_5,@hentr2_5,@hsal2_5,@labo_5" _
            & ",@hentr1_6,@hsal1_6,@hentr2_6,@hsal2_6,@labo_6" _
            & ")"

            Dim cmd As New MySqlCommand
            cmd.CommandText = query
            ' The alias is the text that llenarnumhorarios and llenarhorarios later show after the
            ' id in their pickers.
            cmd.Parameters.AddWithValue("@ali", .ali.Text)
            cmd.Parameters.AddWithValue("@hentr1_0", .hentr1_0.Text)
            cmd.Parameters.AddWithValue("@hsal1_0", .hsal1_0.Text)
            cmd.Parameters.AddWithValue("@hentr2_0", .hentr2_0.Text)
            cmd.Parameters.AddWithValue("@hsal2_0", .hsal2_0.Text)
            cmd.Parameters.AddWithValue("@labo_0", CStr(labo_0))
            cmd.Parameters.AddWithValue("@hentr1_1", .hentr1_1.Text)
            cmd.Parameters.AddWithValue("@hsal1_1", .hsal1_1.Text)
            cmd.Parameters.AddWithValue("@hentr2_1", .hentr2_1.Text)
            cmd.Parameters.AddWithValue("@hsal2_1", .hsal2_1.Text)
            cmd.Parameters.AddWithValue("@labo_1", CStr(labo_1))
            cmd.Parameters.AddWithValue("@hentr1_2", .hentr1_2.Text)
            cmd.Parameters.AddWithValue("@hsal1_2", .hsal1_2.Text)
            cmd.Parameters.AddWithValue("@hentr2_2", .hentr2_2.Text)
            cmd.Parameters.AddWithValue("@hsal2_2", .hsal2_2.Text)
            cmd.Parameters.AddWithValue("@labo_2", CStr(labo_2))
            cmd.Parameters.AddWithValue("@hentr1_3", .hentr1_3.Text)
            cmd.Parameters.AddWithValue("@hsal1_3", .hsal1_3.Text)
            cmd.Parameters.AddWithValue("@hentr2_3", .hentr2_3.Text)
            cmd.Parameters.AddWithValue("@hsal2_3", .hsal2_3.Text)
            cmd.Parameters.AddWithValue("@labo_3", CStr(labo_3))
            cmd.Parameters.AddWithValue("@hentr1_4", .hentr1_4.Text)
            cmd.Parameters.AddWithValue("@hsal1_4", .hsal1_4.Text)
            cmd.Parameters.AddWithValue("@hentr2_4", .hentr2_4.Text)
            cmd.Parameters.AddWithValue("@hsal2_4", .hsal2_4.Text)
            cmd.Parameters.AddWithValue("@labo_4", CStr(labo_4))
            cmd.Parameters.AddWithValue("@hentr1_5", .hentr1_5.Text)
            cmd.Parameters.AddWithValue("@hsal1_5", .hsal1_5.Text)
            cmd.Parameters.AddWithValue("@hentr2_5", .hentr2_5.Text)
            cmd.Parameters.AddWithValue("@hsal2_5", .hsal2_5.Text)
            cmd.Parameters.AddWithValue("@labo_5", CStr(labo_5))
            cmd.Parameters.AddWithValue("@hentr1_6", .hentr1_6.Text)
            cmd.Parameters.AddWithValue("@hsal1_6", .hsal1_6.Text)
            cmd.Parameters.AddWithValue("@hentr2_6", .hentr2_6.Text)
            cmd.Parameters.AddWithValue("@hsal2_6", .hsal2_6.Text)
            cmd.Parameters.AddWithValue("@labo_6", CStr(labo_6))
            cmd.CommandType = CommandType.Text
            cmd.Connection = DBCon
            cmd.ExecuteNonQuery()

            DBCon.Close()
        End With


    End Sub
    '********************************************************************************************************************************************
    'Actualizar horario (listhorarios >> Guardar Cambios)
    Public Sub actualizarhorario(ByVal id As Integer)

        ' Writes the listhorarios form back over the horarios row with the given id, using the
        ' same control and column pairs as insertnhorario. When no row has that id, the UPDATE
        ' matches nothing and no error is raised, so the call returns as if it had saved.
        With listhorarios
            Dim labo_0, labo_1, labo_2, labo_3, labo_4, labo_5, labo_6 As Integer

            If .labo_0.Checked Then
                labo_0 = 1
            End If

            If .labo_1.Checked Then
                labo_1 = 1
            End If

            If .labo_2.Checked Then
                labo_2 = 1
            End If

            If .labo_3.Checked Then
                labo_3 = 1
            End If

            If .labo_4.Checked Then
                labo_4 = 1
            End If

            If .labo_5.Checked Then
                labo_5 = 1
            End If

            If .labo_6.Checked Then
                labo_6 = 1
            End If

            If DBCon IsNot Nothing Then
                DBCon.Close()
            End If

            DBCon.Open()

            ' Same column-to-control mapping as insertnhorario.
            Dim query As String = "UPDATE horarios SET alias=@ali" _
            & ",LHE1=@hentr1_0,LHS1=@hsal1_0,LHE2=@hentr2_0,LHS2=@hsal2_0,LL=@labo_0" _
            & ",MHE1=@hentr1_1,MHS1=@hsal1_1,MHE2=@hentr2_1,MHS2=@hsal2_1,ML=@labo_1" _
            & ",XHE1=@hentr1_2,XHS1=@hsal1_2,XHE2=@hentr2_2,XHS2=@hsal2_2,XL=@labo_2" _
            & ",JHE1=@hentr1_3,JHS1=@hsal1_3,JHE2=@hentr2_3,JHS2=@hsal2_3,JL=@labo_3" _
            & ",VHE1=@hentr1_4,VHS1=@hsal1_4,VHE2=@hentr2_4,VHS2=@hsal2_4,VL=@labo_4" _
            & ",SHE1=@hentr1_5,SHS1=@hsal1_5,SHE2=@hentr2_5,SHS2=@hsal2_5,SL=@labo_5" _
            & ",DHE1=@hentr1_6,DHS1=@hsal1_6,DHE2=@hentr2_6,DHS2=@hsal2_6,DL=@labo_6" _
            & " WHERE id = @id"

            Dim cmd As New MySqlCommand
            cmd.CommandText = query
            cmd.Parameters.AddWithValue("@ali", .ali.Text)
            cmd.Parameters.AddWithValue("@hentr1_0", .hentr1_0.Text)
            cmd.Parameters.AddWithValue("@hsal1_0", .hsal1_0.Text)
            cmd.Parameters.AddWithValue("@hentr2_0", .hentr2_0.Text)
            cmd.Parameters.AddWithValue("@hsal2_0", .hsal2_0.Text)
            cmd.Parameters.AddWithValue("@labo_0", CStr(labo_0))
            cmd.Parameters.AddWithValue("@hentr1_1", .hentr1_1.Text)
            cmd.Parameters.AddWithValue("@hsal1_1", .hsal1_1.Text)
            cmd.Parameters.AddWithValue("@hentr2_1", .hentr2_1.Text)
            cmd.Parameters.AddWithValue("@hsal2_1", .hsal2_1.Text)
            cmd.Parameters.AddWithValue("@labo_1", CStr(labo_1))
            cmd.Parameters.AddWithValue("@hentr1_2", .hentr1_2.Text)
            cmd.Parameters.AddWithValue("@hsal1_2", .hsal1_2.Text)
            cmd.Parameters.AddWithValue("@hentr2_2", .hentr2_2.Text)
            cmd.Parameters.AddWithValue("@hsal2_2", .hsal2_2.Text)
            cmd.Parameters.AddWithValue("@labo_2", CStr(labo_2))
            cmd.Parameters.AddWithValue("@hentr1_3", .hentr1_3.Text)
            cmd.Parameters.AddWithValue("@hsal1_3", .hsal1_3.Text)
            cmd.Parameters.AddWithValue("@hentr2_3", .hentr2_3.Text)
            cmd.Parameters.AddWithValue("@hsal2_3", .hsal2_3.Text)
            cmd.Parameters.AddWithValue("@labo_3", CStr(labo_3))
            cmd.Parameters.AddWithValue("@hentr1_4", .hentr1_4.Text)
            cmd.Parameters.AddWithValue("@hsal1_4", .hsal1_4.Text)
            cmd.Parameters.AddWithValue("@hentr2_4", .hentr2_4.Text)
            cmd.Parameters.AddWithValue("@hsal2_4", .hsal2_4.Text)
            cmd.Parameters.AddWithValue("@labo_4", CStr(labo_4))
            cmd.Parameters.AddWithValue("@hentr1_5", .hentr1_5.Text)
            cmd.Parameters.AddWithValue("@hsal1_5", .hsal1_5.Text)
            cmd.Parameters.AddWithValue("@hentr2_5", .hentr2_5.Text)
            cmd.Parameters.AddWithValue("@hsal2_5", .hsal2_5.Text)
            cmd.Parameters.AddWithValue("@labo_5", CStr(labo_5))
            cmd.Parameters.AddWithValue("@hentr1_6", .hentr1_6.Text)
            cmd.Parameters.AddWithValue("@hsal1_6", .hsal1_6.Text)
            cmd.Parameters.AddWithValue("@hentr2_6", .hentr2_6.Text)
            cmd.Parameters.AddWithValue("@hsal2_6", .hsal2_6.Text)
            cmd.Parameters.AddWithValue("@labo_6", CStr(labo_6))
            ' The id is the only value not read from the form. The caller supplies it, and it
            ' selects the single row to change.
            cmd.Parameters.AddWithValue("@id", id)
            cmd.CommandType = CommandType.Text
            cmd.Connection = DBCon
            cmd.ExecuteNonQuery()

            DBCon.Close()
        End With

    End Sub
    '********************************************************************************************************************************************
    'llenar NUm selector de numero de hor
    Sub llenarnumhorarios()

        ' Rebuilds snhorario from scratch, with the prompt at index 0 and each schedule after it
        ' in the order the select returns them.
        listhorarios.snhorario.Items.Clear()

        ' A setting of "2" gives the English prompt. "1", or any other value, gives the Spanish
        ' one.
        Select Case My.Settings.idioma

            Case "1"
                listhorarios.snhorario.Items.Add("Escoja Horario")
            Case "2"
                listhorarios.snhorario.Items.Add("Choose Schedule")
            Case Else
                listhorarios.snhorario.Items.Add("Escoja Horario")

        End Select


        ' Selecting the prompt means no schedule is picked until the user chooses one.
        listhorarios.snhorario.SelectedIndex = 0

        If DBCon IsNot Nothing Then
            DBCon.Close()
        End If

        DBCon.Open()
        Dim cmduser As MySqlCommand
        cmduser = New MySqlCommand
        cmduser.Connection = DBCon
        cmduser.CommandText _
        = "SELECT * FROM horarios"
        cmduser.CommandType = CommandType.Text

        Dim readeruser As IDataReader

        Try
            ' If the select fails, the picker keeps only the selected prompt, and DBCon stays open
            ' until the next routine closes it before its own Open.
            readeruser = cmduser.ExecuteReader
        Catch ex As Exception
            ADD_aVISO("Error - " & ex.ToString)
            Exit Sub
        End Try

        While readeruser.Read
            ' Each item reads as id, a space, then alias. The id is therefore the text before the
            ' first space, even when the alias contains spaces.
            listhorarios.snhorario.Items.Add(readeruser("id") & " " & readeruser("alias"))

        End While
        readeruser.Close()
        readeruser = Nothing

        DBCon.Close()


    End Sub

    '********************************************************************************************************************************************
    'llenar combo de horarios
    Sub llenarhorarios()

        ' Fills the horario pickers on listusu and alta_usuarios from the same rows. Both lists
        ' hold identical items in identical positions, with the prompt first.
        listusu.horario.Items.Clear()
        alta_usuarios.horario.Items.Clear()

        Select Case My.Settings.idioma

            Case "1"
                listusu.horario.Items.Add("Escoja Horario")
                alta_usuarios.horario.Items.Add("Escoja Horario")
            Case "2"
                listusu.horario.Items.Add("Choose Schedule")
                alta_usuarios.horario.Items.Add("Choose Schedule")
            Case Else
                listusu.horario.Items.Add("Escoja Horario")
                alta_usuarios.horario.Items.Add("Escoja Horario")


        End Select


        ' Both pickers are reset to the prompt, so any earlier choice is cleared on every refill.
        listusu.horario.SelectedIndex = 0
        alta_usuarios.horario.SelectedIndex = 0


        If DBCon IsNot Nothing Then
            DBCon.Close()
        End If

        DBCon.Open()
        Dim cmduser As MySqlCommand
        cmduser = New MySqlCommand
        cmduser.Connection = DBCon
        cmduser.CommandText _
        = "SELECT * FROM horarios"
        cmduser.CommandType = CommandType.Text

        Dim readeruser As IDataReader

        Try
            ' On a failed select, both pickers keep just the prompt.
            readeruser = cmduser.ExecuteReader
        Catch ex As Exception
            ADD_aVISO("Error - " & ex.ToString)
            Exit Sub
        End Try

        While readeruser.Read
            ' Uses the same id, space, alias text as snhorario, so the id can be split off the
            ' selected item in the same way.
            listusu.horario.Items.Add(readeruser("id") & " " & readeruser("alias"))
            alta_usuarios.horario.Items.Add(readeruser("id") & " " & readeruser("alias"))

        End While
        readeruser.Close()
        readeruser = Nothing

        DBCon.Close()


    End Sub

End Class
