' Handles menu actions that open database-backed dialogs, and moves data between MySQL tables and
' the controls of those dialogs. Every database method uses the same steps on the shared DBCon
' connection: close it if it exists, open it, run a command, then close it again, so these methods
' must run one at a time. Reader methods fill controls of a default form instance before the click
' handler calls ShowDialog. The update methods read the same controls back and write one row for
' each id from 1 to 9, matching the mapping the readers use. SumarHoras stands apart as a
' clock-time adder.
Imports MySql.Data.MySqlClient
Imports System.Management

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds a duration given as "H:MM" text in h2 to a clock time given as "H:MM" text in h1, and
    ''' returns the resulting clock time as text.
    ''' </summary>
    Public Function SumarHoras(ByVal h1 As String, ByVal h2 As String) As String

        Dim hor1() As String = h1.Split(":")
        Dim hor2() As String = h2.Split(":")

        ' Only the clock part of the 1900-01-01 date matters. The hour of h1 must be 0 to 23 and
        ' its minutes 0 to 59, or the DateTime constructor throws. Text without a colon throws
        ' IndexOutOfRangeException on index 1.
        Dim nueva As New DateTime(1900, 1, 1, Integer.Parse(hor1(0)), Integer.Parse(hor1(1)), 0)
        ' h2 is added as a duration, so its parts may go past clock ranges or be negative. "10:45"
        ' plus "2:30" gives 12:45 and then 13:15. "23:00" plus "02:00" rolls into the next day and
        ' yields "01:00", because the date is dropped.
        nueva = nueva.AddHours(Integer.Parse(hor2(0)))
        nueva = nueva.AddMinutes(Integer.Parse(hor2(1)))
        ' ToShortTimeString follows the current culture, so the text may read "1:15 PM" instead of
        ' "13:15" and may not split back into two integers.
        Return nueva.ToShortTimeString
    End Function


    ''' <summary>
    ''' Loads every row of the temporal table into DataGrid4 of the fichemp default instance.
    ''' </summary>
    Private Sub showgrid5()
        Dim frm As fichemp = fichemp
        Dim sqlCmd = New MySqlCommand
        ' Closing first resets the shared connection, so the Open below does not fail on a
        ' connection that an earlier call left open.
        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If

        DBCon.Open()

        sqlCmd.Connection = DBCon
        sqlCmd.CommandText = "SELECT * FROM temporal"
        sqlCmd.CommandType = CommandType.Text
        sqlCmd.Connection = DBCon
        Dim Dbadapter As New MySqlDataAdapter(sqlCmd)
        Dim Dbdataset As New DataSet

        Try
            ' Fill runs the SELECT and creates the first table, which is the only one bound below;
            ' on failure the error text is passed to ADD_aVISO and the grid keeps its old source.
            Dbadapter.Fill(Dbdataset)
            frm.DataGrid4.DataSource = Dbdataset.Tables(0).DefaultView
        Catch ex As Exception
            ADD_aVISO("Error - " & ex.ToString)
        End Try


        DBCon.Close()

        ' Clears only the local variable; the fichemp default instance and its bound grid keep the
        ' data.
        frm = Nothing
    End Sub

    Private Sub CrearBaseDeDatosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrearBaseDeDatosToolStripMenuItem.Click
        CrearBD.ShowDialog()
    End Sub

    ''' <summary>
    ''' The lists are filled before ShowDialog so the modal form opens with current data.
    ''' </summary>
    Private Sub EmpleadosTrabajandoActualmenteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmpleadosTrabajandoActualmenteToolStripMenuItem.Click
        empleadostrabajando()
        empleact.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sorts every user name from usuarios into one of two list boxes on empleact by the value in
    ''' column df, then shows how many names each box holds.
    ''' </summary>
    Public Sub empleadostrabajando()

        Dim frm As empleact = empleact

        ' Declaracion y inicializacion de Variables
        Dim reader As IDataReader
        Dim reader2 As IDataReader
        Dim sqlCmd = New MySqlCommand
        Dim sqlcmd2 = New MySqlCommand


        ' Clearing both lists keeps repeated calls from adding the same names twice to the reused
        ' default instance.
        frm.ListBox1.Items.Clear()
        frm.ListBox2.Items.Clear()

        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If

        DBCon.Open()

        sqlCmd.Connection = DBCon
        sqlCmd.CommandText = "SELECT * FROM usuarios"
        sqlCmd.CommandType = CommandType.Text

        Try
            reader = sqlCmd.ExecuteReader

        Catch ex As Exception
            ADD_aVISO("Error - " & ex.ToString)
            DBCon.Close()
            Exit Sub
        End Try

        While reader.Read
            ' Estado is a class-level field, so after the loop it holds the df value of the last
            ' row read.
            Estado = reader.Item("df")


            ' The df letter that places a user in ListBox1 depends on the idioma setting: "2" uses
            ' "i", while "1" and any other value use "d". Every other df value goes to ListBox2.
            ' For example, with idioma "1", a row with df "d" goes to ListBox1 and a row with df
            ' "i" goes to ListBox2.
            Select Case My.Settings.idioma
                Case "1"
                    If Estado = "d" Then
                        frm.ListBox1.Items.Add(reader.Item("name"))
                    Else
                        frm.ListBox2.Items.Add(reader.Item("name"))
                    End If

                Case "2"

                    If Estado = "i" Then
                        frm.ListBox1.Items.Add(reader.Item("name"))
                    Else
                        frm.ListBox2.Items.Add(reader.Item("name"))
                    End If

                Case Else
                    If Estado = "d" Then
                        frm.ListBox1.Items.Add(reader.Item("name"))
                    Else
                        frm.ListBox2.Items.Add(reader.Item("name"))
                    End If
            End Select


        End While

        reader.Close()
        reader = Nothing
        DBCon.Close()

        ' Counts are taken after the loop, so each label equals the number of names just added to
        ' its box.
        frm.emplet.Text = frm.ListBox1.Items.Count
        frm.emplea.Text = frm.ListBox2.Items.Count

        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If

        DBCon.Open()

        sqlcmd2.Connection = DBCon
        sqlcmd2.CommandText = "SELECT * FROM  usuarios "
        sqlcmd2.CommandType = CommandType.Text

        Try
            reader2 = sqlcmd2.ExecuteReader

        Catch ex As Exception
            ADD_aVISO("Error - " & ex.ToString)
            Exit Sub
        End Try

        DBCon.Close()

        frm = Nothing

    End Sub

    Private Sub FichajesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FichajesToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' SHOWDATAinci fills the nine text fields before the modal dialog opens, so the user edits the
    ''' stored values.
    ''' </summary>
    Private Sub TiposDeIncidenciaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TiposDeIncidenciaToolStripMenuItem.Click
        SHOWDATAinci()
        tipoinici.ShowDialog()
    End Sub

    ''' <summary>
    ''' Copies the descripcion of each tipos_incidencia row into the text field of tipoinici whose
    ''' number matches the row id.
    ''' </summary>
    Private Sub SHOWDATAinci()
        Dim frm As tipoinici = tipoinici
        Dim reader As IDataReader
        Dim sqlcmd = New MySqlCommand

        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If

        DBCon.Open()
        sqlcmd.Connection = DBCon
        sqlcmd.CommandText = "SELECT * FROM tipos_incidencia"
        sqlcmd.CommandType = CommandType.Text

        ' If the query fails, the error is passed to ADD_aVISO and the method returns before any
        ' field is touched.
        Try
            reader = sqlcmd.ExecuteReader

        Catch ex As Exception
            ADD_aVISO("Error - " & ex.ToString)
            Exit Sub
        End Try

        ' The id of each row picks the field that receives its descripcion. Ids outside 1 to 9 are
        ' read and ignored. A missing id leaves that field with the text it already had.
        While reader.Read
            ' idTipo takes its type from the reader value, so the comparisons below convert it to
            ' a number at run time.
            Dim idTipo = reader.Item("id")

            If idTipo = 1 Then
                frm.t1.Text = reader.Item("descripcion")
            ElseIf idTipo = 2 Then
                frm.t2.Text = reader.Item("descripcion")
            ElseIf idTipo = 3 Then
                frm.t3.Text = reader.Item("descripcion")
            ElseIf idTipo = 4 Then
                frm.t4.Text = reader.Item("descripcion")
            ElseIf idTipo = 5 Then
                frm.t5.Text = reader.Item("descripcion")
            ElseIf idTipo = 6 Then
                frm.t6.Text = reader.Item("descripcion")
            ElseIf idTipo = 7 Then
                frm.t7.Text = reader.Item("descripcion")
            ElseIf idTipo = 8 Then
                frm.t8.Text = reader.Item("descripcion")
            ElseIf idTipo = 9 Then
                frm.t9.Text = reader.Item("descripcion")
            End If

        End While

        reader.Close()
        reader = Nothing

        DBCon.Close()

        frm = Nothing

    End Sub
    ''' <summary>
    ''' Copies descripcion and tiempo of each tipos_incidencia_temp row into the matching t and mi
    ''' fields of tipincitemp, with the same id mapping as SHOWDATAinci.
    ''' </summary>
    Private Sub SHOWDATAincitemp()

        Dim frm As tipincitemp = tipincitemp
        Dim reader As IDataReader
        Dim sqlcmd = New MySqlCommand

        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If

        DBCon.Open()
        sqlcmd.Connection = DBCon
        sqlcmd.CommandText = "SELECT * FROM tipos_incidencia_temp"
        sqlcmd.CommandType = CommandType.Text

        Try
            reader = sqlcmd.ExecuteReader

        Catch ex As Exception
            ADD_aVISO("Error - " & ex.ToString)
            Exit Sub
        End Try

        While reader.Read
            Dim idTipo = reader.Item("id")

            If idTipo = 1 Then
                frm.t1.Text = reader.Item("descripcion")
                ' tiempo goes into the mi field with the same number as the t field, so
                ' actualizarincitemp can write both values back under one id.
                frm.mi1.Text = reader.Item("tiempo")
            ElseIf idTipo = 2 Then
                frm.t2.Text = reader.Item("descripcion")
                frm.mi2.Text = reader.Item("tiempo")
            ElseIf idTipo = 3 Then
                frm.t3.Text = reader.Item("descripcion")
                frm.mi3.Text = reader.Item("tiempo")
            ElseIf idTipo = 4 Then
                frm.t4.Text = reader.Item("descripcion")
                frm.mi4.Text = reader.Item("tiempo")
            ElseIf idTipo = 5 Then
                frm.t5.Text = reader.Item("descripcion")
                frm.mi5.Text = reader.Item("tiempo")
            ElseIf idTipo = 6 Then
                frm.t6.Text = reader.Item("descripcion")
                frm.mi6.Text = reader.Item("tiempo")
            ElseIf idTipo = 7 Then
                frm.t7.Text = reader.Item("descripcion")
                frm.mi7.Text = reader.Item("tiempo")
            ElseIf idTipo = 8 Then
                frm.t8.Text = reader.Item("descripcion")
                frm.mi8.Text = reader.Item("tiempo")
            ElseIf idTipo = 9 Then
                frm.t9.Text = reader.Item("descripcion")
                frm.mi9.Text = reader.Item("tiempo")
            End If

        End While

        reader.Close()
        reader = Nothing

        DBCon.Close()

        frm = Nothing

    End Sub
    ''' <summary>
    ''' Returns the tiempo column of the tipos_incidencia_temp row whose id equals the given text.
    ''' </summary>
    Private Function sacar_tiempo_inci_temp(ByVal id As String)

        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If

        DBCon.Open()
        Dim reader As IDataReader
        Dim tiempo As String
        Dim sqlcmd = New MySqlCommand
        sqlcmd.Connection = DBCon
        sqlcmd.CommandText = "SELECT * FROM tipos_incidencia_temp where id = @id"
        ' The id is passed as a parameter, so its text is never inserted into the SQL string.
        sqlcmd.Parameters.AddWithValue("@id", id)
        sqlcmd.CommandType = CommandType.Text

        Try
            reader = sqlcmd.ExecuteReader

        Catch ex As Exception
            ADD_aVISO("Error - " & ex.ToString)
            Exit Function

        End Try

        ' If several rows share the id, the last one read wins. With no matching row, tiempo stays
        ' Nothing and that is what the function returns.
        While reader.Read
            tiempo = reader.Item("tiempo")


        End While

        reader.Close()
        reader = Nothing
        DBCon.Close()

        Return tiempo

    End Function

    ''' <summary>
    ''' Writes descripcion and tiempo from the nine t/mi field pairs of tipincitemp back to rows 1
    ''' to 9 of tipos_incidencia_temp.
    ''' </summary>
    Public Sub actualizarincitemp()

        Dim frm As tipincitemp = tipincitemp
        Dim sql As MySqlCommand

        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If

        DBCon.Open()

        ' Each row gets a new command because each carries its own @descripcion and @tiempo
        ' values; adding the same parameter names a second time to one command would throw.
        sql = New MySqlCommand
        ' The id is a quoted literal that MySQL converts when it compares it with the column. Only
        ' existing rows change; nothing is inserted, so a missing id updates zero rows without
        ' error.
        sql.CommandText = "update tipos_incidencia_temp set descripcion= @descripcion, tiempo = @tiempo Where ID = '1'"
        sql.Parameters.AddWithValue("@descripcion", frm.t1.Text)
        sql.Parameters.AddWithValue("@tiempo", frm.mi1.Text)
        sql.CommandType = CommandType.Text
        sql.Connection = DBCon

        ' Each update runs on its own, with no transaction. An exception here stops the remaining
        ' rows, while the rows already updated stay written.
        sql.ExecuteNonQuery()

        sql = New MySqlCommand
        sql.CommandText = "update tipos_incidencia_temp set descripcion= @descripcion, tiempo = @tiempo Where ID = '2'"
        sql.Parameters.AddWithValue("@descripcion", frm.t2.Text)
        sql.Parameters.AddWithValue("@tiempo", frm.mi2.Text)
        sql.CommandType = CommandType.Text
        sql.Connection = DBCon

        sql.ExecuteNonQuery()

        sql = New MySqlCommand
        sql.CommandText = "update tipos_incidencia_temp set descripcion= @descripcion, tiempo = @tiempo Where ID = '3'"
        sql.Parameters.AddWithValue("@descripcion", frm.t3.Text)
        sql.Parameters.AddWithValue("@tiempo", frm.mi3.Text)
        sql.CommandType = CommandType.Text
        sql.Connection = DBCon

        sql.ExecuteNonQuery()

        sql = New MySqlCommand
        sql.CommandText = "update tipos_incidencia_temp set descripcion= @descripcion, tiempo = @tiempo Where ID = '4'"
        sql.Parameters.AddWithValue("@descripcion", frm.t4.Text)
        sql.Parameters.AddWithValue("@tiempo", frm.mi4.Text)
        sql.CommandType = CommandType.Text
        sql.Connection = DBCon

        sql.ExecuteNonQuery()

        sql = New MySqlCommand
        sql.CommandText = "update tipos_incidencia_temp set descripcion= @descripcion, tiempo = @tiempo Where ID = '5'"
        sql.Parameters.AddWithValue("@descripcion", frm.t5.Text)
        sql.Parameters.AddWithValue("@tiempo", frm.mi5.Text)
        sql.CommandType = CommandType.Text
        sql.Connection = DBCon

        sql.ExecuteNonQuery()

        sql = New MySqlCommand
        sql.CommandText = "update tipos_incidencia_temp set descripcion= @descripcion, tiempo = @tiempo Where ID = '6'"
        sql.Parameters.AddWithValue("@descripcion", frm.t6.Text)
        sql.Parameters.AddWithValue("@tiempo", frm.mi6.Text)
        sql.CommandType = CommandType.Text
        sql.Connection = DBCon

        sql.ExecuteNonQuery()

        sql = New MySqlCommand
        sql.CommandText = "update tipos_incidencia_temp set descripcion= @descripcion, tiempo = @tiempo Where ID = '7'"
        sql.Parameters.AddWithValue("@descripcion", frm.t7.Text)
        sql.Parameters.AddWithValue("@tiempo", frm.mi7.Text)
        sql.CommandType = CommandType.Text
        sql.Connection = DBCon

        sql.ExecuteNonQuery()

        sql = New MySqlCommand
        sql.CommandText = "update tipos_incidencia_temp set descripcion= @descripcion, tiempo = @tiempo Where ID = '8'"
        sql.Parameters.AddWithValue("@descripcion", frm.t8.Text)
        sql.Parameters.AddWithValue("@tiempo", frm.mi8.Text)
        sql.CommandType = CommandType.Text
        sql.Connection = DBCon

        sql.ExecuteNonQuery()

        sql = New MySqlCommand
        sql.CommandText = "update tipos_incidencia_temp set descripcion= @descripcion, tiempo = @tiempo Where ID = '9'"
        sql.Parameters.AddWithValue("@descripcion", frm.t9.Text)
        sql.Parameters.AddWithValue("@tiempo", frm.mi9.Text)
        sql.CommandType = CommandType.Text
        sql.Connection = DBCon

        sql.ExecuteNonQuery()

        DBCon.Close()
        frm = Nothing

    End Sub

    ''' <summary>
    ''' Writes the text of t1 to t9 on tipoinici back to rows 1 to 9 of tipos_incidencia, reversing
    ''' the mapping in SHOWDATAinci.
    ''' </summary>
    Public Sub actualizarinci()
        Dim frm As tipoinici = tipoinici
        Dim sql As MySqlCommand

        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If

        DBCon.Open()

        ' As in actualizarincitemp, each row needs a new command so that @descripcion is added
        ' only once per command.
        sql = New MySqlCommand
        sql.CommandText = "update tipos_incidencia set descripcion= @descripcion Where ID = '1'"
        sql.Parameters.AddWithValue("@descripcion", frm.t1.Text)
        sql.CommandType = CommandType.Text
        sql.Connection = DBCon

        sql.ExecuteNonQuery()

        sql = New MySqlCommand
        sql.CommandText = "update tipos_incidencia set descripcion= @descripcion Where ID = '2'"
        sql.Parameters.AddWithValue("@descripcion", frm.t2.Text)
        sql.CommandType = CommandType.Text
        sql.Connection = DBCon

        sql.ExecuteNonQuery()

        sql = New MySqlCommand
        sql.CommandText = "update tipos_incidencia set descripcion= @descripcion Where ID = '3'"
        sql.Parameters.AddWithValue("@descripcion", frm.t3.Text)
        sql.CommandType = CommandType.Text
        sql.Connection = DBCon

        sql.ExecuteNonQuery()

        sql = New MySqlCommand
        sql.CommandText = "update tipos_incidencia set descripcion= @descripcion Where ID = '4'"
        sql.Parameters.AddWithValue("@descripcion", frm.t4.Text)
        sql.CommandType = CommandType.Text
        sql.Connection = DBCon

        sql.ExecuteNonQuery()

        sql = New MySqlCommand
        sql.CommandText = "update tipos_incidencia set descripcion= @descripcion Where ID = '5'"
        sql.Parameters.AddWithValue("@descripcion", frm.t5.Text)
        sql.CommandType = CommandType.Text
        sql.Connection = DBCon

        sql.ExecuteNonQuery()

        sql = New MySqlCommand
        sql.CommandText = "update tipos_incidencia set descripcion= @descripcion Where ID = '6'"
        sql.Parameters.AddWithValue("@descripcion", frm.t6.Text)
        sql.CommandType = CommandType.Text
        sql.Connection = DBCon

        sql.ExecuteNonQuery()

        sql = New MySqlCommand
        sql.CommandText = "update tipos_incidencia set descripcion= @descripcion Where ID = '7'"
        sql.Parameters.AddWithValue("@descripcion", frm.t7.Text)
        sql.CommandType = CommandType.Text
        sql.Connection = DBCon

        sql.ExecuteNonQuery()

        sql = New MySqlCommand
        sql.CommandText = "update tipos_incidencia set descripcion= @descripcion Where ID = '8'"
        sql.Parameters.AddWithValue("@descripcion", frm.t8.Text)
        sql.CommandType = CommandType.Text
        sql.Connection = DBCon

        sql.ExecuteNonQuery()

        sql = New MySqlCommand
        sql.CommandText = "update tipos_incidencia set descripcion= @descripcion Where ID = '9'"
        sql.Parameters.AddWithValue("@descripcion", frm.t9.Text)
        sql.CommandType = CommandType.Text
        sql.Connection = DBCon

        sql.ExecuteNonQuery()

        DBCon.Close()

        frm = Nothing
    End Sub

    ''' <summary>
    ''' llenarusuarios runs before the modal listing opens, so the dialog shows data from the
    ''' database as it is at that moment.
    ''' </summary>
    Private Sub ListadoDeIncidenciasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeIncidenciasToolStripMenuItem.Click

        llenarusuarios()
        Listadoinci.ShowDialog()

    End Sub

End Class
