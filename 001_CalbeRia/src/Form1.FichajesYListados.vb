' Records employee punches and fills the administration listing windows from a MySQL database.
' anotar_fichaje checks a punch against the last accepted user and hour, which are held in form
' fields. It then flips the user's df in/out letter through DBCon2 while DBCon still holds the
' lookup reader, inserts the fichajes row and shows the result. The listing methods fill user and
' section combo boxes whose first item is a placeholder. The grid methods read the selected "id -
' name" item to choose between an all-users query and a per-user query. Every method that queries
' closes and reopens the shared connection it uses, so callers need not open it first.
Imports MySql.Data.MySqlClient
Imports System.IO.Ports
Imports Microsoft.Win32
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records one punch for user codusuario. A close repeat is skipped. Otherwise the df in/out
    ''' state is switched, a fichajes row is inserted, and the status bar and tray notice are updated.
    ''' </summary>
    Public Sub anotar_fichaje(ByVal codusuario As Integer, ByVal fecha As String, ByVal hora As String, ByVal usuario As String)
        Dim es As String
        Dim ahora As Date
        ahora = Now.TimeOfDay.ToString
        ' The starting value "0,0" counts as a close repeat, so if dif_minutos throws, the punch
        ' is treated as following the previous one.
        Dim diferencia As String = "0,0"
        Dim diferencia2 As Integer


        Dim seguido As Boolean
        Dim reader As IDataReader
        Try
            ' ult_hora1 holds the hour of the last accepted punch. The returned text is compared
            ' against fixed strings on the next line, not parsed as a number.
            diferencia = dif_minutos(ult_hora1, hora)
        Catch
        End Try

        ' A gap counts as consecutive only when dif_minutos returns exactly "0,0", "0,1" or "0,2",
        ' with or without one leading space. Any other text, such as "0,3" or "1,0", is not
        ' consecutive.
        If diferencia = "0,0" Or diferencia = " 0,0" Or diferencia = "0,1" Or diferencia = "0,2" Or diferencia = " 0,1" Or diferencia = " 0,2" Then seguido = True Else seguido = False

        ' A punch is dropped only when all three hold: controlar_seguidos is "1", codusuario matches
        ' the last accepted user, and the gap matched above. codusuario is compared as text with
        ' ult_id1.
        If My.Settings.controlar_seguidos = "1" And codusuario = ult_id1 And seguido = True Then
            ADD_aVISO("Fichaje del usuario ID: " & codusuario & " fue ignorado por realizarse seguido del anterior")
            Exit Sub
        Else
            ' These are updated for every accepted punch, whatever controlar_seguidos holds. They
            ' are set before any database work, so the next call compares against this punch even
            ' if the steps below throw.
            ult_id1 = codusuario
            ult_hora1 = hora
        End If

        ' A MySqlConnection that is already open throws on Open, so the shared connection is
        ' closed first to reach a known state.
        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()
        Dim cmd As MySqlCommand
        cmd = New MySqlCommand
        cmd.Connection = DBCon
        ' The lookup is parameterised, so the user id never becomes part of the SQL text.
        cmd.CommandText = "SELECT * FROM usuarios where id = @id"
        cmd.Parameters.AddWithValue("@id", codusuario)
        cmd.CommandType = CommandType.Text
        Try
            reader = cmd.ExecuteReader
        Catch ex As Exception
            ADD_aVISO("Error - " & ex.ToString)
            Exit Sub
        End Try


        ' For each usuarios row returned, the df letter is flipped. The update runs on DBCon2
        ' because DBCon cannot run another command while this reader is open.
        While reader.Read

            Dim dftemp As String

            If Not DBCon2 Is Nothing Then
                DBCon2.Close()
            End If
            DBCon2.Open()
            ' dftemp is the stored state before the punch. It decides whether this punch counts as
            ' an exit or an entry.
            dftemp = reader("df")

            ' idioma picks both the label and the letter written. "1" and any other value use 'd'
            ' for in and 'f' for out, while "2" uses 'i' for in and 'o' for out. Both 'd' and 'i'
            ' are read as in, so a state written under either language still toggles. Example:
            ' df='i' under idioma "1" gives Salida and stores 'f'. df='o' under "1" gives Entrada
            ' and stores 'd'.
            Select Case My.Settings.idioma
                Case "1"
                    If dftemp = "d" Or dftemp = "i" Then
                        es = "Salida"
                        Dim cmdestado As New MySqlCommand
                        cmdestado.CommandText = "update usuarios set DF= 'f' Where ID = @id"
                        cmdestado.Parameters.AddWithValue("@id", CStr(codusuario))
                        cmdestado.CommandType = CommandType.Text
                        cmdestado.Connection = DBCon2
                        cmdestado.ExecuteNonQuery()
                        ' Estado is a form-level field. The status bar and balloon text at the end
                        ' of the method read it.
                        Estado = "Salida"
                    Else
                        es = "Entrada"
                        Dim cmdestado As New MySqlCommand
                        cmdestado.CommandText = "update usuarios set DF= 'd' Where ID = @id"
                        cmdestado.Parameters.AddWithValue("@id", CStr(codusuario))
                        cmdestado.CommandType = CommandType.Text
                        cmdestado.Connection = DBCon2
                        cmdestado.ExecuteNonQuery()
                        Estado = "Entrada"
                    End If
                Case "2"
                    If dftemp = "i" Or dftemp = "d" Then
                        es = "Output"
                        Dim cmdestado As New MySqlCommand
                        cmdestado.CommandText = "update usuarios set DF= 'o' Where ID = @id"
                        cmdestado.Parameters.AddWithValue("@id", CStr(codusuario))
                        cmdestado.CommandType = CommandType.Text
                        cmdestado.Connection = DBCon2
                        cmdestado.ExecuteNonQuery()
                        Estado = "Output"
                    Else
                        es = "Input"
                        Dim cmdestado As New MySqlCommand
                        cmdestado.CommandText = "update usuarios set DF= 'i' Where ID = @id"
                        cmdestado.Parameters.AddWithValue("@id", CStr(codusuario))
                        cmdestado.CommandType = CommandType.Text
                        cmdestado.Connection = DBCon2
                        cmdestado.ExecuteNonQuery()
                        Estado = "Input"

                    End If
                Case Else
                    If dftemp = "d" Or dftemp = "i" Then
                        es = "Salida"
                        Dim cmdestado As New MySqlCommand
                        cmdestado.CommandText = "update usuarios set DF= 'f' Where ID = @id"
                        cmdestado.Parameters.AddWithValue("@id", CStr(codusuario))
                        cmdestado.CommandType = CommandType.Text
                        cmdestado.Connection = DBCon2
                        cmdestado.ExecuteNonQuery()
                        Estado = "Salida"
                    Else
                        es = "Entrada"
                        Dim cmdestado As New MySqlCommand
                        cmdestado.CommandText = "update usuarios set DF= 'd' Where ID = @id"
                        cmdestado.Parameters.AddWithValue("@id", CStr(codusuario))
                        cmdestado.CommandType = CommandType.Text
                        cmdestado.Connection = DBCon2
                        cmdestado.ExecuteNonQuery()
                        Estado = "Entrada"
                    End If
            End Select
            ' DBCon2 is closed after each row because the next iteration reopens it.
            DBCon2.Close()
        End While
        ' The reader must be closed before DBCon is reused for the insert below.
        reader.Close()
        reader = Nothing

        DBCon.Close()

        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()
        Dim cmd2 As New MySqlCommand
        ' retraso and anticipo are always written as '00:00:00' here. If no usuarios row matched
        ' codusuario, the loop above never ran and ES is stored as an empty string.
        cmd2.CommandText = "INSERT INTO fichajes(codusuario,usuario, fecha,hora,retraso,anticipo,ES) values(@codusuario,@usuario,@fecha,@hora,'00:00:00','00:00:00',@es)"
        cmd2.Parameters.AddWithValue("@codusuario", CStr(codusuario))
        ' If(x, String.Empty) turns a Nothing argument into an empty string, so the insert still
        ' gets a value for each parameter.
        cmd2.Parameters.AddWithValue("@usuario", If(usuario, String.Empty))
        cmd2.Parameters.AddWithValue("@fecha", If(fecha, String.Empty))
        cmd2.Parameters.AddWithValue("@hora", If(hora, String.Empty))
        cmd2.Parameters.AddWithValue("@es", If(es, String.Empty))
        cmd2.CommandType = CommandType.Text
        cmd2.Connection = DBCon
        cmd2.ExecuteNonQuery()
        DBCon.Close()

        ' The status bar and tray balloon use the same sentence. ShowBalloonTip(1000) passes a
        ' 1000 ms timeout. If no usuarios row matched, Estado still holds the value from the
        ' previous punch.
        Select Case My.Settings.idioma
            Case "1"
                ToolStripStatusLabel1.Text = "Ultimo registro " & Estado & " " & usuario & " a las " & hora
                NotifyIcon1.BalloonTipTitle = "GarriNo - Fichaje"
                NotifyIcon1.BalloonTipText = "Ultimo registro " & Estado & " " & usuario & " a las " & hora
                NotifyIcon1.ShowBalloonTip(1000)
            Case "2"
                ToolStripStatusLabel1.Text = "Last Record " & Estado & " " & usuario & " at " & hora
                NotifyIcon1.BalloonTipTitle = "GarriNo - Signing"
                NotifyIcon1.BalloonTipText = "Last Record " & Estado & " " & usuario & " at " & hora
                NotifyIcon1.ShowBalloonTip(1000)
            Case Else
                ToolStripStatusLabel1.Text = "Ultimo registro " & Estado & " " & usuario & " a las " & hora
                NotifyIcon1.BalloonTipTitle = "GarriNo - Fichaje"
                NotifyIcon1.BalloonTipText = "Ultimo registro " & Estado & " " & usuario & " a las " & hora
                NotifyIcon1.ShowBalloonTip(1000)
        End Select

    End Sub

    Private Sub ToolStripStatusLabel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel3.Click

    End Sub


    ' -- Administración Abre Listados  --'
    Private Sub RegistrarIncidenciaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistrarIncidenciaToolStripMenuItem.Click
        ' ShowDialog blocks here until listinci is closed.
        listinci.ShowDialog()

    End Sub

    ' -- Administración Abre Listados  --'
    Private Sub ListadoDeFichaesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeFichaesToolStripMenuItem.Click
        ' The user lists are refilled before the dialog opens so they reflect the current usuarios
        ' table. The call also refills the lists of the other four forms.
        llenarusuarios()
        listfich.ShowDialog()
    End Sub

    ''' <summary>
    ''' Gives five combo boxes on five forms the same contents: a placeholder at index 0, then one
    ''' "id - name" item per usuarios row. showgrid4 and showgridacc treat index 0 as "all users"
    ''' and parse the id from any other item.
    ''' </summary>
    Private Sub llenarusuarios()
        ' The lists are cleared first so repeated calls do not duplicate items.
        listfich.usuarioslistados.Items.Clear()
        listacc.usuarioslistados.Items.Clear()
        fichemp.usuariosempa.Items.Clear()
        Listadoinci.usuariosempa.Items.Clear()
        fich_man.usuarioslistados.Items.Clear()

        Select Case My.Settings.idioma
            Case "1"
                listfich.usuarioslistados.Items.Add("Todos los usuarios")
                listacc.usuarioslistados.Items.Add("Todos los usuarios")
                fichemp.usuariosempa.Items.Add("Seleccionar un usuario")
                Listadoinci.usuariosempa.Items.Add("Seleccionar un usuario")
                fich_man.usuarioslistados.Items.Add("Todos los usuarios")
            Case "2"
                listfich.usuarioslistados.Items.Add("All users")
                listacc.usuarioslistados.Items.Add("All users")
                fichemp.usuariosempa.Items.Add("Select a user")
                Listadoinci.usuariosempa.Items.Add("Select a user")
                fich_man.usuarioslistados.Items.Add("All users")
            Case Else
                listfich.usuarioslistados.Items.Add("Todos los usuarios")
                listacc.usuarioslistados.Items.Add("Todos los usuarios")
                fichemp.usuariosempa.Items.Add("Seleccionar un usuario")
                Listadoinci.usuariosempa.Items.Add("Seleccionar un usuario")
                fich_man.usuarioslistados.Items.Add("Todos los usuarios")
        End Select

        ' Index 0 is selected so each list starts on its placeholder before any users are added.
        listfich.usuarioslistados.SelectedIndex = 0
        listacc.usuarioslistados.SelectedIndex = 0
        fichemp.usuariosempa.SelectedIndex = 0
        Listadoinci.usuariosempa.SelectedIndex = 0
        fich_man.usuarioslistados.SelectedIndex = 0

        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()

        Dim cmd As MySqlCommand
        cmd = New MySqlCommand
        cmd.Connection = DBCon
        cmd.CommandText = "SELECT * FROM usuarios"
        cmd.CommandType = CommandType.Text
        Dim reader As IDataReader
        Try
            reader = cmd.ExecuteReader
        Catch ex As InRowChangingEventException
            ADD_aVISO("Error - " & ex.ToString)
            Exit Sub
        End Try

        While reader.Read
            ' The " - " separator is what showgridacc splits on, and the space after the id is
            ' what showgrid4 scans for.
            listfich.usuarioslistados.Items.Add(reader("id") & " - " & reader("name"))
            listacc.usuarioslistados.Items.Add(reader("id") & " - " & reader("name"))
            fichemp.usuariosempa.Items.Add(reader("id") & " - " & reader("name"))
            Listadoinci.usuariosempa.Items.Add(reader("id") & " - " & reader("name"))
            fich_man.usuarioslistados.Items.Add(reader("id") & " - " & reader("name"))
        End While
        reader = Nothing
        DBCon.Close()
    End Sub

    ''' <summary>
    ''' Binds listfich.DataGrid4 to fichajes rows between the two date texts, for all users when
    ''' index 0 is selected, otherwise for the selected user only.
    ''' </summary>
    Public Sub showgrid4()
        Dim semana As Integer = 1
        Dim id As String
        Dim adapter As MySqlDataAdapter
        Dim reader7 As IDataReader
        Dim ds As DataSet
        Dim total As Integer
        With listfich
            Dim cmd42 As New MySqlCommand
            cmd42.Connection = DBCon

            ' Scans the selected item one character at a time and keeps the text before the first
            ' space as the id. Example: "12 - Ana" gives "12". If the item holds no space, id
            ' stays Nothing and the query below receives an empty string.
            Dim lenghtn As Integer = Len(.usuarioslistados.SelectedItem.ToString)
            Dim i As Integer = 1
            Dim g As String
            Do While i <= lenghtn
                g = Mid(.usuarioslistados.SelectedItem.ToString, i, 1)
                If g = " " Then
                    id = Mid(.usuarioslistados.SelectedItem.ToString, 1, i - 1)
                    Exit Do
                End If
                i = i + 1
            Loop

            ' The all-users query returns every column, while the per-user query returns only
            ' usuario, fecha, hora and ES, so the grid's columns differ between the two cases.
            If .usuarioslistados.SelectedIndex = 0 Then
                cmd42.CommandText = "SELECT * FROM fichajes where fecha between @fecha1 And @fecha2  order by Fecha ASC, Hora ASC"
            Else
                cmd42.CommandText = "SELECT usuario,fecha,hora,ES FROM fichajes where (codusuario = @codusuario) and (fecha between @fecha1 And @fecha2)  order by Fecha ASC, Hora ASC"
                cmd42.Parameters.AddWithValue("@codusuario", If(id, String.Empty))
            End If
            ' The dates are passed as the text boxes' raw text. MySQL compares them against fecha,
            ' so their format must match how fecha values compare.
            cmd42.Parameters.AddWithValue("@fecha1", .fechalistados1.Text)
            cmd42.Parameters.AddWithValue("@fecha2", .fechalistados2.Text)
            If Not DBCon Is Nothing Then
                DBCon.Close()
            End If
            DBCon.Open()

            cmd42.CommandType = CommandType.Text
            cmd42.Connection = DBCon
            adapter = New MySqlDataAdapter(cmd42)
            ds = New DataSet
            ' Fill uses the command's connection, which is open at this point. The grid is bound
            ' to the default view of the first result table.
            adapter.Fill(ds)
            .DataGrid4.DataSource = ds.Tables(0).DefaultView
            DBCon.Close()
            total = .DataGrid4.RowCount
            If semana Mod 2 = 0 Then semana = total / 2 Else semana = (total + 1) / 2

            If Not DBCon Is Nothing Then
                DBCon.Close()
            End If
            DBCon.Open()
            Dim cmd2 As New MySqlCommand
            cmd2.Connection = DBCon

            If .usuarioslistados.SelectedIndex = 0 Then
                cmd2.CommandText = "SELECT * FROM fichajes where fecha between @fecha1 And @fecha2 order by Fecha ASC, Hora ASC"
            Else
                cmd2.CommandText = "SELECT usuario,fecha,hora,ES FROM fichajes where (codusuario = @codusuario) and (fecha between @fecha1 And @fecha2) order by Fecha ASC, Hora ASC"
                cmd2.Parameters.AddWithValue("@codusuario", If(id, String.Empty))
            End If
            cmd2.Parameters.AddWithValue("@fecha1", .fechalistados1.Text)
            cmd2.Parameters.AddWithValue("@fecha2", .fechalistados2.Text)
            cmd2.CommandType = CommandType.Text
            Try
                reader7 = cmd2.ExecuteReader
            Catch exer As Exception
                ADD_aVISO("Error - " & exer.ToString)
                Exit Sub
            End Try

            DBCon.Close()

        End With
    End Sub

    ''' <summary>
    ''' Fills listacc.DataGrid4 with accesos between the two date texts, for all users or the
    ''' selected user.
    ''' </summary>
    Public Sub showgridacc()
        ' Follows the same steps as showgrid4 against accesos. Both queries return all columns,
        ' and neither sorts the rows.
        Dim semana As Integer = 1
        Dim reader As IDataReader
        Dim adapter As MySqlDataAdapter
        Dim reader7 As IDataReader
        Dim ds As DataSet
        With listacc
            Dim cmd As New MySqlCommand
            cmd.Connection = DBCon

            ' Index 0 is the placeholder added by llenarusuarios, so it selects every user's
            ' accesos.
            If .usuarioslistados.SelectedIndex = 0 Then
                cmd.CommandText = "SELECT * FROM accesos where fecha between @fecha1 And @fecha2"
            Else
                cmd.CommandText = "SELECT * FROM accesos where (codusuario = @codusuario) and (fecha between @fecha1 And @fecha2)"
                ' codusuario is the id text before " - " in the selected "id - name" item.
                cmd.Parameters.AddWithValue("@codusuario", Split(.usuarioslistados.SelectedItem.ToString, " - ")(0))
            End If
            ' Both dates are bound on either branch, so the per-user query gets three parameters
            ' and the all-users query gets two.
            cmd.Parameters.AddWithValue("@fecha1", .fechalistados1.Text)
            cmd.Parameters.AddWithValue("@fecha2", .fechalistados2.Text)
            If Not DBCon Is Nothing Then
                DBCon.Close()
            End If
            DBCon.Open()

            cmd.CommandType = CommandType.Text
            cmd.Connection = DBCon
            adapter = New MySqlDataAdapter(cmd)
            ds = New DataSet
            ' The grid shows the first table of the filled DataSet through its DefaultView.
            adapter.Fill(ds)
            .DataGrid4.DataSource = ds.Tables(0).DefaultView
            DBCon.Close()
            Dim total As Integer = .DataGrid4.RowCount
            If semana Mod 2 = 0 Then semana = total / 2 Else semana = (total + 1) / 2


            If Not DBCon Is Nothing Then
                DBCon.Close()
            End If
            DBCon.Open()
            Dim cmd2 As New MySqlCommand
            cmd2.Connection = DBCon

            ' The same branch choice as above is repeated for the second command, with the same id
            ' taken from the selected item.
            If .usuarioslistados.SelectedIndex = 0 Then
                cmd2.CommandText = "SELECT * FROM accesos where fecha between @fecha1 And @fecha2"
            Else
                cmd2.CommandText = "SELECT * FROM accesos where (codusuario = @codusuario)and (fecha between @fecha1 And @fecha2)"
                cmd2.Parameters.AddWithValue("@codusuario", Split(.usuarioslistados.SelectedItem.ToString, " - ")(0))
            End If
            cmd2.Parameters.AddWithValue("@fecha1", .fechalistados1.Text)
            cmd2.Parameters.AddWithValue("@fecha2", .fechalistados2.Text)
            cmd2.CommandType = CommandType.Text
            Try
                reader7 = cmd2.ExecuteReader
            Catch
                ADD_aVISO("Error " & Err.Description)
                Exit Sub
            End Try

            DBCon.Close()

        End With
    End Sub

    ' -- Administración Abre Listados  --'
    Private Sub ListadoDeUsuariosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeUsuariosToolStripMenuItem.Click
        ' Departments and sections are filled and the grid is populated before ShowDialog, because
        ' the dialog is modal and its contents must be ready when it appears.
        llenardepartamentos()
        llenarseccioneslistado()
        showgrid()
        listusu.ShowDialog()
    End Sub

    ''' <summary>
    ''' Fills listusu.seccion with a placeholder followed by one "id - seccion" item per secciones
    ''' row. It uses DBCon2, leaving DBCon untouched.
    ''' </summary>
    Sub llenarseccioneslistado()
        Dim reader16 As IDataReader
        With listusu
            .seccion.Items.Clear()
            Select Case My.Settings.idioma
                Case "1"
                    ' This placeholder has no id prefix, unlike the "0 - ..." item used for
                    ' fichemp.
                    .seccion.Items.Add("Escoja Sección")
                Case "2"
                    .seccion.Items.Add("Choose Section")
                Case Else
                    .seccion.Items.Add("Escoja Sección")
            End Select

            If Not DBCon2 Is Nothing Then
                DBCon2.Close()
            End If
            DBCon2.Open()

            Dim cmd As MySqlCommand
            cmd = New MySqlCommand
            cmd.Connection = DBCon2
            cmd.CommandText = "SELECT * FROM secciones"
            cmd.CommandType = CommandType.Text
            ' If the query throws, the error goes to ADD_aVISO and the list keeps only its
            ' placeholder.
            Try
                reader16 = cmd.ExecuteReader
            Catch ex As Exception
                ADD_aVISO("Error - " & ex.ToString)
                Exit Sub
            End Try

            While reader16.Read

                ' Each item joins the id and section name with " - ", the same pattern as the user
                ' lists.
                .seccion.Items.Add(reader16("id") & " - " & reader16("seccion"))
            End While
            reader16 = Nothing
            DBCon2.Close()

        End With
    End Sub

    ''' <summary>
    ''' Fills fichemp.seccion the same way as llenarseccioneslistado. Here the first item carries id
    ''' 0, so it parses like the real "id - seccion" items.
    ''' </summary>
    Sub llenarseccioneslistado_emp()
        Dim reader16 As IDataReader
        With fichemp
            .seccion.Items.Clear()
            Select Case My.Settings.idioma
                Case "1"
                    ' "0 - " lets code that splits on " - " read 0 as the all-sections choice.
                    .seccion.Items.Add("0 - Todas las Secciones")
                Case "2"
                    .seccion.Items.Add("0 - All Sections")
                Case Else
                    .seccion.Items.Add("0 - Todas las Secciones")
            End Select

            If Not DBCon2 Is Nothing Then
                DBCon2.Close()
            End If
            DBCon2.Open()

            Dim cmd As MySqlCommand
            cmd = New MySqlCommand
            cmd.Connection = DBCon2
            cmd.CommandText = "SELECT * FROM secciones"
            cmd.CommandType = CommandType.Text
            Try
                ' On failure, the list keeps only the "0 - ..." item and DBCon2 is left open.
                reader16 = cmd.ExecuteReader
            Catch ex As Exception
                ADD_aVISO("Error - " & ex.ToString)
                Exit Sub
            End Try

            While reader16.Read

                .seccion.Items.Add(reader16("id") & " - " & reader16("seccion"))
            End While
            reader16 = Nothing
            ' DBCon2 is closed once all rows are read, so the next method that uses it starts from
            ' the same state.
            DBCon2.Close()

        End With
    End Sub

End Class
