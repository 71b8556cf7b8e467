' Builds a table of total worked time per user between the two dates typed in the fichtotal form,
' then shows it in that form's grid. The table temporal_total is rebuilt on each run and gets one
' row for every row of usuarios. Each user's clock records are read in date and time order and
' paired: every non-entry record closes the time since the last entry. The durations are summed in
' a DateTime used as a counter and written as H:MM:SS text. DBCon3 keeps the user reader open
' while DBCon is reopened for each user's query and insert; the rest of the partial class covers
' connection setup, remote error reports, the company record, configuration files and language
' choice.
Imports System.IO
Imports MySql.Data.MySqlClient

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Ponemos la configuracion de la conexion externa

    'Ponemos conexións perma

    Public Sub creartablatempfichajestotales()

        'Borramos tabla temporl anterior
        Dim fecha_Actual As String
        fecha_Actual = Format(Now.Date, "yyyy/MM/dd")
        ' The same name is used for the DROP, CREATE, ALTER and INSERT below, so they all hit one
        ' table; showgridtotal reads it under the literal name temporal_total.
        Dim Tabla_imp As String = "temporal_total"

        'Obtenemos el numero de empleados.
        Dim numero_empleados As Integer = 0
        Dim nombre_empladoquery As String
        Dim hora_entrada As DateTime
        Dim hora_salida As DateTime
        Dim tiempo_excedente_entrada As DateTime
        Dim tiempo_excedente_salida As DateTime
        Dim tiempo_excedente_regular As DateTime
        Dim tipo_fichaje As String
        Dim tiempo_total_trabajado As DateTime
        Dim hora_total As String

        'borramos tabla temporal
        If (Not DBCon Is Nothing) Then
            ' Closing first keeps Open from throwing when another method left the shared
            ' connection open; the same close-then-open pattern comes before each Open here.
            DBCon.Close()
        End If
        DBCon.Open()
        'Borramos el archivo que habia resagado
        Try
            Dim commandd As New MySqlCommand
            ' The table is dropped on each run so totals from an earlier listing never mix in; the
            ' empty Catch absorbs the error when the table does not exist yet, as on the first
            ' run.
            commandd.CommandText = "drop table " + Tabla_imp
            commandd.CommandType = CommandType.Text
            commandd.Connection = DBCon
            commandd.ExecuteNonQuery()
        Catch

        End Try

        DBCon.Close()

        If (Not DBCon Is Nothing) Then
            DBCon.Close()
        End If
        DBCon.Open()
        Dim create_cmd_tab As String

        ' The table starts with only the auto-increment key, and the five columns follow as
        ' separate ALTER statements, all varchar(40), so hours are stored as text. CREATE names
        ' BSO explicitly, while the INSERT relies on the connection's default database, which
        ' Conexion sets to BSO.
        create_cmd_tab = "CREATE TABLE `BSO`.`" + Tabla_imp + "` (" + _
          "  `id` int(11) NULL AUTO_INCREMENT," + _
          "  PRIMARY KEY (`id`)) ENGINE=InnoDB;"

        Dim command As MySqlCommand = New MySqlCommand()

        command.CommandText = create_cmd_tab
        command.CommandType = CommandType.Text
        command.Connection = DBCon

        command.ExecuteNonQuery()

        'añadimos la columna
        create_cmd_tab = "ALTER TABLE `BSO`.`" + Tabla_imp + "` ADD COLUMN `codusuario` varchar(40) NULL DEFAULT NULL;"
        ' Each ALTER gets a new command and runs in order; if one fails, the exception leaves the
        ' method before any user is read.
        command = New MySqlCommand()
        command.CommandText = create_cmd_tab
        command.CommandType = CommandType.Text
        command.Connection = DBCon
        command.ExecuteNonQuery()

        'añadimos la columna
        create_cmd_tab = "ALTER TABLE `BSO`.`" + Tabla_imp + "` ADD COLUMN `usuario` varchar(40) NULL DEFAULT NULL;"
        command = New MySqlCommand()
        command.CommandText = create_cmd_tab
        command.CommandType = CommandType.Text
        command.Connection = DBCon
        command.ExecuteNonQuery()

        'añadimos la columna
        create_cmd_tab = "ALTER TABLE `BSO`.`" + Tabla_imp + "` ADD COLUMN `fecha_inicio` varchar(40) NULL DEFAULT NULL;"
        command = New MySqlCommand()
        command.CommandText = create_cmd_tab
        command.CommandType = CommandType.Text
        command.Connection = DBCon
        command.ExecuteNonQuery()

        'añadimos la columna
        create_cmd_tab = "ALTER TABLE `BSO`.`" + Tabla_imp + "` ADD COLUMN `fecha_fin` varchar(40) NULL DEFAULT NULL;"
        command = New MySqlCommand()
        command.CommandText = create_cmd_tab
        command.CommandType = CommandType.Text
        command.Connection = DBCon
        command.ExecuteNonQuery()

        'añadimos la columna
        create_cmd_tab = "ALTER TABLE `BSO`.`" + Tabla_imp + "` ADD COLUMN `Horas_Trabajadas` varchar(40) NULL DEFAULT NULL;"
        command = New MySqlCommand()
        command.CommandText = create_cmd_tab
        command.CommandType = CommandType.Text
        command.Connection = DBCon
        command.ExecuteNonQuery()

        DBCon.Close()

        ' A second connection is needed because MySQL allows one open reader per connection, and
        ' Reader13 stays open while DBCon runs the record query and the insert for each user.
        If (Not DBCon3 Is Nothing) Then
            DBCon3.Close()
        End If
        DBCon3.Open()
        Dim Command13 As MySqlCommand
        Command13 = New MySqlCommand()
        Command13.Connection = DBCon3
        Command13.CommandText = "SELECT * FROM usuarios"
        Command13.CommandType = CommandType.Text
        Dim Reader13 As IDataReader
        Dim cod_u As String
        ' If the user query fails, the error goes to ADD_aVISO and the method ends, leaving the
        ' new table empty and the grid not refreshed.
        Try
            Reader13 = Command13.ExecuteReader()
        Catch ex As Exception
            ADD_aVISO("Error " + ex.ToString)
            Exit Sub
        End Try

        While Reader13.Read()

            ' The counters restart for each user so no open entry or total carries over to the
            ' next one; the value 00:00:00 falls on day 1, which the hour formatting after the
            ' loop relies on.
            hora_entrada = CDate("00:00:00")
            hora_salida = CDate("00:00:00")
            tiempo_excedente_entrada = CDate("00:00:00")
            tiempo_excedente_salida = CDate("00:00:00")
            tiempo_excedente_regular = CDate("00:00:00")

            numero_empleados = numero_empleados + 1
            ' The id is kept as text; it filters the record query and is also stored as codusuario
            ' in the result row.
            cod_u = Reader13("id")
            nombre_empladoquery = Reader13("name")

            'Creamos la formula para calcular los totales por el tipo de calculo del listado de excedentes.
            '------------------------------------------------------------------------------------------------------------------------
            If (Not DBCon Is Nothing) Then
                DBCon.Close()
            End If
            DBCon.Open()
            Dim Command7 As MySqlCommand
            Command7 = New MySqlCommand()
            Command7.Connection = DBCon

            ' Both dates are passed as the text typed in the form, and BETWEEN includes both ends;
            ' ordering by Fecha then Hora is what pairs each exit with the entry just before it.
            Command7.CommandText = "SELECT * FROM fichajes where (codusuario = @codusuario) and (fecha between @fecha1 And @fecha2)  order by Fecha ASC, Hora ASC"
            Command7.Parameters.AddWithValue("@codusuario", cod_u)
            Command7.Parameters.AddWithValue("@fecha1", fichtotal.fechalistadosemp1.Text)
            Command7.Parameters.AddWithValue("@fecha2", fichtotal.fechalistadosemp2.Text)

            Command7.CommandType = CommandType.Text


            Dim Reader7 As IDataReader

            Try
                Reader7 = Command7.ExecuteReader()
            Catch ex As Exception
                ADD_aVISO("Error - " + ex.ToString)
                DBCon.Close()
                DBCon3.Close()
                Exit Sub
            End Try

            ' A second entry before an exit replaces the first one. An exit with no entry is
            ' paired with 00:00:00, because hora_entrada is reset after each pair.
            While Reader7.Read()

                tipo_fichaje = Reader7("ES")


                ' The three branches differ only in the entry word: "Input" when idioma is "2",
                ' and "Entrada" for "1" or any other value.
                Select Case My.Settings.idioma
                    Case "1"

                        'Sumamos la hora positivas.
                        If tipo_fichaje = "Entrada" Then
                            hora_entrada = Reader7("hora")
                        Else
                            'Definimos la hora de salida.
                            hora_salida = Reader7("hora")
                            Try
                            Catch
                                ADD_aVISO(hora_salida)
                            End Try
                            Try

                                tiempo_total_trabajado = sTiempo(hora_entrada, hora_salida)
                            Catch
                                ' When sTiempo throws, the duration is rebuilt as 24 hours minus
                                ' the reversed difference. For example, if sTiempo(hora_salida,
                                ' hora_entrada) gives 04:00:00, then midnight plus 24h minus 4h is
                                ' 20:00:00, and only its Hour, Minute and Second are added below.
                                tiempo_total_trabajado = CDate("00:00:00")
                                Dim Tiempo_negativo As DateTime = sTiempo(hora_salida, hora_entrada)
                                tiempo_total_trabajado = tiempo_total_trabajado.AddHours(+24)
                                tiempo_total_trabajado = tiempo_total_trabajado.AddHours(-Tiempo_negativo.Hour)
                                tiempo_total_trabajado = tiempo_total_trabajado.AddMinutes(-Tiempo_negativo.Minute)
                                tiempo_total_trabajado = tiempo_total_trabajado.AddSeconds(-Tiempo_negativo.Second)

                            End Try
                            ' sumamos a la hora del tiempo positivo diario, el nuevo tiempo trabajado total calculado anteriormente.
                            tiempo_excedente_regular = tiempo_excedente_regular.AddHours(tiempo_total_trabajado.Hour)
                            ' The parts are added one by one, so carries from seconds and minutes
                            ' roll into the counter's hour and day. Past 24 hours the Day moves
                            ' beyond 1, and the formatting after the loop turns that back into
                            ' hours.
                            tiempo_excedente_regular = tiempo_excedente_regular.AddMinutes(tiempo_total_trabajado.Minute)
                            tiempo_excedente_regular = tiempo_excedente_regular.AddSeconds(tiempo_total_trabajado.Second)

                            ' Resetting both times means the next pair needs its own entry record.
                            hora_entrada = CDate("00:00:00")
                            hora_salida = CDate("00:00:00")
                        End If

                    Case "2"

                        'Sumamos la hora positivas.
                        If tipo_fichaje = "Input" Then
                            hora_entrada = Reader7("hora")
                        Else
                            'Definimos la hora de salida.
                            hora_salida = Reader7("hora")
                            Try
                            Catch
                                ADD_aVISO(hora_salida)
                            End Try
                            Try

                                tiempo_total_trabajado = sTiempo(hora_entrada, hora_salida)
                            Catch
                                tiempo_total_trabajado = CDate("00:00:00")
                                Dim Tiempo_negativo As DateTime = sTiempo(hora_salida, hora_entrada)
                                tiempo_total_trabajado = tiempo_total_trabajado.AddHours(+24)
                                tiempo_total_trabajado = tiempo_total_trabajado.AddHours(-Tiempo_negativo.Hour)
                                tiempo_total_trabajado = tiempo_total_trabajado.AddMinutes(-Tiempo_negativo.Minute)
                                tiempo_total_trabajado = tiempo_total_trabajado.AddSeconds(-Tiempo_negativo.Second)

                            End Try
                            ' sumamos a la hora del tiempo positivo diario, el nuevo tiempo trabajado total calculado anteriormente.
                            tiempo_excedente_regular = tiempo_excedente_regular.AddHours(tiempo_total_trabajado.Hour)
                            tiempo_excedente_regular = tiempo_excedente_regular.AddMinutes(tiempo_total_trabajado.Minute)
                            tiempo_excedente_regular = tiempo_excedente_regular.AddSeconds(tiempo_total_trabajado.Second)

                            hora_entrada = CDate("00:00:00")
                            hora_salida = CDate("00:00:00")
                        End If

                    Case Else

                        'Sumamos la hora positivas.
                        If tipo_fichaje = "Entrada" Then
                            hora_entrada = Reader7("hora")
                        Else
                            'Definimos la hora de salida.
                            hora_salida = Reader7("hora")
                            Try
                            Catch
                                ADD_aVISO(hora_salida)
                            End Try
                            Try

                                tiempo_total_trabajado = sTiempo(hora_entrada, hora_salida)
                            Catch
                                tiempo_total_trabajado = CDate("00:00:00")
                                Dim Tiempo_negativo As DateTime = sTiempo(hora_salida, hora_entrada)
                                tiempo_total_trabajado = tiempo_total_trabajado.AddHours(+24)
                                tiempo_total_trabajado = tiempo_total_trabajado.AddHours(-Tiempo_negativo.Hour)
                                tiempo_total_trabajado = tiempo_total_trabajado.AddMinutes(-Tiempo_negativo.Minute)
                                tiempo_total_trabajado = tiempo_total_trabajado.AddSeconds(-Tiempo_negativo.Second)

                            End Try
                            ' sumamos a la hora del tiempo positivo diario, el nuevo tiempo trabajado total calculado anteriormente.
                            tiempo_excedente_regular = tiempo_excedente_regular.AddHours(tiempo_total_trabajado.Hour)
                            tiempo_excedente_regular = tiempo_excedente_regular.AddMinutes(tiempo_total_trabajado.Minute)
                            tiempo_excedente_regular = tiempo_excedente_regular.AddSeconds(tiempo_total_trabajado.Second)

                            hora_entrada = CDate("00:00:00")
                            hora_salida = CDate("00:00:00")
                        End If

                End Select

            End While
            ' The reader and DBCon are closed here because the insert below reopens DBCon for the
            ' same user.
            Reader7.Close()
            DBCon.Close()
            Reader7 = Nothing

            Dim dia As String = "0"
            Dim horas As String = "0"
            Dim minutos As String = "0"
            Dim segundos As String = "0"

            ' Each day past the first counts as 24 hours. A counter at day 2, 06:15:07 gives horas
            ' 24, then 24 + 6 = 30, so the text is "30:15:07".
            If tiempo_excedente_regular.Day <> 1 Then
                horas = 24 * (tiempo_excedente_regular.Day - 1)
            End If
            ' horas is a String, so Int turns it back into a number before the hour is added; with
            ' no full day it stays "0" and becomes just the hour.
            horas = Int(horas) + tiempo_excedente_regular.Hour

            ' Single digits get a leading zero, so 7 h 5 min 3 s gives "07:05:03"; hours of two or
            ' more digits are kept as they are.
            If Len(horas) = 1 Then
                horas = "0" + horas
            End If
            minutos = (tiempo_excedente_regular.Minute)
            If Len(minutos) = 1 Then
                minutos = "0" + minutos
            End If
            segundos = (tiempo_excedente_regular.Second)
            If Len(segundos) = 1 Then
                segundos = "0" + segundos
            End If
            hora_total = horas + ":" + minutos + ":" + segundos

            If (Not DBCon Is Nothing) Then
                DBCon.Close()
            End If
            DBCon.Open()
            Dim command6 As MySqlCommand
            command6 = New MySqlCommand()

            ' Every user gets a row, and one with no records in the range gets "00:00:00"; both
            ' dates are stored exactly as typed.
            command6.CommandText = "INSERT INTO " + Tabla_imp + " (codusuario,usuario,fecha_inicio,fecha_fin, horas_trabajadas) values(@codusuario,@usuario,@fecha_inicio,@fecha_fin, @horas_trabajadas)"
            command6.Parameters.AddWithValue("@codusuario", cod_u)
            command6.Parameters.AddWithValue("@usuario", nombre_empladoquery)
            command6.Parameters.AddWithValue("@fecha_inicio", fichtotal.fechalistadosemp1.Text)
            command6.Parameters.AddWithValue("@fecha_fin", fichtotal.fechalistadosemp2.Text)
            command6.Parameters.AddWithValue("@horas_trabajadas", hora_total)
            command6.CommandType = CommandType.Text
            command6.Connection = DBCon


            command6.ExecuteNonQuery()
            DBCon.Close()

        End While
        ' DBCon3 is closed after the last user, and the grid is then reloaded from the rebuilt
        ' table.
        Reader13 = Nothing
        DBCon3.Close()
        ' Aquí mostramos el grid de totales.
        showgridtotal()
    End Sub

    ''' <summary>
    ''' Loads all of temporal_total into a new DataSet and binds the first table's default view to
    ''' DataGrid4 of fichtotal. If the fill fails, the error goes to ADD_aVISO and the grid keeps
    ''' its earlier source.
    ''' </summary>
    Private Sub showgridtotal()
        Dim SDA2 As MySqlDataAdapter
        Dim dbDataSet2 As DataSet
        Dim Command4 As MySqlCommand

        Dim Query1 As String

        Command4 = New MySqlCommand()
        If (Not DBCon Is Nothing) Then
            DBCon.Close()
        End If
        DBCon.Open()
        Command4.Connection = DBCon

        Query1 = "SELECT * FROM temporal_total"

        Command4.CommandText = Query1
        Command4.CommandType = CommandType.Text
        Command4.Connection = DBCon

        ' The adapter runs the SELECT on the already opened DBCon, and DBCon is closed after the
        ' fill whether it worked or not.
        SDA2 = New MySqlDataAdapter(Command4)
        dbDataSet2 = New DataSet

        Try

            SDA2.Fill(dbDataSet2)

            fichtotal.DataGrid4.DataSource = dbDataSet2.Tables(0).DefaultView

        Catch ex As Exception
            ADD_aVISO("Error - " + ex.ToString)
        End Try
        DBCon.Close()
    End Sub

    ''' <summary>
    ''' Loads data the same way as showgridtotal, but from temporal_inc_total into the grid of
    ''' inctotsl.
    ''' </summary>
    Private Sub showgridtotal_inc()
        Dim SDA2 As MySqlDataAdapter
        Dim dbDataSet2 As DataSet
        Dim Command4 As MySqlCommand

        Dim Query1 As String

        Command4 = New MySqlCommand()
        If (Not DBCon Is Nothing) Then
            DBCon.Close()
        End If
        DBCon.Open()
        Command4.Connection = DBCon

        Query1 = "SELECT * FROM temporal_inc_total"

        Command4.CommandText = Query1
        Command4.CommandType = CommandType.Text
        Command4.Connection = DBCon

        SDA2 = New MySqlDataAdapter(Command4)
        dbDataSet2 = New DataSet

        Try

            SDA2.Fill(dbDataSet2)

            inctotsl.DataGrid4.DataSource = dbDataSet2.Tables(0).DefaultView

        Catch ex As Exception
            ADD_aVISO("Error - " + ex.ToString)
        End Try
        DBCon.Close()
    End Sub

    ''' <summary>
    ''' Builds constr for the BSO database from the stored server and password (always as root, as in
    ''' CrearBD) and creates the three connections, left closed. When the database can't be opened, the
    ''' setup window CrearBD is shown: it creates BSO and stores server and password, and the program then
    ''' ends, to be started again.
    ''' </summary>
    Private Sub Conexion()
        constr = "server=" & serv & ";uid=root;password=" & PASS & ";database=BSO"
        DBCon = New MySqlConnection(constr)
        DBCon2 = New MySqlConnection(constr)
        DBCon3 = New MySqlConnection(constr)
        Try
            DBCon.Open()
            DBCon.Close()
        Catch ex As Exception
            ADD_aVISO("Error - " + ex.Message)
            CrearBD.ShowDialog()
            End
        End Try
    End Sub
    ''' <summary>
    ''' Opens and closes dbCon_ext once to check that the remote database can be reached, ignoring
    ''' any error. dbCon_ext is left closed for sacar_id_usuario_licencia and enviar_error to
    ''' reopen.
    ''' </summary>
    Private Sub Conexion_externa()

        Try


            constr_Ext = "server=www.velnenix.com;uid=YOUR_DB_USER;password=YOUR_DB_PASSWORD;database=velnenix_interna"
            dbCon_ext = New MySqlConnection(constr_Ext)
            'Abrimos la conexión externa.
            dbCon_ext.Open()
            'Cerramos la conexión
            dbCon_ext.Close()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' The license user is looked up first because enviar_error stores id_usuario_licencia in the
    ''' report; the text gets the prefix "BSOF- ".
    ''' </summary>
    Sub gestion_de_error(ByVal desc_error As String)
        sacar_id_usuario_licencia()
        enviar_error("BSOF- " + desc_error)
    End Sub

    Sub sacar_id_usuario_licencia()

        ' If the Open below fails, its empty Catch lets the query fail too, and
        ' id_usuario_licencia keeps its previous value.
        If Not dbCon_ext Is Nothing Then
            dbCon_ext.Close()
        End If
        Try
            dbCon_ext.Open()
        Catch
        End Try
        Try

            Dim Command As New MySqlCommand
            Dim Reader As IDataReader
            Command.Connection = dbCon_ext


            ' The row is found by My.Settings.ID_licencia; when several rows match, the last one
            ' read wins, and when none match, the id is left as it was.
            Command.CommandText = "SELECT * FROM `n_licenciabdc946111b3` WHERE ID = @id;"
            Command.Parameters.AddWithValue("@id", My.Settings.ID_licencia)

            Command.CommandType = CommandType.Text
            Reader = Command.ExecuteReader
            While Reader.Read
                id_usuario_licencia = Reader("id_usuario")

            End While
            Reader.Close()
            Reader = Nothing
        Catch
        End Try
        Try
            'Cerramos la conexión
            dbCon_ext.Close()
        Catch


        End Try

    End Sub
    ''' <summary>
    ''' Inserts one report row with estado '0', then shows the result in the aviso label: green on
    ''' success, red on failure, in English for idioma "2" and in Spanish otherwise.
    ''' </summary>
    Sub enviar_error(ByVal desc_error As String)
        If Not dbCon_ext Is Nothing Then
            dbCon_ext.Close()
        End If
        Try
            dbCon_ext.Open()
        Catch
        End Try

        ' Hour, minute and second are not padded, so 09:05:03 is written as 9:5:3 after the
        ' yyyy/MM/dd date.
        Dim hora As String = Now.Hour.ToString + ":" + Now.Minute.ToString + ":" + Now.Second.ToString
        Dim fecha As String = Format(Now.Date, "yyyy/MM/dd") + " " + hora

        Dim Command As New MySqlCommand
        Command.Connection = dbCon_ext
        Command.CommandText = "INSERT INTO incidencias_licenciabdc946111b3 (id_licencia,id_usuario,descripcion_error,fecha,estado) values(@id_licencia,@id_usuario,@descripcion_error,@fecha,'0')"
        Command.Parameters.AddWithValue("@id_licencia", My.Settings.ID_IAE)
        Command.Parameters.AddWithValue("@id_usuario", id_usuario_licencia)
        Command.Parameters.AddWithValue("@descripcion_error", desc_error)
        Command.Parameters.AddWithValue("@fecha", fecha)
        Command.CommandType = CommandType.Text
        ' Only the insert is inside this Try, so a connection that failed to open above ends up
        ' here as the red message.
        Try
            Command.ExecuteNonQuery()
            aviso.ForeColor = Color.Green
            Select Case My.Settings.idioma
                Case "1"
                    aviso.Text = "Fue enviado un informe sobre el error a Velnenix, puede consultar su estado entrando en el 'Area Privada' de www.velnenix.com."
                Case "2"
                    aviso.Text = "Was sent a bug report to Velnenix, you can check its status by entering the 'Private Area' of www.velnenix.com."
                Case Else
                    aviso.Text = "Fue enviado un informe sobre el error a Velnenix, puede consultar su estado entrando en el 'Area Privada' de www.velnenix.com."
            End Select
            aviso.Visible = True
        Catch ex As Exception
            aviso.ForeColor = Color.Red
            Select Case My.Settings.idioma
                Case "1"
                    aviso.Text = "No pudo ser enviado un informe sobre el error a Velnenix, puede deberse a que no tiene conexion libre a internet."
                Case "2"
                    aviso.Text = "Could not be sent a bug report to Velnenix, may be because no free Internet connection."
                Case Else
                    aviso.Text = "No pudo ser enviado un informe sobre el error a Velnenix, puede deberse a que no tiene conexion libre a internet."
            End Select
            aviso.Visible = True
        End Try
        Try
            'Cerramos la conexión
            dbCon_ext.Close()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Overwrites the company record with ID '1'; if that row does not exist, the update changes
    ''' nothing and raises no error.
    ''' </summary>
    Sub update_empresa(ByVal empresa As String, ByVal nif As String, ByVal direccion As String, ByVal telefono As String)
        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()
        Dim str As String = "update empresa set empresa= @empresa, nif = @nif, direccion =@direccion, telefono= @telefono Where ID = '1'"
        Dim command As New MySqlCommand
        command.CommandText = str
        command.Parameters.AddWithValue("@empresa", empresa)
        command.Parameters.AddWithValue("@nif", nif)
        command.Parameters.AddWithValue("@direccion", direccion)
        command.Parameters.AddWithValue("@telefono", telefono)
        command.CommandType = CommandType.Text
        command.Connection = DBCon
        command.ExecuteNonQuery()
        DBCon.Close()
    End Sub

    ''' <summary>
    ''' Stores one value in its own file under c:\infobso\configuracion, encrypted by encriptador by
    ''' default; extraer_Configuracion must be called with the same flag to read it back.
    ''' </summary>
    Sub insertar_Configuracion(ByVal archivo As String, ByVal valor As String, Optional ByVal encriptar As Boolean = True)
        Dim enc As New encriptador

        'borramos el archivo anterior.
        Dim filestream As FileStream

        ' The folder must already exist, or File.Open below throws.
        Dim nombre As String = "c:\infobso\configuracion\" + archivo
        ' The old file is deleted because OpenOrCreate does not truncate, so a shorter value
        ' written over a longer one would otherwise keep the old tail.
        If File.Exists(nombre) Then
            Try
                File.Delete(nombre)
            Catch ex As Exception

            End Try
        End If

        'Revisamos si es un dato creado en la presentación o dato conocido....
        Dim val As String = ""

        Select Case encriptar
            Case False
                val = valor

            Case True
                val = enc.EncriptarCadena(valor)
        End Select

        filestream = File.Open(nombre, FileMode.OpenOrCreate, FileAccess.Write)
        Dim wStream As New StreamWriter(filestream)

        wStream.Write(val)

        ' Closing the writer flushes the text and also closes the FileStream.
        wStream.Close()

    End Sub

    ''' <summary>
    ''' Reads back a value written by insertar_Configuracion, using only the first line; the value
    ''' is decrypted unless descencriptar is False.
    ''' </summary>
    Function extraer_Configuracion(ByVal archivo As String, Optional ByVal descencriptar As Boolean = True) As String
        Dim filestream As FileStream
        Dim nombre As String = "c:\infobso\configuracion\" + archivo
        Dim desencriptador As New encriptador
        Dim valor As String
        ' OpenOrCreate turns a missing file into an empty one; ReadLine then returns Nothing,
        ' which is returned as it is when not decrypting.
        filestream = File.Open(nombre, FileMode.OpenOrCreate, FileAccess.Read)
        Dim rStream As New StreamReader(filestream)
        Dim linea As String = rStream.ReadLine()

        rStream.Close()

        Select Case descencriptar
            Case False
                valor = linea

            Case True
                valor = desencriptador.DesEncriptarCadena(linea)
        End Select

        Return valor
    End Function

    ''' <summary>
    ''' Applies the interface language: "2" calls idioma_2, while "1" and any other or empty value
    ''' call idioma_1.
    ''' </summary>
    Public Sub revisar_idioma()

        Select Case My.Settings.idioma

            Case "1"
                idioma_1()
            Case "2"
                idioma_2()
            Case Else
                idioma_1()

        End Select


    End Sub

End Class
