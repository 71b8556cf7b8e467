Imports MySql.Data.MySqlClient


''' <summary>
''' Setup window that creates the BSO database on the server typed into serv, logging in as root
''' with the password typed into pass. It then stores the server and password for the main program
''' and closes it so it can be restarted.
''' </summary>
Public Class CrearBD
    ''' <summary>
    ''' Class-level counters, so they keep their values after the handler returns and between
    ''' clicks. Button1_Click writes them as loop counters. A full run leaves x at 51: it is set to
    ''' 1, raised to 5 by the camera loop, reset to 0 and raised to 51 by the CONFIGURACION loop. It
    ''' leaves y at 10, since y is set to 1 and raised by nine twice.
    ''' </summary>
    Dim x, y As Integer

    ''' <summary>
    ''' Builds the whole schema and its default rows in one pass on the UI thread, then saves the
    ''' settings and closes the program. It is meant for a server without a BSO database, since an
    ''' existing one stops it at the first statement.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' With CheckBox1 ticked nothing touches the database. The whole creation block is skipped,
        ' and only the server and password settings below are stored, followed by the restart
        ' message.
        If CheckBox1.Checked = True Then
        Else
        ' The bar appears only on the creation path. It is hidden again only after the last
        ' statement succeeds. An Exit Sub in the CREATE DATABASE catch, or any failure later that
        ' nothing catches, leaves it on screen at its last value.
        PB.Visible = True
        ' Every value later given to PB must stay between these bounds. A ProgressBar throws
        ' ArgumentOutOfRangeException for a Value outside Minimum..Maximum.
        PB.Maximum = 100
        ' Maximum is set before Minimum. With the default bounds of 0 and 100, neither assignment
        ' can push the current Value out of range. The values used later are 10, 20, 40, 30, 35,
        ' 40 and 100, all inside these bounds.
        PB.Minimum = 0
        ' Starts True and is cleared only in the Open catch. The CREATE DATABASE catch reads it to
        ' tell a connection that never opened from a statement the server refused.
        Dim Conectado As Boolean = True
        ' The login is always root; only the server and the password come from the form. No
        ' database is named in the string, so every statement below qualifies its table with
        ' `BSO`.
        Dim cadenaConexion As String = "server=" & serv.Text & ";uid=root;password=" & pass.Text
        ' Built but not opened here. The same connection object serves every statement in the
        ' method, so all tables are created in one server session, one statement after another.
        Dim conection As New MySql.Data.MySqlClient.MySqlConnection(cadenaConexion)
        'Condicion para saber sino ha habido errores en la conexion con la base de datos.
            Try
                ' A failed Open is reported but does not stop the method. The CREATE DATABASE
                ' below then fails on the unopened connection, and its catch is what ends the
                ' handler.
                conection.Open()
            Catch mysql_ex As MySql.Data.MySqlClient.MySqlException
                ' The user sees only the driver's message text. Conectado is cleared next, so the
                ' later catch shows the generic connection text rather than a second server error.
                MsgBox(mysql_ex.Message)
                ' This flag is the only record of the failed Open that survives past this catch,
                ' because execution falls through to the next step.
                Conectado = False
                ' The full exception text goes to Form1.gestion_de_error, while the user sees only
                ' the message.
                Form1.gestion_de_error(mysql_ex.ToString)
            End Try
            ' Reached even when Open failed, since the catch above does not leave the method.
            PB.Value = 10
            'CREA TODA LA BASE DE DATOS
        Dim str_sql As String
            ' str_sql and command_MySql are reused for every statement that follows. Each step
            ' overwrites the text, and from USUARIOS on it replaces the command with a fresh one
            ' bound to the same connection.
            str_sql = "CREATE DATABASE `BSO`;"
            ' The command object has no connection until one is assigned a few lines down. All
            ' three properties must be set before ExecuteNonQuery runs.
            Dim command_MySql As New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            ' CommandType.Text is the ADO.NET default for a command. This assignment, repeated
            ' after every new command, restates that value rather than changing it.
            command_MySql.CommandType = CommandType.Text
            ' Binding the command to conection is what sends it to the server given in serv. A
            ' command left without a connection would throw when executed.
            command_MySql.Connection = conection
            ' Any failure of CREATE DATABASE lands here. A connection that never opened above
            ' shows the connection message; any other refusal by the server, such as a BSO
            ' database that already exists, shows and logs the server's own error. The connection
            ' is closed, and Exit Sub leaves before any table is touched and before the server and
            ' password settings further down are saved.
            Try
                ' The result, the count of affected rows, is not used. The catch takes any
                ' Exception rather than only MySqlException, because a command run on a connection
                ' that never opened is rejected by the driver before anything reaches the server.
                command_MySql.ExecuteNonQuery()
            Catch ex As Exception
                ' Closing before the branch means both exits below leave the connection closed. In
                ' ADO.NET, Close on a connection that never opened does not throw.
                conection.Close()
                If Conectado Then
                    ' Shows the server's own wording, for example the error about BSO already
                    ' existing, so the user can tell this case from a failed login.
                    MsgBox(ex.Message)
                    ' The full text, with the stack trace, goes to the same logging method the
                    ' Open catch uses. This keeps both kinds of failure in one place.
                    Form1.gestion_de_error(ex.ToString)
                    ' Leaving here also skips the restart message and the closing of both forms at
                    ' the end. The window stays open with serv and pass as typed.
                    Exit Sub
                End If
                ' idioma "2" selects the English text; "1" and any other value select the Spanish
                ' text.
                Select Case My.Settings.idioma
                    ' Only reached when Open failed earlier. The user then sees two messages: the
                    ' driver's text from the first catch and this generic one.
                    Case "1"
                        ' Case "1" and Case Else show the same text, so an unset or unexpected
                        ' idioma falls back to Spanish.
                        MsgBox("Error de Conexion.")
                    Case "2"
                        MsgBox("Connection failed.")
                    Case Else
                        MsgBox("Error de Conexion.")
                End Select
                ' No table has been created at this point, because CREATE DATABASE itself did not
                ' run. The server is left as it was, and the button can be pressed again after the
                ' user corrects serv or pass.
                Exit Sub
            End Try
        'EMPLEADOS
        PB.Value = 20
        ' From here on nothing is caught. An exception stops the handler and leaves the tables
        ' made so far inside BSO. Because BSO then exists, a second run stops at CREATE DATABASE.
        ' Each table is created with only its id and then grown one ADD COLUMN at a time. ADD
        ' COLUMN appends at the end, so a table's column order follows the order of these
        ' statements. USUARIOS uses MyISAM, while every other table here is InnoDB.
        str_sql = "CREATE TABLE `BSO`.`USUARIOS` (  `id` int(11) NOT NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=MyISAM;"
        ' Every statement from here uses the same pattern: a new command, the same connection,
        ' then ExecuteNonQuery. In MySQL each CREATE TABLE and ALTER TABLE commits implicitly, so
        ' whatever has already run stays in BSO even if a later statement throws.
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            ' USUARIOS exists with only id after this call. Each ADD COLUMN below rebuilds the
            ' table on the server, which is cheap here because the table holds no rows yet.
            command_MySql.ExecuteNonQuery()
            ' Name and every other column added to USUARIOS allow NULL and default to NULL. A row
            ' inserted with only some columns named gets NULL in the rest.
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `Name` varchar(140) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            ' Name is varchar(140). The length counts characters, not bytes, so longer input is
            ' cut or rejected depending on the server's SQL mode.
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `authority` varchar(10) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' authority, opendoor_type and check_type are each text of up to 10 characters. The
            ' server puts no list of allowed values on them.
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `opendoor_type` varchar(10) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' card_num is text, not a number. Leading zeros are kept, and the server does no
            ' arithmetic or range check on it.
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `card_num` varchar(20) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' check_type is the last of the short fields before the eighteen face_data columns.
            ' Any code that reads USUARIOS by column position depends on this order.
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `check_type` varchar(10) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' Eighteen face_data columns of varchar(905) each: 18 × 905 = 16,290 characters per
            ' user when all are filled.
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `face_data_1` varchar(905) NULL DEFAULT NULL;"
            ' The server limits a row to 65,535 bytes for all its non-BLOB columns together,
            ' counted at their full declared width in bytes, which depends on the table's
            ' character set. Every varchar added to USUARIOS adds up to 17,030 characters.
            ' Widening these columns or adding more moves the table toward that limit.
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `face_data_2` varchar(905) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `face_data_3` varchar(905) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `face_data_4` varchar(905) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `face_data_5` varchar(905) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `face_data_6` varchar(905) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `face_data_7` varchar(905) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `face_data_8` varchar(905) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `face_data_9` varchar(905) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `face_data_10` varchar(905) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `face_data_11` varchar(905) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `face_data_12` varchar(905) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `face_data_13` varchar(905) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `face_data_14` varchar(905) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `face_data_15` varchar(905) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `face_data_16` varchar(905) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `face_data_17` varchar(905) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' face_data_18 completes the set. The eighteen columns are added one by one, so their
            ' order in the table is 1 to 18.
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `face_data_18` varchar(905) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' DF holds at most 5 characters. As with every column here, the server does not say
            ' what the value means.
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `DF` varchar(5) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `dni` varchar(40) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' dni and phone are both varchar(40). They are stored as entered, with no format check
            ' by the server.
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `phone` varchar(40) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' info_extra is varchar(240), the widest free-text field in USUARIOS after the
            ' face_data columns.
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `info_extra` varchar(240) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' cargo is varchar(140), the same width as Name.
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `cargo` varchar(140) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' DATE holds a calendar date with no time part. The server reads inserted strings in
            ' the 'YYYY-MM-DD' form and stores NULL when none is given.
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `FECHAALTA` DATE NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' FECHABAJA mirrors FECHAALTA's type. Both stay NULL until a row sets them.
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `FECHABAJA` DATE NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `EMAIL` varchar(70) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' Departamento, Seccion and Horario are free text of up to 5 characters each. No
            ' foreign key is declared, so the server does not check their values against
            ' DEPARTAMENTOS, secciones or Horarios. USUARIOS is MyISAM, which does not enforce
            ' foreign keys in any case.
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `Departamento` varchar(5) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `Seccion` varchar(5) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' Horario is the last column of USUARIOS. Its full order after id runs from Name
            ' through Horario, in the sequence of these statements.
            str_sql = "ALTER TABLE `BSO`.`USUARIOS` ADD COLUMN `Horario` varchar(5) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' The bar jumps from 20 to 40 once USUARIOS is complete. Later it is set to 30 after
            ' Eventos, then to 35, 40 and finally 100, so it moves back once before it fills.
            PB.Value = 40
            ' All of this runs on the UI thread. Without DoEvents and Refresh the window would not
            ' repaint, and the progress bar would stay frozen until the handler returns.
            Application.DoEvents()
            ' Refresh repaints the form and its children at once, after DoEvents has handled the
            ' pending messages. DoEvents also runs any queued click, so a second press of Button1
            ' re-enters this handler with its own connection. That inner run stops at CREATE
            ' DATABASE because BSO now exists, shows the server message, and returns here.
            Me.Refresh()
            'Datos Empresa
            str_sql = "CREATE TABLE `BSO`.`empresa` (  `id` int(11) NOT NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
            ' empresa is InnoDB, like every table after it. Its columns are added without a NULL
            ' clause, which MySQL treats the same as NULL DEFAULT NULL.
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' Only the empresa block pumps messages after each statement. From Eventos on, no
            ' DoEvents is called, so queued input waits until the handler ends.
            Application.DoEvents()
            Me.Refresh()

            ' empresa, nif and telefono are varchar(40), and direccion is varchar(100). All hold
            ' plain text with no format checks.
            str_sql = "ALTER TABLE `BSO`.`empresa` ADD COLUMN `empresa` varchar(40);"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            Application.DoEvents()
            Me.Refresh()

            str_sql = "ALTER TABLE `BSO`.`empresa` ADD COLUMN `nif` varchar(40);"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            Application.DoEvents()
            Me.Refresh()

            ' direccion is the widest text column in empresa, at 100 characters.
            str_sql = "ALTER TABLE `BSO`.`empresa` ADD COLUMN `direccion` varchar(100);"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            Application.DoEvents()
            Me.Refresh()

            ' telefono is kept as text, so spaces, signs and leading zeros are preserved as typed.
            str_sql = "ALTER TABLE `BSO`.`empresa` ADD COLUMN `telefono` varchar(40);"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            Application.DoEvents()
            Me.Refresh()

            ' file_name is limited to 64 characters and is stored apart from the file content
            ' below.
            str_sql = "ALTER TABLE `BSO`.`empresa` ADD COLUMN `file_name` varchar(64);"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            Application.DoEvents()
            Me.Refresh()

            ' The closing backtick ends the identifier, so the type can follow with no space.
            ' MEDIUMBLOB holds up to 16,777,215 bytes (2^24 − 1), which bounds any file stored in
            ' this column.
            str_sql = "ALTER TABLE `BSO`.`empresa` ADD COLUMN `file`MEDIUMBLOB NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            Application.DoEvents()
            Me.Refresh()

            ' A single placeholder company row, which gets id 1 on the new table. The text columns
            ' start as '0', and file_name and file start with no content.
            str_sql = "INSERT INTO BSO.empresa(empresa,nif,direccion,telefono,file_name,file) values( '0','0','0','0','','' )"
            ' BSO and empresa need no backticks here because they are plain identifiers. The empty
            ' string given for file stores a zero-length value, not NULL.
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            ' After this call empresa holds exactly one row. No other statement in this method
            ' adds rows to it.
            command_MySql.ExecuteNonQuery()
            'EVENTOS
            str_sql = "CREATE TABLE `BSO`.`Eventos` (  `id` int(11) NOT NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
            ' Eventos, like USUARIOS, ACCESOS, CONFITERMINALES, DEPARTAMENTOS, secciones,
            ' List_inc_temp, fichajes and incidencias, gets no rows here and starts empty.
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' Camara and Usuario are each varchar(40) text. The server does not tie them to
            ' Camaras or USUARIOS.
            str_sql = "ALTER TABLE `BSO`.`Eventos` ADD COLUMN `Camara` varchar(40) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`Eventos` ADD COLUMN `Usuario` varchar(40) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' Fecha is added without a NULL clause. For a DATE column MySQL then allows NULL with
            ' a default of NULL.
            str_sql = "ALTER TABLE `BSO`.`Eventos` ADD COLUMN `Fecha` date;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' Hora is datetime, so each value carries a full date and time of its own, separate
            ' from the date-only Fecha.
            str_sql = "ALTER TABLE `BSO`.`Eventos` ADD COLUMN `Hora` datetime;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' Archivo is varchar(80), a text field of up to 80 characters.
            str_sql = "ALTER TABLE `BSO`.`Eventos` ADD COLUMN `Archivo` varchar(80) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' 30 lies within 0..100, so Value accepts it even though it is lower than the 40 set
            ' earlier.
            PB.Value = 30
        'CAMARAS
        str_sql = "CREATE TABLE `BSO`.`Camaras` (  `id` int(11) NOT NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
        ' Camaras gets its five columns after id in the order c, IP, b, Tolerancia, a.
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`Camaras` ADD COLUMN `c` varchar(10) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' IP is text of up to 40 characters. The server does not check the address form.
            str_sql = "ALTER TABLE `BSO`.`Camaras` ADD COLUMN `IP` varchar(40) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`Camaras` ADD COLUMN `b` varchar(10) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' Tolerancia is stored as text, like every Camaras column, so the server does not
            ' check that it holds a number.
            str_sql = "ALTER TABLE `BSO`.`Camaras` ADD COLUMN `Tolerancia` varchar(10) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' a is the last column. Code that reads Camaras by position sees it after Tolerancia,
            ' not first.
            str_sql = "ALTER TABLE `BSO`.`Camaras` ADD COLUMN `a` varchar(10) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()

            ' x is set before the loop and raised inside it, and it ends at 5 after four passes.
            x = 1

        ' 1 To 4 runs four times. It adds four identical placeholder cameras, which take ids 1 to
        ' 4 on the new table. x only counts the passes and does not reach the SQL.
        For xCont = 1 To 4
                ' This insert names the table camaras although it was created as Camaras. The same
                ' mix occurs with CONFIGURACION/configuracion and
                ' Tipos_Incidencia_Temp/Tipos_Incidencia_temp. These statements depend on the
                ' server matching table names without regard to case, as MySQL does when
                ' lower_case_table_names is 1, the default on Windows.
                str_sql = "insert into `BSO`.`camaras` (a,ip,b,tolerancia,c) values ('0','','0', '','0');"
                ' The insert names its columns, so values pair with names, not positions: a '0',
                ' IP '', b '0', Tolerancia '', c '0'. Column names match without regard to case in
                ' MySQL on every platform, so ip and tolerancia find IP and Tolerancia. '' stores
                ' an empty string, not NULL.
                command_MySql = New MySql.Data.MySqlClient.MySqlCommand
                command_MySql.CommandText = str_sql
                command_MySql.CommandType = CommandType.Text
                command_MySql.Connection = conection
                command_MySql.ExecuteNonQuery()
                ' x changes only here inside the loop. Each pass inserts the same row text, so all
                ' four rows are identical apart from their id.
                x += 1
            Next
            'aCCESOS
        str_sql = "CREATE TABLE `BSO`.`ACCESOS` (  `id` int(11) NOT NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
        ' ACCESOS starts empty. Each later row carries codusuario, usuario, fecha, hora, puerta
        ' and resultado, all nullable.
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' codusuario is text with no foreign key, so nothing on the server ties an ACCESOS row
            ' to a USUARIOS id.
            str_sql = "ALTER TABLE `BSO`.`ACCESOS` ADD COLUMN `codusuario` varchar(40) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`ACCESOS` ADD COLUMN `usuario` varchar(40) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' fecha is a DATE column, so it is the only column in ACCESOS that the server checks
            ' as a date.
            str_sql = "ALTER TABLE `BSO`.`ACCESOS` ADD COLUMN `fecha` date;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' hora is text here, as in fichajes and List_inc_temp, while Eventos keeps Hora as
            ' datetime. Values in this column are stored as written and are not checked as times
            ' by the server.
            str_sql = "ALTER TABLE `BSO`.`ACCESOS` ADD COLUMN `hora` varchar(20) NULL DEFAULT NULL;"
            ' varchar(20) fits 'HH:MM:SS' and longer forms, and it accepts any other text of up to
            ' 20 characters as well.
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' puerta holds at most 5 characters.
            str_sql = "ALTER TABLE `BSO`.`ACCESOS` ADD COLUMN `puerta` varchar(5) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' resultado is free text of up to 40 characters.
            str_sql = "ALTER TABLE `BSO`.`ACCESOS` ADD COLUMN `resultado` varchar(40) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
        'CONFIGURACION DE LA TABLA DE TERMINALES
        str_sql = "CREATE TABLE `BSO`.`CONFITERMINALES` (  `id` int(11) NOT NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
        ' CONFITERMINALES starts empty. IP, descripcion, pass and port are all nullable text, so a
        ' row can be inserted with any subset of them.
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`CONFITERMINALES` ADD COLUMN `IP` varchar(40) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' descripcion here is varchar(140), wider than the descripcion columns of
            ' DEPARTAMENTOS and the incident tables, which are varchar(40).
            str_sql = "ALTER TABLE `BSO`.`CONFITERMINALES` ADD COLUMN `descripcion` varchar(140) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' pass is stored as plain varchar(40) text.
            str_sql = "ALTER TABLE `BSO`.`CONFITERMINALES` ADD COLUMN `pass` varchar(40) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' port is varchar(40), so a port number is kept as text and the server limits it to no
            ' range.
            str_sql = "ALTER TABLE `BSO`.`CONFITERMINALES` ADD COLUMN `port` varchar(40) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
        'DEPARTAMENTOS
        str_sql = "CREATE TABLE `BSO`.`DEPARTAMENTOS` (  `id` int(11) NOT NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
        ' DEPARTAMENTOS has only id and descripcion, and it starts empty.
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`DEPARTAMENTOS` ADD COLUMN `descripcion` varchar(40) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' 35 follows the 30 set after Eventos. It is reached once ACCESOS, CONFITERMINALES and
            ' DEPARTAMENTOS exist.
            PB.Value = 35
        ' SECCIONES
        str_sql = "CREATE TABLE `BSO`.`secciones` (  `id` int(11) NOT NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
        ' secciones is created in lower case. With lower_case_table_names set to 1, the server
        ' stores every table name in lower case anyway.
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' ndepartamento is text with no foreign key to DEPARTAMENTOS, so any string of up to
            ' 40 characters is accepted.
            str_sql = "ALTER TABLE `BSO`.`secciones` ADD COLUMN `ndepartamento` varchar(40) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`secciones` ADD COLUMN `seccion` varchar(40) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' password in secciones is plain varchar(40) text.
            str_sql = "ALTER TABLE `BSO`.`secciones` ADD COLUMN `password` varchar(40) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            PB.Value = 40
            ' CONFIGURACION
            str_sql = "CREATE TABLE `BSO`.`CONFIGURACION` (  `id` int(11) NOT NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
            ' CONFIGURACION has a single data column, so each setting is one row found by its id.
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' VALOR is varchar(40). Every setting is stored as text, such as '1.23' or '5', and is
            ' converted by whoever reads it.
            str_sql = "ALTER TABLE `BSO`.`CONFIGURACION` ADD COLUMN `VALOR` varchar(40) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()

            ' x is reset from the 5 left by the camera loop, and the loop below raises it to 51.
            x = 0
        ' 0 To 50 is inclusive, so this loop runs 51 times and leaves 51 rows with an empty VALOR.
        For xCont = 0 To 50
            ' '' stores an empty string, so ids 1 to 51 start with VALOR '' rather than NULL. A
            ' check for NULL does not match them.
            str_sql = "INSERT INTO BSO.CONFIGURACION(VALOR) values( '' )"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' x ends at 51, the same count as rows inserted, because it starts at 0 and grows once
            ' per pass.
            x += 1
        Next
            ' These updates address rows 4 to 9 by id. They depend on the 51 rows above being the
            ' first in a new table, numbered 1 to 51 by AUTO_INCREMENT. Ids 1 to 3 and 10 to 51
            ' keep their empty VALOR. The id is given as the string '4', which MySQL converts to a
            ' number for the comparison.
            str_sql = "update BSO.configuracion set valor ='1.23' where id = '4'"
            ' After these six updates the rows read: id 4 '1.23', id 5 '5', ids 6 to 9 '0'. Each
            ' update matches exactly one row, because id is the primary key.
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' The value '5' and the id '5' here are two separate literals that happen to be equal.
            str_sql = "update BSO.configuracion set valor ='5' where id = '5'"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "update BSO.configuracion set valor ='0' where id = '6'"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "update BSO.configuracion set valor ='0' where id = '7'"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "update BSO.configuracion set valor ='0' where id = '8'"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' After this update, id 9 is the last row with a value other than ''.
            str_sql = "update BSO.configuracion set valor ='0' where id = '9'"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
        ' TIPOS INCIDENCIAS
        str_sql = "CREATE TABLE `BSO`.`Tipos_Incidencia` (  `id` int(11) NOT NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
        ' Tipos_Incidencia has only id and descripcion, and its nine rows below are its whole
        ' starting content.
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`Tipos_Incidencia` ADD COLUMN `descripcion` varchar(40) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            ' y starts at 1 and ends at 10 after the nine passes. It does not reach the SQL.
            y = 1
        ' Nine identical rows, all described as 'Incidencia', which take ids 1 to 9 on the new
        ' table.
        For xCont = 1 To 9
            ' No id is given, so AUTO_INCREMENT assigns 1 to 9 in insert order on the new table.
            str_sql = "INSERT INTO BSO.Tipos_Incidencia(descripcion) values( 'Incidencia' )"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            y += 1
        Next
        'TIPOS INCIDENCIAS TEMPORAL
            str_sql = "CREATE TABLE `BSO`.`Tipos_Incidencia_Temp` (  `id` int(11) NOT NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
            ' This table repeats Tipos_Incidencia's descripcion column and adds Tiempo.
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`Tipos_Incidencia_temp` ADD COLUMN `descripcion` varchar(40) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            str_sql = "ALTER TABLE `BSO`.`Tipos_Incidencia_temp` ADD COLUMN `Tiempo` varchar(40) NULL DEFAULT NULL;"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            ' Tiempo is varchar(40), so the '30' inserted below is text. Any arithmetic on it
            ' depends on conversion by the server or the reader.
            command_MySql.ExecuteNonQuery()
        'CONSULTAS TABLA TEMPORAL
        y = 1
        ' Nine more rows, each with tiempo '30'. While both tables are new, this table also gets
        ' ids 1 to 9, the same ids as Tipos_Incidencia.
        For xCont = 1 To 9
            ' Each row gets descripcion 'Incidencia' and tiempo '30', the same pair nine times.
            str_sql = "INSERT INTO BSO.Tipos_Incidencia_temp(descripcion,tiempo) values( 'Incidencia','30' )"
            command_MySql = New MySql.Data.MySqlClient.MySqlCommand
            command_MySql.CommandText = str_sql
            command_MySql.CommandType = CommandType.Text
            command_MySql.Connection = conection
            command_MySql.ExecuteNonQuery()
            y += 1
        Next
        ' LISTADO EN INCIDENCIAS TEMPORAL
        str_sql = "CREATE TABLE `BSO`.`List_inc_temp` (  `id` int(11) NOT NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
        ' List_inc_temp starts empty. N_inci, N_emple and Hora are all nullable text, so the
        ' server does not check Hora as a time.
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`List_inc_temp` ADD COLUMN `N_inci` varchar(40) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        ' N_emple is varchar(60), wider than N_inci and Hora at 40.
        str_sql = "ALTER TABLE `BSO`.`List_inc_temp` ADD COLUMN `N_emple` varchar(60) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`List_inc_temp` ADD COLUMN `Hora` varchar(40) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        ''''FICHAJES
        str_sql = "CREATE TABLE `BSO`.`fichajes` (  `id` int(11) NOT NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
        ' fichajes starts empty. Fecha is DATE, while Hora, ES, Retraso and Anticipo are
        ' varchar(40), so only the date is checked by the server.
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`fichajes` ADD COLUMN `Codusuario` varchar(40) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`fichajes` ADD COLUMN `Usuario` varchar(40) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`fichajes` ADD COLUMN `Fecha` date;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`fichajes` ADD COLUMN `Hora` varchar(40) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        ' ES, Retraso and Anticipo are free text. Any values they hold are written by code outside
        ' this method.
        str_sql = "ALTER TABLE `BSO`.`fichajes` ADD COLUMN `ES` varchar(40) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`fichajes` ADD COLUMN `Retraso` varchar(40) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`fichajes` ADD COLUMN `Anticipo` varchar(40) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        'HORARIOS
        str_sql = "CREATE TABLE `BSO`.`Horarios` (  `id` int(11) NOT NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
        ' After id and Alias, 42 varchar(10) columns are added one by one, in the same group order
        ' the INSERT below lists them.
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        ' Alias is varchar(40). It is the one Horarios column the default row leaves NULL.
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `Alias` varchar(40) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        ' varchar(10) fits a five-character 'HH:MM' value such as '09:00' with room to spare. The
        ' server stores it as text and does not check it as a time.
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `LHE1` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `LHS1` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `LHE2` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `LHS2` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `LL` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `LRM` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `MHE1` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `MHS1` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `MHE2` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `MHS2` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `ML` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `MRM` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `XHE1` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `XHS1` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `XHE2` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `XHS2` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `XL` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `XRM` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `JHE1` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `JHS1` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `JHE2` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `JHS2` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `JL` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `JRM` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `VHE1` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `VHS1` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `VHE2` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `VHS2` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `VL` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `VRM` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `SHE1` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `SHS1` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `SHE2` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `SHS2` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `SL` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `SRM` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `DHE1` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `DHS1` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `DHE2` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `DHS2` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `DL` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        ' DRM is the last of the 42 group columns, so Horarios ends with the D group.
        str_sql = "ALTER TABLE `BSO`.`Horarios` ADD COLUMN `DRM` varchar(10) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        ' One default row. The 42 column names form seven groups of six (HE1, HS1, HE2, HS2, L, RM
        ' after the group letter), and the 42 values follow the same order. 7 × 6 = 42, so adding
        ' or dropping a column means changing both lists in step. Every group gets '09:00',
        ' '13:00', '15:00', '19:00' and '00:10'. The L field is '1' in the first five groups and
        ' '0' in the S and D groups. Alias is left NULL.
        str_sql = "INSERT INTO BSO.Horarios(LHE1,LHS1,LHE2,LHS2,LL,LRM,MHE1,MHS1,MHE2,MHS2,ML,MRM,XHE1,XHS1,XHE2,XHS2,XL,XRM,JHE1,JHS1,JHE2,JHS2,JL,JRM,VHE1,VHS1,VHE2,VHS2,VL,VRM,SHE1,SHS1,SHE2,SHS2,SL,SRM,DHE1,DHS1,DHE2,DHS2,DL,DRM) values( '09:00','13:00','15:00','19:00','1','00:10','09:00','13:00','15:00','19:00','1','00:10','09:00','13:00','15:00','19:00','1','00:10','09:00','13:00','15:00','19:00','1','00:10','09:00','13:00','15:00','19:00','1','00:10','09:00','13:00','15:00','19:00','0','00:10','09:00','13:00','15:00','19:00','0','00:10')"
        ' The row gets id 1. Traced for the M group: MHE1 '09:00', MHS1 '13:00', MHE2 '15:00',
        ' MHS2 '19:00', ML '1', MRM '00:10'. The S group matches it except SL, which is '0'.
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        ' Horarios then holds this single row. No other statement here adds to it.
        command_MySql.ExecuteNonQuery()
        'INCIDENCIAS
        str_sql = "CREATE TABLE `BSO`.`incidencias` (  `id` int(11) NOT NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
        ' incidencias starts empty. It is the last table created, just before the bar is filled.
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        ' codusuario and Usuario are text with no foreign key to USUARIOS.
        str_sql = "ALTER TABLE `BSO`.`incidencias` ADD COLUMN `codusuario` varchar(40) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`incidencias` ADD COLUMN `Usuario` varchar(40) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`incidencias` ADD COLUMN `Fecha` date;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        ' Hora_Inicio is the only added column in this schema declared NOT NULL with no default.
        ' Adding it works because the table is still empty. After that, every insert into
        ' incidencias has to supply it, and under strict SQL mode an insert without it fails.
        str_sql = "ALTER TABLE `BSO`.`incidencias` ADD COLUMN `Hora_Inicio` varchar(40) Not NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        ' Null default NULL is the same clause as NULL DEFAULT NULL written in another case. SQL
        ' keywords do not depend on case.
        str_sql = "ALTER TABLE `BSO`.`incidencias` ADD COLUMN `Hora_Final` varchar(40) Null default NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        str_sql = "ALTER TABLE `BSO`.`incidencias` ADD COLUMN `Incidencia` varchar(40) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        ' Estado is free text of up to 40 characters. Its allowed values are not fixed by the
        ' schema.
        str_sql = "ALTER TABLE `BSO`.`incidencias` ADD COLUMN `Estado` varchar(40) NULL DEFAULT NULL;"
        command_MySql = New MySql.Data.MySqlClient.MySqlCommand
        command_MySql.CommandText = str_sql
        command_MySql.CommandType = CommandType.Text
        command_MySql.Connection = conection
        command_MySql.ExecuteNonQuery()
        ' 100 is Maximum, so the bar shows full just before it is hidden.
        PB.Value = 100
        PB.Visible = False
        ' Only reached when every statement above succeeded.
        conection.Close()
        End If

        'Rellenar Contraseña
        My.Settings.password = pass.Text
        ' Form1 is the Visual Basic default instance of the main form. These lines copy the values
        ' into its password and server boxes.
        Form1.password.Text = pass.Text
        'Guardar Servidor
        My.Settings.servidor = serv.Text
        Form1.server.Text = serv.Text
        ' Save writes the user-scoped settings to disk, so the next start of the program reads the
        ' new server and password. Without it the assignments above would last only for this run.
        My.Settings.Save()
        ' Both values are read back from My.Settings, so they are the ones just saved from pass
        ' and serv.
        Form1.insertar_Configuracion("pass.dp", My.Settings.password, True)
        ' Each call passes a key string, the saved value and True, in the same three-argument
        ' shape for the password and the server.
        Form1.insertar_Configuracion("serv.dp", My.Settings.servidor, True)

        ' Same language rule as above: "2" is English, anything else Spanish. The restart is
        ' requested because the new server and password are only stored here, not applied to the
        ' running program.
        Select Case My.Settings.idioma
            ' As with the connection message, Case "1" and Case Else show the same Spanish text,
            ' so an unset or unexpected idioma falls back to Spanish.
            Case "1"
                MsgBox("Proceso Finalizado, es preciso reiniciar el programa")
            Case "2"
                MsgBox("Process Completed, you must restart the program")
            Case Else
                MsgBox("Proceso Finalizado, es preciso reiniciar el programa")
        End Select

        ' This window closes first, then the main form. The Try covers salir and a second Close of
        ' Form1. An exception there is passed to Form1.gestion_de_error and its message shown
        ' before the handler returns.
        Me.Close()
        ' Form1 is closed here and again inside the Try after salir runs. An exception from salir
        ' or from that second Close goes to the catch.
        Form1.Close()
        Try
            Form1.salir()
            Form1.Close()
        Catch ex As Exception
            Form1.gestion_de_error(ex.ToString)
            MsgBox(ex.Message)
            Exit Sub
        End Try

    End Sub


    ''' <summary>
    ''' A second handler on Button1.Click with an empty body. A click runs both handlers, and this
    ''' one adds nothing to the work of Button1_Click.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click

    End Sub

    ''' <summary>
    ''' Runs when the window loads and does nothing, so the form sets no starting values for serv,
    ''' pass or CheckBox1 on opening.
    ''' </summary>
    Private Sub CrearBD_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

End Class
