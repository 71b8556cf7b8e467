' Keeps the department, section, terminal and schedule screens of other forms in step with MySQL
' tables through combo fillers, grid binders, next-id calculators and insert or update routines,
' plus two helpers that format the gap between two dates. Every database routine first closes and
' reopens a shared connection (DBCon, or DBCon2 for the two section fillers), runs one command and
' closes the connection when it finishes normally, so routines can be called one after another.
' Department combos are built so a list index equals a department id, and section queries and
' writes rely on that by sending SelectedIndex as ndepartamento. Most write routines end by
' calling the grid, combo or next-id routines so the open forms show the change.
Imports MySql.Data.MySqlClient
Imports System.Management


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the section combo on alta_usuarios for the department currently chosen there, using
    ''' DBCon2 rather than DBCon.
    ''' </summary>
    Public Sub llenarsecciones3()

        alta_usuarios.seccion.Items.Clear()


        ' Setting "2" gives English and any other value gives Spanish; the placeholder always
        ' takes index 0, so real sections start at index 1.
        If My.Settings.idioma = "1" Then
            alta_usuarios.seccion.Items.Add("Escoja Sección")
        ElseIf My.Settings.idioma = "2" Then
            alta_usuarios.seccion.Items.Add("Choose Section")
        Else
            alta_usuarios.seccion.Items.Add("Escoja Sección")
        End If

        alta_usuarios.seccion.SelectedIndex = 0


        ' Closing first means the Open below never meets an already open connection left by an
        ' earlier call.
        If Not DBCon2 Is Nothing Then DBCon2.Close()
        DBCon2.Open()

        Dim mydata As IDataReader
        Dim cmd2 As New MySqlCommand
        cmd2.Connection = DBCon2

        ' The combo index stands in for the department id because llenardepartamentos adds one row
        ' per department in id order after the placeholder; with the placeholder selected, index 0
        ' asks for sections whose ndepartamento is 0.
        cmd2.CommandText = "SELECT * FROM secciones where ndepartamento = " & alta_usuarios.departamento.SelectedIndex
        cmd2.CommandType = CommandType.Text
        Try
            mydata = cmd2.ExecuteReader
        Catch ex As Exception
            Call ADD_aVISO("Error " & ex.ToString)
            Exit Sub
        End Try

        Do While mydata.Read
            ' Each entry has the form "id - name", for example "4 - Packing", matching the
            ' department combos.
            alta_usuarios.seccion.Items.Add(mydata.Item("id") & " - " & mydata.Item("seccion"))
        Loop

        mydata = Nothing
        DBCon2.Close()

    End Sub
    ''' <summary>
    ''' Same steps as llenarsecciones2's twin for alta_usuarios, but fills listusu.seccion and
    ''' passes the department index as a string parameter.
    ''' </summary>
    Public Sub llenarsecciones2()

        listusu.seccion.Items.Clear()

        If My.Settings.idioma = "1" Then
            listusu.seccion.Items.Add("Escoja Sección")
        ElseIf My.Settings.idioma = "2" Then
            listusu.seccion.Items.Add("Choose Section")
        Else
            listusu.seccion.Items.Add("Escoja Sección")
        End If

        listusu.seccion.SelectedIndex = 0

        ' DBCon2, because the listusu row load changes departamento while its own DBCon reader is
        ' still open.
        If Not DBCon2 Is Nothing Then DBCon2.Close()
        DBCon2.Open()

        Dim mydata As IDataReader
        Dim cmd2 As New MySqlCommand
        cmd2.Connection = DBCon2
        cmd2.CommandText = "SELECT * FROM secciones where ndepartamento = @ndepartamento"
        cmd2.Parameters.AddWithValue("@ndepartamento", CStr(listusu.departamento.SelectedIndex))
        cmd2.CommandType = CommandType.Text
        Try
            mydata = cmd2.ExecuteReader
        Catch ex As Exception
            Call ADD_aVISO("Error " & ex.ToString)
            Exit Sub
        End Try

        Do While mydata.Read
            listusu.seccion.Items.Add(mydata.Item("id") & " - " & mydata.Item("seccion"))
        Loop

        mydata = Nothing
        DBCon2.Close()

    End Sub
    ''' <summary>
    ''' Refills every department combo: a placeholder at index 0, then "id - descripcion" ordered by
    ''' id, so the list index equals the department id.
    ''' </summary>
    Public Sub llenardepartamentos()

        listusu.departamento.Items.Clear()
        alta_usuarios.departamento.Items.Clear()
        fichemp.departamento.Items.Clear()
        secciones.depsec.Items.Clear()
        secciones.depsecn.Items.Clear()

        Select Case My.Settings.idioma
            Case "1"
                listusu.departamento.Items.Add("Escoja Departamento")
                alta_usuarios.departamento.Items.Add("Escoja Departamento")
                ' Unlike the other four combos, the fichemp placeholder follows the same "id -
                ' text" shape as the data rows, with id 0 meaning every department.
                fichemp.departamento.Items.Add("0 - Todos los Departamentos")
                secciones.depsec.Items.Add("Escoja Departamento")
                secciones.depsecn.Items.Add("Escoja Departamento")
            Case "2"
                listusu.departamento.Items.Add("Choose Department")
                alta_usuarios.departamento.Items.Add("Choose Department")
                fichemp.departamento.Items.Add("0 - All Departments")
                secciones.depsec.Items.Add("Choose Department")
                secciones.depsecn.Items.Add("Choose Department")
            Case Else
                listusu.departamento.Items.Add("Escoja Departamento")
                alta_usuarios.departamento.Items.Add("Escoja Departamento")
                fichemp.departamento.Items.Add("0 - Todos los Departamentos")
                secciones.depsec.Items.Add("Escoja Departamento")
                secciones.depsecn.Items.Add("Escoja Departamento")
        End Select

        ' Set before the reader opens: each change runs a handler that reopens DBCon or DBCon2.
        listusu.departamento.SelectedIndex = 0
        alta_usuarios.departamento.SelectedIndex = 0
        fichemp.departamento.SelectedIndex = 0
        secciones.depsec.SelectedIndex = 0
        secciones.depsecn.SelectedIndex = 0

        ' Uses DBCon, not DBCon2, so the section fillers triggered by the SelectedIndex changes
        ' above can keep their own connection.
        If Not DBCon Is Nothing Then DBCon.Close()
        DBCon.Open()

        Dim mydata As IDataReader
        Dim cmd As New MySqlCommand
        cmd.Connection = DBCon
        cmd.CommandText = "SELECT * FROM departamentos ORDER BY id"
        cmd.CommandType = CommandType.Text
        Try
            mydata = cmd.ExecuteReader
        Catch ex As Exception
            Call ADD_aVISO("Error - " & ex.ToString)
            Exit Sub
        End Try

        ' Every row goes into all five combos in the same order, so one index means the same
        ' department in each of them.
        Do While mydata.Read
            listusu.departamento.Items.Add(mydata.Item("id") & " - " & mydata.Item("descripcion"))
            alta_usuarios.departamento.Items.Add(mydata.Item("id") & " - " & mydata.Item("descripcion"))
            fichemp.departamento.Items.Add(mydata.Item("id") & " - " & mydata.Item("descripcion"))
            secciones.depsec.Items.Add(mydata.Item("id") & " - " & mydata.Item("descripcion"))
            secciones.depsecn.Items.Add(mydata.Item("id") & " - " & mydata.Item("descripcion"))
        Loop

        mydata.Close()
        mydata = Nothing
        DBCon.Close()

    End Sub
    Public Sub llenarseccionesalta()

        alta_usuarios.seccion.Items.Clear()


        If My.Settings.idioma = "1" Then
            alta_usuarios.seccion.Items.Add("Escoja Departamento Primero")
        ElseIf My.Settings.idioma = "2" Then
            alta_usuarios.seccion.Items.Add("Choose Department First")
        Else
            alta_usuarios.seccion.Items.Add("Escoja Departamento Primero")
        End If

        alta_usuarios.seccion.SelectedIndex = 0


    End Sub
    ''' <summary>
    ''' Puts the next user code into alta_usuarios.cod: the highest id in usuarios plus one.
    ''' </summary>
    Public Sub ultid()

        Dim dato As Integer
        Dim mydata As IDataReader


        Dim cmd As New MySqlCommand
        Dim ida As Integer
        If Not DBCon Is Nothing Then DBCon.Close()
        DBCon.Open()
        cmd.Connection = DBCon

        cmd.CommandText = "SELECT * FROM usuarios "
        Try
            mydata = cmd.ExecuteReader

        Catch ex As Exception
            Call ADD_aVISO("Error " & ex.ToString)
            Exit Sub
        End Try


        Do While mydata.Read
            ' Val reads the leading number of the id, so a non-numeric id counts as 0 and never
            ' raises dato, which starts at 0.
            ida = Val(mydata.Item("id"))

            If ida >= dato Then
                dato = ida
            Else
            End If

        Loop
        mydata.Close()
        mydata = Nothing
        DBCon.Close()

        ' Example: ids 3, 7 and 5 leave dato at 7 and the field shows 8; an empty table shows 1.
        alta_usuarios.cod.Text = dato + 1


    End Sub
    ''' <summary>
    ''' Same largest-id-plus-one pattern for horarios, written to Nhorario; there is no Try here, so
    ''' a query error reaches the caller.
    ''' </summary>
    Public Sub ulthorario()
        Dim h As Integer
        If Not DBCon Is Nothing Then DBCon.Close()
        DBCon.Open()

        Dim cmd As New MySqlCommand
        cmd.Connection = DBCon

        cmd.CommandText = "select * from horarios"
        cmd.CommandType = CommandType.Text
        Dim reader As IDataReader
        reader = cmd.ExecuteReader
        ' Keeps the largest id read, whatever order the rows come back in. An empty table gives 1.
        While reader.Read
            If Val(reader.Item("id")) > h Then h = Val(reader.Item("id"))
        End While
        reader.Close()
        reader = Nothing
        DBCon.Close()
        Nhorario.Numnhorario.Text = h + 1
    End Sub

    Private Sub UsuariosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsuariosToolStripMenuItem.Click

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' The detail fields, grid and next id are filled before ShowDialog because the call blocks
    ''' until the departamentos form is closed.
    ''' </summary>
    Private Sub DepartametosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepartametosToolStripMenuItem.Click

        Call SHOWDATA2()
        Call showgrid2()
        Call ultid2()

        departamentos.ShowDialog()

    End Sub
    ''' <summary>
    ''' Loads every departamentos row into a new DataSet and binds the departamentos grid to it.
    ''' </summary>
    Private Sub showgrid2()

        Dim cmd As New MySqlCommand
        If DBCon IsNot Nothing Then DBCon.Close()
        DBCon.Open()
        cmd.Connection = DBCon

        cmd.CommandText = "SELECT * FROM Departamentos"
        cmd.CommandType = CommandType.Text
        cmd.Connection = DBCon

        Dim SDA As New MySqlDataAdapter(cmd)
        Dim dbDataSet As New DataSet
        Dim bSource As New BindingSource


        SDA.Fill(dbDataSet)

        ' Binding the first table's DefaultView lets the grid sort and filter without another
        ' query.
        departamentos.DataGrid2.DataSource = dbDataSet.Tables(0).DefaultView
        DBCon.Close()
    End Sub
    ''' <summary>
    ''' Same as showgrid2 but for the confiterminales table and the confiterminal grid.
    ''' </summary>
    Private Sub showgridterm()

        Dim cmd As New MySqlCommand
        If DBCon IsNot Nothing Then DBCon.Close()
        DBCon.Open()
        cmd.Connection = DBCon

        cmd.CommandText = "SELECT * FROM confiterminales"
        cmd.CommandType = CommandType.Text
        cmd.Connection = DBCon

        Dim SDA As New MySqlDataAdapter(cmd)
        Dim dbDataSet As New DataSet
        Dim bSource As New BindingSource


        SDA.Fill(dbDataSet)

        confiterminal.DataGrid2.DataSource = dbDataSet.Tables(0).DefaultView
        DBCon.Close()
    End Sub

    ''' <summary>
    ''' Shows in the secciones grid only the sections of the department chosen in depsec, again
    ''' treating the combo index as the department id.
    ''' </summary>
    Public Sub showgrid3()

        Dim cmd As New MySqlCommand
        If Not DBCon Is Nothing Then DBCon.Close()
        DBCon.Open()
        cmd.Connection = DBCon

        cmd.CommandText = "SELECT * FROM secciones where ndepartamento = " & secciones.depsec.SelectedIndex
        cmd.CommandType = CommandType.Text
        cmd.Connection = DBCon

        Dim SDA As New MySqlDataAdapter(cmd)
        Dim dbDataSet As New DataSet
        Dim bSource As New BindingSource
        Try
            SDA.Fill(dbDataSet)

            secciones.DataGrid3.DataSource = dbDataSet.Tables(0).DefaultView
        Catch
            If My.Settings.idioma = "1" Then
                MsgBox("Por favor primero inserte Departamentos y Secciones")
            ElseIf My.Settings.idioma = "2" Then
                MsgBox("Please first insert Departments and Sections")
            Else
                MsgBox("Por favor primero inserte Departamentos y Secciones")
            End If
        End Try


        DBCon.Close()
    End Sub


    ''' <summary>
    ''' Next department id for the new-department field: highest id in departamentos plus one, or 1
    ''' when the table is empty.
    ''' </summary>
    Public Sub ultid2()

        Dim dato As Integer
        Dim mydata As IDataReader


        Dim cmd As New MySqlCommand
        Dim ida As Integer
        If Not DBCon Is Nothing Then DBCon.Close()
        DBCon.Open()
        cmd.Connection = DBCon

        cmd.CommandText = "select * from departamentos"
        cmd.CommandType = CommandType.Text

        mydata = cmd.ExecuteReader

        Do While mydata.Read
            ida = Val(mydata.Item("id"))

            If ida >= dato Then
                dato = ida
            Else

            End If

        Loop
        mydata.Close()
        mydata = Nothing
        DBCon.Close()

        departamentos.coddepartamento.Text = dato + 1


    End Sub
    ''' <summary>
    ''' Same pattern for confiterminales, written to the confiterminal form's code field.
    ''' </summary>
    Public Sub ultiterm()

        Dim dato As Integer
        Dim mydata As IDataReader


        Dim cmd As New MySqlCommand
        Dim ida As Integer
        If Not DBCon Is Nothing Then DBCon.Close()
        DBCon.Open()
        cmd.Connection = DBCon

        cmd.CommandText = "select * from confiterminales"
        cmd.CommandType = CommandType.Text

        mydata = cmd.ExecuteReader

        Do While mydata.Read
            ida = Val(mydata.Item("id"))

            If ida >= dato Then
                dato = ida
            Else

            End If

        Loop
        mydata.Close()
        mydata = Nothing
        DBCon.Close()

        confiterminal.coddepartamento.Text = dato + 1


    End Sub
    ''' <summary>
    ''' Inserts a department from the departamentos form and then refreshes everything that lists
    ''' departments.
    ''' </summary>
    Public Sub nuevodepartamento()


        If DBCon IsNot Nothing Then DBCon.Close()
        DBCon.Open()


        Dim cmd As New MySqlCommand
        ' No id is sent, so the new row's id comes from the database, and ultid2 below shows the
        ' next one.
        cmd.CommandText = "INSERT INTO departamentos (descripcion) values(@descripcion)"
        cmd.Parameters.AddWithValue("@descripcion", departamentos.descdepartamento.Text)
        cmd.CommandType = CommandType.Text
        cmd.Connection = DBCon


        cmd.ExecuteNonQuery()


        ' The connection is closed before the refresh calls because each of them reopens DBCon on
        ' its own.
        DBCon.Close()
        Call showgrid2()
        ' Refilling the combos keeps the index-equals-id layout true for the new department.
        Call llenardepartamentos()
        Call ultid2()
    End Sub
    ''' <summary>
    ''' Inserts a terminal row with ip, description, password and port taken as text from the
    ''' confiterminal form, then reloads its grid and next id.
    ''' </summary>
    Public Sub nuevoterminal()


        If DBCon IsNot Nothing Then DBCon.Close()
        DBCon.Open()

        Dim cmd As New MySqlCommand
        cmd.CommandText = "INSERT INTO confiterminales (ip,descripcion,pass,port) values(@ip,@descripcion,@pass,@port)"
        cmd.Parameters.AddWithValue("@ip", confiterminal.TextBox1.Text)
        cmd.Parameters.AddWithValue("@descripcion", confiterminal.descdepartamento.Text)
        cmd.Parameters.AddWithValue("@pass", confiterminal.pass.Text)
        cmd.Parameters.AddWithValue("@port", confiterminal.puerto.Text)
        cmd.CommandType = CommandType.Text
        cmd.Connection = DBCon


        cmd.ExecuteNonQuery()


        DBCon.Close()
        Call showgridterm()

        Call ultiterm()
    End Sub
    ''' <summary>
    ''' Inserts a section under the department chosen in depsec; no grid or combo is refreshed here.
    ''' </summary>
    Public Sub nuevaseccion()


        If DBCon IsNot Nothing Then DBCon.Close()
        DBCon.Open()

        Dim cmd As New MySqlCommand
        cmd.CommandText = "INSERT INTO secciones (ndepartamento, seccion,password) values(@ndepartamento,@seccion,@password)"
        ' The combo index is stored as ndepartamento, so the index must still equal the department
        ' id, with 0 the placeholder.
        cmd.Parameters.AddWithValue("@ndepartamento", CStr(secciones.depsec.SelectedIndex))
        cmd.Parameters.AddWithValue("@seccion", secciones.descseccion.Text)
        cmd.Parameters.AddWithValue("@password", secciones.TextBox1.Text)
        cmd.CommandType = CommandType.Text
        cmd.Connection = DBCon


        cmd.ExecuteNonQuery()


        DBCon.Close()

    End Sub
    ''' <summary>
    ''' Updates the section whose id is in codseccionn with the name, department index and password
    ''' from the edit fields.
    ''' </summary>
    Public Sub guardardseccion()

        If DBCon IsNot Nothing Then DBCon.Close()
        DBCon.Open()

        Dim cmd As New MySqlCommand
        cmd.CommandText = "update secciones set seccion= @seccion, ndepartamento= @ndepartamento, password= @password Where ID = @id"
        cmd.Parameters.AddWithValue("@seccion", secciones.descseccionn.Text)
        cmd.Parameters.AddWithValue("@ndepartamento", CStr(secciones.depsecn.SelectedIndex))
        cmd.Parameters.AddWithValue("@password", secciones.TextBox3.Text)
        cmd.Parameters.AddWithValue("@id", secciones.codseccionn.Text)
        cmd.CommandType = CommandType.Text
        cmd.Connection = DBCon

        cmd.ExecuteNonQuery()

        DBCon.Close()
        ' Disabling guarsec after the write means the button must be enabled again before another
        ' save.
        secciones.guarsec.Enabled = False
    End Sub
    ''' <summary>
    ''' Saves the edited department description for the id shown, then reloads the edit fields and
    ''' the grid.
    ''' </summary>
    Public Sub guardardepartamento()

        If DBCon IsNot Nothing Then DBCon.Close()
        DBCon.Open()

        Dim cmd As New MySqlCommand
        cmd.CommandText = "update departamentos set descripcion= @descripcion Where ID = @id"
        cmd.Parameters.AddWithValue("@descripcion", departamentos.descdepartamenton.Text)
        cmd.Parameters.AddWithValue("@id", departamentos.coddepartamenton.Text)
        cmd.CommandType = CommandType.Text
        cmd.Connection = DBCon

        cmd.ExecuteNonQuery()

        DBCon.Close()
        ' SHOWDATA2 refills the edit fields from the table, so they show stored values rather than
        ' typed ones.
        Call SHOWDATA2()
        Call showgrid2()
        departamentos.guardep.Enabled = False
    End Sub
    ''' <summary>
    ''' Updates the terminal whose id is in coddepartamenton with all four edited fields, then
    ''' reloads the grid and disables the save button.
    ''' </summary>
    Public Sub guardarterminal()

        If DBCon IsNot Nothing Then DBCon.Close()
        DBCon.Open()

        Dim cmd As New MySqlCommand
        cmd.CommandText = "update confiterminales set pass=@pass, port =@port, ip = @ip,descripcion= @descripcion Where ID = @id"
        cmd.Parameters.AddWithValue("@pass", confiterminal.pass_2.Text)
        cmd.Parameters.AddWithValue("@port", confiterminal.port_2.Text)
        cmd.Parameters.AddWithValue("@ip", confiterminal.TextBox2.Text)
        cmd.Parameters.AddWithValue("@descripcion", confiterminal.descdepartamenton.Text)
        cmd.Parameters.AddWithValue("@id", confiterminal.coddepartamenton.Text)
        cmd.CommandType = CommandType.Text
        cmd.Connection = DBCon

        cmd.ExecuteNonQuery()

        DBCon.Close()
        Call showgridterm()
        confiterminal.guardep.Enabled = False
    End Sub
    ''' <summary>
    ''' Resets the schedule combo on alta_usuarios to its placeholder and loads a department into
    ''' the departamentos edit fields.
    ''' </summary>
    Private Sub SHOWDATA2()


        alta_usuarios.horario.Items.Clear()


        If My.Settings.idioma = "1" Then
            alta_usuarios.horario.Items.Add("Escoja Sección")
        ElseIf My.Settings.idioma = "2" Then
            alta_usuarios.horario.Items.Add("Choose Section")
        Else
            alta_usuarios.horario.Items.Add("Escoja Sección")
        End If

        alta_usuarios.horario.SelectedIndex = 0

        If Not DBCon Is Nothing Then DBCon.Close()
        DBCon.Open()

        Dim mydata As IDataReader
        Dim cmd2 As New MySqlCommand
        cmd2.Connection = DBCon

        cmd2.CommandText = "SELECT * FROM Departamentos"
        cmd2.CommandType = CommandType.Text
        Try
            mydata = cmd2.ExecuteReader

        Catch ex As Exception
            Call ADD_aVISO("Error - " & ex.ToString)
            Exit Sub
        End Try

        ' Each row overwrites both fields, so the row read last stays; with no rows the fields
        ' keep their old text, and without ORDER BY the last row depends on the server.
        Do While mydata.Read
            departamentos.coddepartamenton.Text = mydata.Item("id")

            departamentos.descdepartamenton.Text = mydata.Item("descripcion")
        Loop

        mydata = Nothing
        DBCon.Close()

    End Sub
    Public Sub ultid3()

        Dim dato As Integer
        Dim mydata As IDataReader


        Dim cmd As New MySqlCommand
        Dim ida As Integer
        If Not DBCon Is Nothing Then DBCon.Close()
        DBCon.Open()
        cmd.Connection = DBCon

        cmd.CommandText = "select * from secciones"
        cmd.CommandType = CommandType.Text

        mydata = cmd.ExecuteReader

        Do While mydata.Read
            ida = Val(mydata.Item("id"))

            If ida >= dato Then
                dato = ida
            Else

            End If

        Loop
        mydata.Close()
        mydata = Nothing
        DBCon.Close()

        secciones.codseccion.Text = dato + 1


    End Sub
    Private Sub SeccionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeccionesToolStripMenuItem.Click

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Hides GroupBox1 when ok is clicked.
    ''' </summary>
    Private Sub ok_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click
        GroupBox1.Visible = False
    End Sub


    ''' <summary>
    ''' Example: 08:00:00 to 17:05:09 is 32709 seconds and gives "09:05:09"; swapping the dates
    ''' gives "-09:05:09".
    ''' </summary>
    Public Function sTiempo(ByVal dInicio As Date, ByVal dFin As Date) As String
        ' Devuelve el tiempo entre dos fechas en formato hh:mm:ss
        ' Es válido para tiempos mayores a 24 h
        Dim sHoras As String
        Dim sMinutos As String
        Dim sSegundos As String
        Dim sSigno As String = ""


        ' Calcula las horas y las arregla
        sHoras = Str(DateDiff("s", dInicio, dFin) \ 3600 Mod 24) & ":"
        sHoras = sHoras.Trim
        ' VB keeps the dividend's sign in \ and Mod, so a negative span makes every part negative;
        ' the sign is removed from each part and written once at the front.
        If Mid(sHoras, 1, 1) = "-" Then
            sSigno = "-"
            sHoras = Mid(sHoras, 2, Len(sHoras) - 1)
        End If
        ' The text still ends in ":", so a length under 3 means a single digit, for example "9:"
        ' becoming "09:".
        If Len(sHoras) < 3 Then sHoras = "0" & sHoras

        ' Calcula los minutos y los arregla
        sMinutos = Str(DateDiff("s", dInicio, dFin) \ 60 Mod 60) & ":"
        sMinutos = sMinutos.Trim
        If Mid(sMinutos, 1, 1) = "-" Then
            sSigno = "-"
            sMinutos = Mid(sMinutos, 2, Len(sMinutos) - 1)
        End If
        If Len(sMinutos) < 3 Then sMinutos = "0" & sMinutos

        ' Calcula los segundos y los arregla
        sSegundos = Str(DateDiff("s", dInicio, dFin) Mod 60)
        sSegundos = sSegundos.Trim
        If Mid(sSegundos, 1, 1) = "-" Then
            sSigno = "-"
            sSegundos = Mid(sSegundos, 2, Len(sSegundos) - 1)
        End If
        ' Seconds have no colon, so padding applies when the length is under 2.
        If Len(sSegundos) < 2 Then sSegundos = "0" & sSegundos

        ' Devuelve el texto formateado
        Return (sSigno & sHoras & sMinutos & sSegundos)

    End Function
    ''' <summary>
    ''' Returns whole hours, a comma and two-digit minutes, for example 32709 seconds giving "
    ''' 9,05"; hours are not trimmed, so Str's leading space stays for non-negative values.
    ''' </summary>
    Public Function dif_minutos(ByVal dInicio As Date, ByVal dFin As Date) As String
        Dim sHoras As String
        Dim sMinutos As Integer
        ' Calcula las horas y las arregla
        sHoras = Str(DateDiff("s", dInicio, dFin) \ 3600 Mod 24) & ","
        sMinutos = Int(DateDiff("s", dInicio, dFin) \ 60 Mod 60)
        ' Only a one-character minute value gets a leading zero, so 5 becomes "05" while 12 stays
        ' "12".
        If Len(CStr(sMinutos)) = 1 Then
            sHoras = sHoras & "0" & Int(DateDiff("s", dInicio, dFin) \ 60 Mod 60)
        Else
            sHoras = sHoras & Int(DateDiff("s", dInicio, dFin) \ 60 Mod 60)
        End If
        Return sHoras
    End Function

End Class
