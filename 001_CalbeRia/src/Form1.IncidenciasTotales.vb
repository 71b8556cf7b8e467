' Holds Form1 routines that read and write a MySQL database through the shared DBCon connection
' and show the results on other forms. Each routine closes DBCon before opening it, so it starts
' from a closed connection, and closes it again at the end of the normal path. Read errors are
' passed to ADD_aVISO and the routine returns early, while the two update routines let exceptions
' reach their caller. The largest routine rebuilds a work table holding each user's total incident
' time over a date range. It walks the users on a second connection, DBCon3, runs the per-user
' queries on DBCon, and then calls showgridtotal_inc.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Media
Imports Microsoft.Win32
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads row idu of usuarios and puts its DF state word on fich_man.estadoact. With several
    ''' matching rows the last one wins, and a DF code the current language does not expect leaves
    ''' the label as it was.
    ''' </summary>
    Sub fichman(ByVal idu As String)

        ' Closing first lets the Open below work even if an earlier routine left the connection
        ' open.
        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If

        DBCon.Open()

        Dim COMMAND As MySqlCommand

        Dim reader As IDataReader

        COMMAND = New MySqlCommand
        COMMAND.Connection = DBCon
        COMMAND.CommandText = "SELECT * FROM usuarios where id = @id;"
        COMMAND.Parameters.AddWithValue("@id", idu)
        COMMAND.CommandType = CommandType.Text
        Try
            ' On failure the error is shown through ADD_aVISO and the method returns without
            ' touching the label.
            reader = COMMAND.ExecuteReader()
        Catch myerror As Exception
            ADD_aVISO("Error - " + myerror.ToString())
            Exit Sub
        End Try

        While reader.Read()

            ' Language "2" expects the codes o/i, while "1" and any other setting expect f/d. For
            ' example, with idioma "2" a stored "f" sets nothing.
            Select Case My.Settings.idioma
                Case "1"

                    Select Case (reader("DF"))
                        Case "f"
                            fich_man.estadoact.Text = "Fuera"
                        Case "d"
                            fich_man.estadoact.Text = "Dentro"
                    End Select

                Case "2"
                    Select Case (reader("DF"))
                        Case "o"
                            fich_man.estadoact.Text = "Outside"
                        Case "i"
                            fich_man.estadoact.Text = "Inside"
                    End Select
                Case Else
                    Select Case (reader("DF"))
                        Case "f"
                            fich_man.estadoact.Text = "Fuera"
                        Case "d"
                            fich_man.estadoact.Text = "Dentro"
                    End Select
            End Select

        End While
        reader.Close()
        reader = Nothing



        DBCon.Close()



    End Sub
    ''' <summary>
    ''' Binds fich_man.DataGrid4 to the fichajes rows between the two dates typed in fechalistados1
    ''' and fechalistados2, sorted by date and then time. It covers all users when the first list
    ''' entry is selected, otherwise only the chosen user.
    ''' </summary>
    Sub showgridmanual()
        Dim separador As Integer = 1
        With fich_man

            Dim COMMAND As MySqlCommand
            COMMAND = New MySqlCommand
            If Not DBCon Is Nothing Then
                DBCon.Close()
            End If

            DBCon.Open()
            COMMAND.Connection = DBCon

            Dim dataA As MySqlDataAdapter
            Dim reader As IDataReader
            Dim ds As DataSet
            Dim longitud As Integer
            Dim ctexto As String
            Dim codusuario As String
            ' The user code is the text before the first space of the selected entry, so "AB12 -
            ' Ana" gives "AB12", which is lowercased to "ab12" for the filter. With no space in
            ' the entry, codusuario stays Nothing.
            longitud = Len(.usuarioslistados.SelectedItem.ToString())
            For c As Integer = 1 To longitud
                ctexto = Mid(.usuarioslistados.SelectedItem.ToString(), c, 1)
                If ctexto = " " Then
                    codusuario = Mid(.usuarioslistados.SelectedItem.ToString(), 1, c - 1)
                    Exit For
                End If
            Next

            ' Index 0 stands for every user and returns all columns with no user filter; other
            ' entries return only id, usuario, fecha, hora and ES.
            If .usuarioslistados.SelectedIndex = 0 Then
                COMMAND.CommandText = "SELECT * FROM fichajes where fecha between @fecha1 And @fecha2  order by Fecha ASC, Hora ASC"
            Else
                COMMAND.CommandText = "SELECT id,usuario,fecha,hora,ES FROM fichajes where (codusuario = @codusuario)and (fecha between @fecha1 And @fecha2)   order by Fecha ASC, Hora ASC"
                COMMAND.Parameters.AddWithValue("@codusuario", LCase(codusuario))
            End If
            ' The dates go in as the raw text of the boxes, so the between test depends on how the
            ' server compares that text with fecha.
            COMMAND.Parameters.AddWithValue("@fecha1", .fechalistados1.Text)
            COMMAND.Parameters.AddWithValue("@fecha2", .fechalistados2.Text)

            COMMAND.CommandType = CommandType.Text
            COMMAND.Connection = DBCon

            dataA = New MySqlDataAdapter(COMMAND)
            ds = New DataSet()
            dataA.Fill(ds)
            ' The grid shows the first table's default view, and DBCon can be closed right after
            ' because the DataSet already holds the rows.
            .DataGrid4.DataSource = ds.Tables(0).DefaultView
            DBCon.Close()

            Dim mitad_filas As Integer
            Dim gridrows As Integer = .DataGrid4.RowCount
            If mitad_filas Mod 2 = 0 Then
                mitad_filas = gridrows / 2
            Else
                mitad_filas = (gridrows + 1) / 2
            End If



            If Not DBCon Is Nothing Then
                DBCon.Close()
            End If

            DBCon.Open()

            Dim COMMAND2 As MySqlCommand

            COMMAND2 = New MySqlCommand
            COMMAND2.Connection = DBCon

            If .usuarioslistados.SelectedIndex = 0 Then
                COMMAND2.CommandText = "SELECT * FROM fichajes where fecha between @fecha1 And @fecha2"
            Else
                COMMAND2.CommandText = "SELECT usuario,fecha,hora,ES FROM fichajes where (codusuario = @codusuario)and (fecha between @fecha1 And @fecha2)"
                ' This second query takes the user code as the text before the first " - ",
                ' without lowercasing. So "AB12 - Ana" gives "AB12" here but "ab12" in the first
                ' query.
                COMMAND2.Parameters.AddWithValue("@codusuario", Split(.usuarioslistados.SelectedItem.ToString, " - ")(0))
            End If
            COMMAND2.Parameters.AddWithValue("@fecha1", .fechalistados1.Text)
            COMMAND2.Parameters.AddWithValue("@fecha2", .fechalistados2.Text)

            COMMAND2.CommandType = CommandType.Text

            Try
                ' A failure is reported through ADD_aVISO, and by then the grid has already been
                ' bound by the first query.
                reader = COMMAND2.ExecuteReader()
            Catch myerror As Exception
                ADD_aVISO("Error - " + myerror.ToString())
                Exit Sub
            End Try

            reader = Nothing
            DBCon.Close()
        End With
    End Sub
    ''' <summary>
    ''' Leaves the value of configuracion row id in tvalor. An empty value becomes 0.
    ''' </summary>
    Sub recuperar_configuracion(ByVal id As Integer)

        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If

        DBCon.Open()

        Dim COMMAND As MySqlCommand

        Dim reader As IDataReader

        COMMAND = New MySqlCommand
        COMMAND.Connection = DBCon
        ' id is an Integer, so only digits are joined into the SQL text.
        COMMAND.CommandText = "SELECT valor FROM configuracion where id = " + CStr(id)

        COMMAND.CommandType = CommandType.Text
        Try
            ' When the query fails, tvalor is left untouched and the empty-to-0 step is skipped.
            reader = COMMAND.ExecuteReader()
        Catch myerror As Exception
            ADD_aVISO("Error - " + myerror.ToString())
            Exit Sub
        End Try

        ' With several rows the last valor wins. With no row, tvalor keeps whatever an earlier
        ' call left in it.
        While reader.Read()
            tvalor = (reader("valor"))
        End While

        reader.Close()
        reader = Nothing
        DBCon.Close()

        If tvalor = "" Then tvalor = 0

    End Sub
    ''' <summary>
    ''' Stores valor as the IP of terminal row id. Errors are not caught here and reach the caller.
    ''' </summary>
    Sub UPDATE_TERMINALES(ByVal valor As String, ByVal id As Integer)

        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If

        DBCon.Open()

        Dim COMMAND As MySqlCommand


        COMMAND = New MySqlCommand
        COMMAND.Connection = DBCon
        ' The IP travels as a parameter, and only the digits of id are joined into the text,
        ' inside quotes.
        COMMAND.CommandText = "update CONFITERMINALES set IP= @ip Where ID = '" + CStr(id) + "'"
        COMMAND.Parameters.AddWithValue("@ip", valor)
        COMMAND.CommandType = CommandType.Text
        COMMAND.ExecuteNonQuery()

        DBCon.Close()

    End Sub
    ''' <summary>
    ''' Stores valor as the value of configuracion row id. Errors are not caught here and reach the
    ''' caller.
    ''' </summary>
    Sub UPDATE_CONFIGURACION(ByVal valor As String, ByVal id As Integer)
        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If

        DBCon.Open()

        Dim COMMAND As MySqlCommand

        COMMAND = New MySqlCommand
        COMMAND.Connection = DBCon
        ' As in UPDATE_TERMINALES, valor is a parameter and id is joined in as quoted digits.
        COMMAND.CommandText = "update CONFIGURACION set valor = @valor Where ID = '" + CStr(id) + "'"
        COMMAND.Parameters.AddWithValue("@valor", valor)
        COMMAND.CommandType = CommandType.Text
        COMMAND.ExecuteNonQuery()

        DBCon.Close()

    End Sub
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Stopping the timers keeps their Tick handlers from running while the form shuts down,
        ' and hiding NotifyIcon1 takes its icon out of the notification area.
        Timer1.Enabled = False
        Timer4.Enabled = False
        Timer9.Enabled = False
        NotifyIcon1.Visible = False

    End Sub
    ''' <summary>
    ''' Rebuilds temporal_inc_total with one row per user. Each row holds the summed length of that
    ''' user's incidencias between the dates in inctotsl's two boxes, and showgridtotal_inc is
    ''' called at the end.
    ''' </summary>
    Sub creartablaincidenciastotales()

        Dim fila As Integer = 0

        Dim hoy As String = Format(Now.Date, "yyyy/MM/dd")
        Dim tabla_temporal As String = "temporal_inc_total"

        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If


        DBCon.Open()
        Dim COMMANDsm As MySqlCommand
        Try

            COMMANDsm = New MySqlCommand
            ' Dropping first makes each run start from an empty table. The error raised when the
            ' table does not exist yet is swallowed.
            COMMANDsm.CommandText = "drop table " + tabla_temporal
            COMMANDsm.CommandType = CommandType.Text
            COMMANDsm.Connection = DBCon
            COMMANDsm.ExecuteNonQuery()


        Catch ex As Exception


        End Try


        DBCon.Close()

        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()
        ' The table lives in schema BSO. These create and alter steps run outside any Try, so a
        ' failure here goes to the caller. All added columns are varchar(40), so totals are stored
        ' as text such as "27:05:03".
        Dim sSQ As String = "CREATE TABLE `BSO`.`" + tabla_temporal + "` (  `id` int(11) NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
        Dim COMMAND As MySqlCommand = New MySqlCommand()
        COMMAND.CommandText = sSQ : COMMAND.CommandType = CommandType.Text : COMMAND.Connection = DBCon
        COMMAND.ExecuteNonQuery()


        sSQ = "ALTER TABLE `BSO`.`" + tabla_temporal + "` ADD COLUMN `codusuario` varchar(40) NULL DEFAULT NULL;"
        COMMAND = New MySqlCommand()
        COMMAND.CommandText = sSQ : COMMAND.CommandType = CommandType.Text : COMMAND.Connection = DBCon
        COMMAND.ExecuteNonQuery()

        sSQ = "ALTER TABLE `BSO`.`" + tabla_temporal + "` ADD COLUMN `usuario` varchar(40) NULL DEFAULT NULL;"
        COMMAND = New MySqlCommand()
        COMMAND.CommandText = sSQ : COMMAND.CommandType = CommandType.Text : COMMAND.Connection = DBCon
        COMMAND.ExecuteNonQuery()

        sSQ = "ALTER TABLE `BSO`.`" + tabla_temporal + "` ADD COLUMN `fecha_inicio` varchar(40) NULL DEFAULT NULL;"
        COMMAND = New MySqlCommand()
        COMMAND.CommandText = sSQ : COMMAND.CommandType = CommandType.Text : COMMAND.Connection = DBCon
        COMMAND.ExecuteNonQuery()

        sSQ = "ALTER TABLE `BSO`.`" + tabla_temporal + "` ADD COLUMN `fecha_fin` varchar(40) NULL DEFAULT NULL;"
        COMMAND = New MySqlCommand()
        COMMAND.CommandText = sSQ : COMMAND.CommandType = CommandType.Text : COMMAND.Connection = DBCon
        COMMAND.ExecuteNonQuery()

        sSQ = "ALTER TABLE `BSO`.`" + tabla_temporal + "` ADD COLUMN `Horas_Incidencia` varchar(40) NULL DEFAULT NULL;"
        COMMAND = New MySqlCommand()
        COMMAND.CommandText = sSQ : COMMAND.CommandType = CommandType.Text : COMMAND.Connection = DBCon
        COMMAND.ExecuteNonQuery()


        DBCon.Close()
        ' Users are read on DBCon3 because that reader stays open for the whole loop. A MySQL
        ' connection allows only one open reader at a time, and DBCon is needed meanwhile for the
        ' per-user queries and inserts.
        If Not DBCon3 Is Nothing Then
            DBCon3.Close()
        End If

        DBCon3.Open()

        Dim COMMAND3 As MySqlCommand
        Dim reader3 As IDataReader
        COMMAND3 = New MySqlCommand
        COMMAND3.Connection = DBCon3
        COMMAND3.CommandText = "SELECT * FROM usuarios"

        COMMAND3.CommandType = CommandType.Text
        Try
            reader3 = COMMAND3.ExecuteReader()
        Catch myerror As Exception
            ADD_aVISO("Error " + myerror.ToString())
            Exit Sub
        End Try

        Dim id As String
        Dim nombre As String

        Dim hie As Date
        Dim horasincidencia As Date
        Dim acumincidencia As Date

        Dim hf As String
        Dim THF As Date

        While reader3.Read()
            ' These values are reset for each user so one user's total does not carry into the
            ' next. CDate of a bare time gives midnight of 1 January, year 1, which the day count
            ' below relies on.
            horasincidencia = CDate("00:00:00")
            hie = CDate("00:00:00")
            acumincidencia = CDate("00:00:00")
            THF = CDate("00:00:00")
            fila = fila + 1
            id = (reader3("id"))
            nombre = (reader3("name"))
            Dim COMMAND2 As MySqlCommand
            Dim reader2 As IDataReader
            If Not DBCon Is Nothing Then
                DBCon.Close()
            End If

            DBCon.Open()

            COMMAND2 = New MySqlCommand
            COMMAND2.Connection = DBCon
            COMMAND2.CommandText = "SELECT * FROM incidencias where (codusuario = @codusuario) and (fecha between @fecha1 And @fecha2)"
            COMMAND2.Parameters.AddWithValue("@codusuario", id)
            COMMAND2.Parameters.AddWithValue("@fecha1", inctotsl.fechalistadosemp1.Text)
            COMMAND2.Parameters.AddWithValue("@fecha2", inctotsl.fechalistadosemp2.Text)
            COMMAND2.CommandType = CommandType.Text
            Try
                reader2 = COMMAND2.ExecuteReader()
            Catch myerror As Exception
                ' A failure here closes both connections and returns. The table keeps the rows
                ' inserted so far, and showgridtotal_inc is not called.
                ADD_aVISO("Error - " + myerror.ToString())
                DBCon.Close()
                DBCon3.Close()
                Exit Sub
            End Try


            While reader2.Read()
                Try
                    ' A NULL hora_final makes the String conversion throw, so hf becomes "" and
                    ' that open incident is left out of the total.
                    hf = (reader2("hora_final"))
                Catch ex As Exception
                    hf = ""
                End Try

                If hf = "" Then
                Else
                    THF = (reader2("hora_final"))
                    hie = (reader2("hora_inicio"))
                    Try
                        ' The result of sTiempo(start, end) must be text that CDate accepts. If
                        ' that step throws, the length is taken as 24 hours minus sTiempo(end,
                        ' start). For example, if that gives 20:00:00, the incident counts as
                        ' 04:00:00.
                        horasincidencia = CDate(sTiempo(hie, THF))
                    Catch ex As Exception
                        horasincidencia = CDate("00:00:00")
                        Dim tiempo_inverso As Date = CDate(sTiempo(THF, hie))

                        horasincidencia = horasincidencia.AddHours(24)
                        horasincidencia = horasincidencia.AddHours(-(tiempo_inverso.Hour))
                        horasincidencia = horasincidencia.AddMinutes(-(tiempo_inverso.Minute))
                        horasincidencia = horasincidencia.AddSeconds(-(tiempo_inverso.Second))


                    End Try

                    ' Only the hour, minute and second are added, and overflow past 24 hours moves
                    ' acumincidencia into later days. For example, 20:00:00 plus 07:05:03 gives 2
                    ' January at 03:05:03.
                    acumincidencia = acumincidencia.AddHours(horasincidencia.Hour)
                    acumincidencia = acumincidencia.AddMinutes(horasincidencia.Minute)
                    acumincidencia = acumincidencia.AddSeconds(horasincidencia.Second)
                    hie = CDate("00:00:00")
                    THF = CDate("00:00:00")
                End If

            End While
            reader2.Close()
            reader2 = Nothing
            DBCon.Close()

            Dim horas As String = "0"
            Dim minutos As String = "0"
            Dim segundos As String = "0"
            Dim total_incidencia As String = "0"

            ' Each day beyond the first adds 24 hours, so day 2 at 03:05:03 gives horas 27 and the
            ' total "27:05:03". A user with no counted incidents gets "00:00:00".
            If acumincidencia.Day <> 1 Then
                horas = 24 * (acumincidencia.Day - 1)
            End If
            horas = Int(horas) + acumincidencia.Hour
            ' Single-digit parts get a leading zero, so 3 becomes "03". Hours of 100 or more are
            ' kept as they are.
            If Len(horas) = 1 Then
                horas = "0" + horas
            End If
            minutos = acumincidencia.Minute
            If Len(minutos) = 1 Then
                minutos = "0" + minutos
            End If
            segundos = acumincidencia.Second

            If Len(segundos) = 1 Then
                segundos = "0" + segundos

            End If
            total_incidencia = horas + ":" + minutos + ":" + segundos

            If Not DBCon Is Nothing Then
                DBCon.Close()
            End If
            DBCon.Open()

            Dim comett As MySqlCommand

            comett = New MySqlCommand
            ' Every user gets a row, even with a zero total, and the chosen range is copied in as
            ' text beside the total.
            comett.CommandText = "INSERT INTO " + tabla_temporal + " (codusuario,usuario,fecha_inicio,fecha_fin, horas_incidencia) values(@codusuario,@usuario,@fecha_inicio,@fecha_fin, @horas_incidencia)"
            comett.Parameters.AddWithValue("@codusuario", id)
            comett.Parameters.AddWithValue("@usuario", nombre)
            comett.Parameters.AddWithValue("@fecha_inicio", inctotsl.fechalistadosemp1.Text)
            comett.Parameters.AddWithValue("@fecha_fin", inctotsl.fechalistadosemp2.Text)
            comett.Parameters.AddWithValue("@horas_incidencia", total_incidencia)
            comett.CommandType = CommandType.Text
            comett.Connection = DBCon
            comett.ExecuteNonQuery()



            DBCon.Close()

        End While

        reader3 = Nothing

        DBCon3.Close()
        ' The grid is refreshed only after every user's row has been inserted.
        showgridtotal_inc()

    End Sub

End Class
