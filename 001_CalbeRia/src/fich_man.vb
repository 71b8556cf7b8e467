''' <summary>
''' Lets an operator review and correct the clock entries (Fichajes rows) of one user picked in
''' usuarioslistados, through the MySQL connections DBCon and DBCon2 held by Form1. Picking a user
''' passes the ID to Form1.fichman, and touching a row of DataGrid4 loads that entry into id_fich,
''' n_hora and n_fecha. Button3 then updates that entry and Button4 deletes it, each keyed by
''' id_fich.Text. After a delete, revision_Estado_df rereads the user's remaining entries and
''' rewrites usuarios.DF, while Button1 records a new entry through Form1.anotar_fichaje and Button2
''' flips DF by hand. Each date box is paired with a MonthCalendar that shows on click, writes
''' yyyy-MM-dd text on change and hides on losing focus, and every database step closes a shared
''' connection before opening it again.
''' </summary>
Public Class fich_man

    Private Sub fich_man_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub usuarioslistados_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles usuarioslistados.SelectedIndexChanged
        ' Index 0 is skipped; Button1 resets the list to it after recording an entry, so that
        ' reset does not trigger a reload.
        If usuarioslistados.SelectedIndex = 0 Then

        Else
            Dim aux As String
            Dim iduser As String

            ' The user ID is the text before the first space, so an item "12 X345" gives "12"; if
            ' the item has no space, iduser is never assigned and Nothing is passed on.
            For s As Integer = 1 To Len(usuarioslistados.SelectedItem.ToString)
                aux = Mid$(usuarioslistados.SelectedItem.ToString, s, 1)
                If aux = " " Then
                    Dim t As Integer = (s - 1)
                    iduser = Mid(usuarioslistados.SelectedItem.ToString, 1, t)
                    Exit For
                End If
            Next

            Form1.fichman(iduser)


        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Close ends ShowDialog; a modal form is not disposed, so its field values remain.
        Me.Close()

    End Sub

    ''' <summary>
    ''' The calendar appears on click and supplies the date; MC1_LostFocus hides it again.
    ''' </summary>
    Private Sub TextBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistados1.Click
        MC1.Visible = True

    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fechalistados1.KeyPress
        e.KeyChar = ""

    End Sub

    Private Sub fechalistados1_SystemColorsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistados1.SystemColorsChanged

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fechalistados1.TextChanged


    End Sub

    Private Sub MC1_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC1.DateChanged
        ' Takes the start of the selected range in yyyy-MM-dd form, the same form n_fecha uses.
        fechalistados1.Text = e.Start.ToString("yyyy-MM-dd")

    End Sub

    Private Sub MC1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MC1.LostFocus
        ' Hiding on lost focus keeps the calendar visible only while it is in use.
        MC1.Visible = False

    End Sub

    Private Sub MC2_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC2.DateChanged
        fechalistados2.Text = e.Start.ToString("yyyy-MM-dd")

    End Sub

    Private Sub fechalistados2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistados2.Click
        MC2.Visible = True

    End Sub

    Private Sub fechalistados2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fechalistados2.KeyPress
        e.KeyChar = ""

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fechalistados2.TextChanged

    End Sub

    Private Sub MC2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MC2.LostFocus
        MC2.Visible = False

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        ' The refresh goes through Form1.showgridmanual, the same call Button3 and Button4 make
        ' after writing.
        Form1.showgridmanual()
    End Sub

    ''' <summary>
    ''' CellClick, CellContentClick, CellContentDoubleClick and CellDoubleClick all run this same
    ''' load, so a change to one must be copied to all four; clicking a cell's content raises both
    ''' click events, so the load runs twice with the same result.
    ''' </summary>
    Private Sub DataGrid4_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid4.CellClick
        ' A negative RowIndex is the header row, which holds no entry.
        If e.RowIndex < 0 Then

        Else

            Dim idsel As Object
            ' Column 0 holds the entry ID that keys the query.
            idsel = DataGrid4.Rows(e.RowIndex).Cells(0).Value

            Dim cmdlist As MySql.Data.MySqlClient.MySqlCommand
            Dim rsData As System.Data.IDataReader

            ' Closing first lets Open succeed whatever state an earlier handler left the shared
            ' connection in.
            If Not Form1.DBCon Is Nothing Then Form1.DBCon.Close()
            Form1.DBCon.Open()

            cmdlist = New MySql.Data.MySqlClient.MySqlCommand
            cmdlist.Connection = Form1.DBCon
            ' Reset before the query: if no row matches, n_hora shows 000000 while id_fich and
            ' n_fecha keep the previously loaded entry.
            n_hora.Text = "000000"
            cmdlist.CommandText = "SELECT * FROM `Fichajes` WHERE `ID`=@id;"
            cmdlist.Parameters.AddWithValue("@id", Str(idsel))

            cmdlist.CommandType = CommandType.Text
            rsData = cmdlist.ExecuteReader

            ' With one row per ID this runs once; if more rows came back, the fields would hold
            ' the last one's values.
            Do While rsData.Read
                id_fich.Text = rsData("id")

                ' A seven-character time such as "9:05:30" gets a leading zero and becomes
                ' "09:05:30", so hours below ten have the same width as later ones.
                If Len(rsData("hora")) = 7 Then

                    n_hora.Text = "0" & rsData("hora")
                Else
                    n_hora.Text = rsData("hora")
                End If

                n_fecha.Text = Format(rsData("fecha"), "yyyy-MM-dd")


                ' SetDate moves mc3 to the entry's date; when that changes the selection,
                ' mc3_DateChanged writes the same yyyy-MM-dd text back to n_fecha.
                mc3.SetDate(CDate(rsData("fecha")))
            Loop

            Form1.DBCon.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same load as DataGrid4_CellClick.
    ''' </summary>
    Private Sub DataGrid4_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid4.CellContentClick
        If e.RowIndex < 0 Then

        Else

            Dim idsel As Object
            idsel = DataGrid4.Rows(e.RowIndex).Cells(0).Value

            Dim cmdlist As MySql.Data.MySqlClient.MySqlCommand
            Dim rsData As System.Data.IDataReader

            If Not Form1.DBCon Is Nothing Then Form1.DBCon.Close()
            Form1.DBCon.Open()

            cmdlist = New MySql.Data.MySqlClient.MySqlCommand
            cmdlist.Connection = Form1.DBCon
            n_hora.Text = "000000"
            cmdlist.CommandText = "SELECT * FROM `Fichajes` WHERE `ID`=@id;"
            cmdlist.Parameters.AddWithValue("@id", Str(idsel))

            cmdlist.CommandType = CommandType.Text
            rsData = cmdlist.ExecuteReader

            Do While rsData.Read
                id_fich.Text = rsData("id")

                If Len(rsData("hora")) = 7 Then

                    n_hora.Text = "0" & rsData("hora")
                Else
                    n_hora.Text = rsData("hora")
                End If

                n_fecha.Text = Format(rsData("fecha"), "yyyy-MM-dd")

                mc3.SetDate(CDate(rsData("fecha")))

            Loop

            Form1.DBCon.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same load as DataGrid4_CellClick.
    ''' </summary>
    Private Sub DataGrid4_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid4.CellContentDoubleClick
        If e.RowIndex < 0 Then

        Else

            Dim idsel As Object
            idsel = DataGrid4.Rows(e.RowIndex).Cells(0).Value

            Dim cmdlist As MySql.Data.MySqlClient.MySqlCommand
            Dim rsData As System.Data.IDataReader

            If Not Form1.DBCon Is Nothing Then Form1.DBCon.Close()
            Form1.DBCon.Open()

            cmdlist = New MySql.Data.MySqlClient.MySqlCommand
            cmdlist.Connection = Form1.DBCon
            n_hora.Text = "000000"
            cmdlist.CommandText = "SELECT * FROM `Fichajes` WHERE `ID`=@id;"
            cmdlist.Parameters.AddWithValue("@id", Str(idsel))

            cmdlist.CommandType = CommandType.Text
            rsData = cmdlist.ExecuteReader

            Do While rsData.Read
                id_fich.Text = rsData("id")

                If Len(rsData("hora")) = 7 Then

                    n_hora.Text = "0" & rsData("hora")
                Else
                    n_hora.Text = rsData("hora")
                End If

                n_fecha.Text = Format(rsData("fecha"), "yyyy-MM-dd")

                mc3.SetDate(CDate(rsData("fecha")))

            Loop

            Form1.DBCon.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same load as DataGrid4_CellClick.
    ''' </summary>
    Private Sub DataGrid4_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid4.CellDoubleClick
        If e.RowIndex < 0 Then

        Else

            Dim idsel As Object
            idsel = DataGrid4.Rows(e.RowIndex).Cells(0).Value

            Dim cmdlist As MySql.Data.MySqlClient.MySqlCommand
            Dim rsData As System.Data.IDataReader

            If Not Form1.DBCon Is Nothing Then Form1.DBCon.Close()
            Form1.DBCon.Open()

            cmdlist = New MySql.Data.MySqlClient.MySqlCommand
            cmdlist.Connection = Form1.DBCon
            n_hora.Text = "000000"
            cmdlist.CommandText = "SELECT * FROM `Fichajes` WHERE `ID`=@id;"
            cmdlist.Parameters.AddWithValue("@id", Str(idsel))

            cmdlist.CommandType = CommandType.Text
            rsData = cmdlist.ExecuteReader

            Do While rsData.Read
                id_fich.Text = rsData("id")

                If Len(rsData("hora")) = 7 Then

                    n_hora.Text = "0" & rsData("hora")
                Else
                    n_hora.Text = rsData("hora")
                End If

                n_fecha.Text = Format(rsData("fecha"), "yyyy-MM-dd")

                mc3.SetDate(CDate(rsData("fecha")))

            Loop

            Form1.DBCon.Close()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click


        ' The connection is opened before the confirmation, so answering No leaves it open until
        ' the next handler closes it first.
        If Not Form1.DBCon Is Nothing Then Form1.DBCon.Close()
        Form1.DBCon.Open()

        ' Setting "2" shows English text, while "1" and any other value show Spanish; all three
        ' branches run the same update.
        Select Case My.Settings.idioma
            Case Is = "1"
                Dim msgcons As DialogResult
                msgcons = MessageBox.Show("Esta seguro de que desea modificar el fichaje ID " & id_fich.Text & " ?", "Modificacion de Fichaje", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                If msgcons = Windows.Forms.DialogResult.Yes Then


                    Dim cmd5 As New MySql.Data.MySqlClient.MySqlCommand
                    cmd5.Connection = Form1.DBCon
                    ' n_hora and n_fecha are sent as their text, n_fecha in the yyyy-MM-dd form
                    ' from mc3, and id_fich.Text picks the row, so an entry must have been loaded
                    ' from DataGrid4 first.
                    cmd5.CommandText = "update fichajes set hora = @hora, fecha = @fecha Where ID = @id"
                    cmd5.Parameters.AddWithValue("@hora", n_hora.Text)
                    cmd5.Parameters.AddWithValue("@fecha", n_fecha.Text)
                    cmd5.Parameters.AddWithValue("@id", id_fich.Text)

                    cmd5.CommandType = CommandType.Text
                    cmd5.ExecuteNonQuery()
                    Form1.DBCon.Close()
                    ' Unlike Button4, this does not call revision_Estado_df, so moving an entry's
                    ' date or time leaves usuarios.DF as it was.
                    Form1.showgridmanual()
                Else
                End If
            Case Is = "2"
                Dim msgcons As DialogResult
                msgcons = MessageBox.Show("Are you sure you want to change the signing ID" & id_fich.Text & "?", "Transfer Modification", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                If msgcons = Windows.Forms.DialogResult.Yes Then


                    Dim cmd5 As New MySql.Data.MySqlClient.MySqlCommand
                    cmd5.Connection = Form1.DBCon
                    cmd5.CommandText = "update fichajes set hora = @hora, fecha = @fecha Where ID = @id"
                    cmd5.Parameters.AddWithValue("@hora", n_hora.Text)
                    cmd5.Parameters.AddWithValue("@fecha", n_fecha.Text)
                    cmd5.Parameters.AddWithValue("@id", id_fich.Text)

                    cmd5.CommandType = CommandType.Text
                    cmd5.ExecuteNonQuery()
                    Form1.DBCon.Close()
                    Form1.showgridmanual()
                Else
                End If
            Case Else
                Dim msgcons As DialogResult
                msgcons = MessageBox.Show("Esta seguro de que desea modificar el fichaje ID " & id_fich.Text & " ?", "Modificacion de Fichaje", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                If msgcons = Windows.Forms.DialogResult.Yes Then


                    Dim cmd5 As New MySql.Data.MySqlClient.MySqlCommand
                    cmd5.Connection = Form1.DBCon
                    cmd5.CommandText = "update fichajes set hora = @hora, fecha = @fecha Where ID = @id"
                    cmd5.Parameters.AddWithValue("@hora", n_hora.Text)
                    cmd5.Parameters.AddWithValue("@fecha", n_fecha.Text)
                    cmd5.Parameters.AddWithValue("@id", id_fich.Text)

                    cmd5.CommandType = CommandType.Text
                    cmd5.ExecuteNonQuery()
                    Form1.DBCon.Close()
                    Form1.showgridmanual()
                Else
                End If
        End Select

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click


        ' As in Button3, the connection is opened before asking, so it stays open if the answer is
        ' No.
        If Not Form1.DBCon Is Nothing Then Form1.DBCon.Close()
        Form1.DBCon.Open()

        ' The language only changes the dialog text; the delete, the DF recompute and the reload
        ' are the same in every branch.
        Select Case My.Settings.idioma
            Case Is = "1"

                Dim msgcons As DialogResult
                msgcons = MessageBox.Show("Esta seguro de que desea eliminar el fichaje ID " & id_fich.Text & " ?", "Eliminacion de Fichaje", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                If msgcons = Windows.Forms.DialogResult.Yes Then

                    Dim cmd4 As New MySql.Data.MySqlClient.MySqlCommand
                    cmd4.Connection = Form1.DBCon
                    cmd4.CommandText = "delete from fichajes Where ID = @id"
                    cmd4.Parameters.AddWithValue("@id", id_fich.Text)

                    cmd4.CommandType = CommandType.Text
                    cmd4.ExecuteNonQuery()
                    Form1.DBCon.Close()

                    Dim iduser As String
                    Dim aux As String

                    ' Needs an item selected in usuarioslistados; the user ID comes from the list,
                    ' not from the deleted row.
                    For s As Integer = 1 To Len(usuarioslistados.SelectedItem.ToString)
                        aux = Mid$(usuarioslistados.SelectedItem.ToString, s, 1)
                        If aux = " " Then
                            Dim t As Integer = (s - 1)
                            iduser = Mid(usuarioslistados.SelectedItem.ToString, 1, t)
                            Exit For
                        End If
                    Next

                    ' This runs after the delete has finished and DBCon is closed, so the removed
                    ' row no longer counts toward the latest es value.
                    revision_Estado_df(iduser)

                    ' Reloads the same user through Form1.fichman once DF has been rewritten.
                    Form1.fichman(iduser)
                Else
                End If
            Case Is = "2"
                Dim msgcons As DialogResult
                msgcons = MessageBox.Show("Are you sure you want to delete the transfer ID" & id_fich.Text & "?", "Disposal of Transfer", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                If msgcons = Windows.Forms.DialogResult.Yes Then

                    Dim cmd4 As New MySql.Data.MySqlClient.MySqlCommand
                    cmd4.Connection = Form1.DBCon
                    cmd4.CommandText = "delete from fichajes Where ID = @id"
                    cmd4.Parameters.AddWithValue("@id", id_fich.Text)

                    cmd4.CommandType = CommandType.Text
                    cmd4.ExecuteNonQuery()
                    Form1.DBCon.Close()

                    Dim iduser As String
                    Dim aux As String

                    For s As Integer = 1 To Len(usuarioslistados.SelectedItem.ToString)
                        aux = Mid$(usuarioslistados.SelectedItem.ToString, s, 1)
                        If aux = " " Then
                            Dim t As Integer = (s - 1)
                            iduser = Mid(usuarioslistados.SelectedItem.ToString, 1, t)
                            Exit For
                        End If
                    Next

                    revision_Estado_df(iduser)

                    Form1.fichman(iduser)
                Else
                End If
            Case Else
                Dim msgcons As DialogResult
                msgcons = MessageBox.Show("Esta seguro de que desea eliminar el fichaje ID " & id_fich.Text & " ?", "Eliminacion de Fichaje", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                If msgcons = Windows.Forms.DialogResult.Yes Then

                    Dim cmd4 As New MySql.Data.MySqlClient.MySqlCommand
                    cmd4.Connection = Form1.DBCon
                    cmd4.CommandText = "delete from fichajes Where ID = @id"
                    cmd4.Parameters.AddWithValue("@id", id_fich.Text)

                    cmd4.CommandType = CommandType.Text
                    cmd4.ExecuteNonQuery()
                    Form1.DBCon.Close()

                    Dim iduser As String
                    Dim aux As String

                    For s As Integer = 1 To Len(usuarioslistados.SelectedItem.ToString)
                        aux = Mid$(usuarioslistados.SelectedItem.ToString, s, 1)
                        If aux = " " Then
                            Dim t As Integer = (s - 1)
                            iduser = Mid(usuarioslistados.SelectedItem.ToString, 1, t)
                            Exit For
                        End If
                    Next

                    revision_Estado_df(iduser)

                    Form1.fichman(iduser)
                Else
                End If
        End Select
        ' Sits after the Select, so the grid refreshes whether the answer was Yes or No.
        Form1.showgridmanual()

    End Sub

    ''' <summary>
    ''' Recomputes usuarios.DF for user idu from its Fichajes rows. The status comes from the es
    ''' value of the latest row by date and time; a user with no rows left is out.
    ''' </summary>
    Public Sub revision_Estado_df(ByVal idu)

        Dim rsData As System.Data.IDataReader

        Dim cmd8 As MySql.Data.MySqlClient.MySqlCommand

        ' Reads through DBCon2 and writes through DBCon, and DBCon2 is closed before DBCon is
        ' opened.
        If Not Form1.DBCon2 Is Nothing Then Form1.DBCon2.Close()
        Form1.DBCon2.Open()

        cmd8 = New MySql.Data.MySqlClient.MySqlCommand
        cmd8.Connection = Form1.DBCon2
        ' Ascending date, then time, makes the last row read the user's latest entry.
        cmd8.CommandText = "SELECT * FROM `Fichajes` WHERE `Codusuario`=@idu order by Fecha ASC, Hora ASC;"
        cmd8.Parameters.AddWithValue("@idu", idu)
        cmd8.CommandType = CommandType.Text
        rsData = cmd8.ExecuteReader
        ' If the user has no entries left, estado keeps the exit value, so DF is set to 'f' or 'o'.
        Dim estado As String = If(My.Settings.idioma = "2", "Output", "Salida")

        Do While rsData.Read

            ' Each row overwrites estado, so only the last row's es survives; under setting "1",
            ' if the latest row's es is "Salida", DF becomes 'f', and any other last value gives
            ' 'd'.
            estado = rsData("es")

        Loop

        Form1.DBCon2.Close()
        If Not Form1.DBCon Is Nothing Then Form1.DBCon.Close()

        Form1.DBCon.Open()

        ' es is compared only with the word for the current setting: under "2", a last row whose
        ' es is "Salida" does not equal "Output", so DF becomes 'i'.
        Select Case My.Settings.idioma
            Case Is = "1"
                ' Setting "1" and any value other than "2" share the letters 'f' and 'd'; "2" uses
                ' 'o' and 'i'.
                If estado = "Salida" Then
                    Dim cmd5 As New MySql.Data.MySqlClient.MySqlCommand
                    cmd5.Connection = Form1.DBCon
                    cmd5.CommandText = "update usuarios set DF = 'f' Where ID = @idu"
                    cmd5.Parameters.AddWithValue("@idu", idu)

                    cmd5.CommandType = CommandType.Text
                    cmd5.ExecuteNonQuery()
                Else
                    Dim cmd6 As New MySql.Data.MySqlClient.MySqlCommand
                    cmd6.Connection = Form1.DBCon
                    cmd6.CommandText = "update usuarios set DF = 'd' Where ID = @idu"
                    cmd6.Parameters.AddWithValue("@idu", idu)

                    cmd6.CommandType = CommandType.Text
                    cmd6.ExecuteNonQuery()
                End If

            Case Is = "2"
                If estado = "Output" Then
                    Dim cmd5 As New MySql.Data.MySqlClient.MySqlCommand
                    cmd5.Connection = Form1.DBCon
                    cmd5.CommandText = "update usuarios set DF = 'o' Where ID = @idu"
                    cmd5.Parameters.AddWithValue("@idu", idu)

                    cmd5.CommandType = CommandType.Text
                    cmd5.ExecuteNonQuery()
                Else
                    Dim cmd6 As New MySql.Data.MySqlClient.MySqlCommand
                    cmd6.Connection = Form1.DBCon
                    cmd6.CommandText = "update usuarios set DF = 'i' Where ID = @idu"
                    cmd6.Parameters.AddWithValue("@idu", idu)

                    cmd6.CommandType = CommandType.Text
                    cmd6.ExecuteNonQuery()
                End If
            Case Else
                If estado = "Salida" Then
                    Dim cmd5 As New MySql.Data.MySqlClient.MySqlCommand
                    cmd5.Connection = Form1.DBCon
                    cmd5.CommandText = "update usuarios set DF = 'f' Where ID = @idu"
                    cmd5.Parameters.AddWithValue("@idu", idu)

                    cmd5.CommandType = CommandType.Text
                    cmd5.ExecuteNonQuery()
                Else
                    Dim cmd6 As New MySql.Data.MySqlClient.MySqlCommand
                    cmd6.Connection = Form1.DBCon
                    cmd6.CommandText = "update usuarios set DF = 'd' Where ID = @idu"
                    cmd6.Parameters.AddWithValue("@idu", idu)

                    cmd6.CommandType = CommandType.Text
                    cmd6.ExecuteNonQuery()
                End If
        End Select
        Form1.DBCon.Close()

    End Sub

    Private Sub TextBox1_Click1(ByVal sender As Object, ByVal e As System.EventArgs) Handles n_fecha.Click
        mc3.Visible = True

    End Sub

    Private Sub TextBox1_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles n_fecha.KeyPress
        e.KeyChar = ""

    End Sub

    Private Sub TextBox1_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles n_fecha.TextChanged

    End Sub

    Private Sub mc3_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc3.DateChanged

        n_fecha.Text = e.Start.ToString("yyyy-MM-dd")


    End Sub

    Private Sub mc3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mc3.LostFocus
        mc3.Visible = False
    End Sub



    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim msgcons As DialogResult
        ' This confirmation and the message after it are in Spanish whatever the setting.
        msgcons = MessageBox.Show("Esta seguro de que desea realizar el fichaje ?", "Fichaje Manual", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If msgcons = Windows.Forms.DialogResult.Yes Then

            Dim aux As String
            Dim iduser As String
            Dim idhuella As String


            ' Needs a selected item; with no space in it, both iduser and idhuella stay Nothing.
            For s As Integer = 1 To Len(usuarioslistados.SelectedItem.ToString)
                aux = Mid$(usuarioslistados.SelectedItem.ToString, s, 1)
                If aux = " " Then
                    Dim t As Integer = (s - 1)
                    iduser = Mid(usuarioslistados.SelectedItem.ToString, 1, t)
                    ' idhuella starts two characters after the space, skipping the space and the
                    ' character after it; for "12 X345", s is 3 and t is 2, so Mid starts at 5 and
                    ' gives "345", with the length 4 cut to what is left.
                    idhuella = Mid(usuarioslistados.SelectedItem.ToString, t + 3, Len(usuarioslistados.SelectedItem.ToString) - (t + 1))
                    Exit For
                End If
            Next

            ' The date goes out as yyyy-MM-dd text, like n_fecha, while the time is passed as a
            ' Date built from the current time of day.
            Dim today As String = Now().ToString("yyyy-MM-dd")
            Dim hora As Date = Now().TimeOfDay.ToString()

            ' Receives the user ID, the date, the time and idhuella parsed above.
            Form1.anotar_fichaje(iduser, today, hora, idhuella)

            MsgBox("Fichaje Realizado")
            ' Goes back to the index 0 placeholder, which the change handler ignores; estadoact
            ' shows "---", so Button2 writes nothing until the label is set again.
            usuarioslistados.SelectedIndex = 0
            estadoact.Text = "---"

        Else
        End If
    End Sub

    ''' <summary>
    ''' The status is toggled only from the label text. "Dentro" or "Inside" writes the out letter
    ''' ('f', or 'o' under setting "2") and "Fuera" or "Outside" the in letter ('d', or 'i').
    ''' Any other text, such as "---", writes nothing, yet "Cambio Realizado" is still shown.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MessageBox.Show("Esta seguro de que desea cambiar el estado del usuario ? Si no sabe lo que hace puede desestabilizar el sistema", "Cambio Manual", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then

            Dim aux As String
            Dim iduser As String
            Dim idhuella As String


            ' DBCon2 is opened before the ID is parsed and closed at the end, whichever branch
            ' runs.
            If Not Form1.DBCon2 Is Nothing Then Form1.DBCon2.Close()
            Form1.DBCon2.Open()

            For s As Integer = 1 To Len(usuarioslistados.SelectedItem.ToString)
                aux = Mid$(usuarioslistados.SelectedItem.ToString, s, 1)
                If aux = " " Then
                    Dim t As Integer = (s - 1)
                    iduser = Mid(usuarioslistados.SelectedItem.ToString, 1, t)
                    idhuella = Mid(usuarioslistados.SelectedItem.ToString, t + 3, Len(usuarioslistados.SelectedItem.ToString) - (t + 1))
                    Exit For
                End If
            Next


            ' The label is flipped before the update, to the opposite word in its own language.
            If estadoact.Text = "Dentro" Or estadoact.Text = "Inside" Then
                ' "Inside" becomes "Outside" and "Dentro" becomes "Fuera", but the DF letter
                ' follows the setting, not the label, so "Inside" under setting "1" writes 'f'.
                estadoact.Text = If(estadoact.Text = "Inside", "Outside", "Fuera")
                Dim cmd00 As New MySql.Data.MySqlClient.MySqlCommand
                ' The letters follow My.Settings.idioma, as in revision_Estado_df.
                cmd00.CommandText = "update USUARIOS set DF= @df Where ID = @id"
                cmd00.Parameters.AddWithValue("@df", If(My.Settings.idioma = "2", "o", "f"))
                cmd00.Parameters.AddWithValue("@id", iduser)
                cmd00.CommandType = CommandType.Text
                cmd00.Connection = Form1.DBCon2
                cmd00.ExecuteNonQuery()

            Else
                If estadoact.Text = "Fuera" Or estadoact.Text = "Outside" Then
                    ' "Outside" becomes "Inside" and "Fuera" becomes "Dentro"; the letter is 'i'
                    ' under setting "2" and 'd' otherwise.
                    estadoact.Text = If(estadoact.Text = "Outside", "Inside", "Dentro")
                    Dim cmd00 As New MySql.Data.MySqlClient.MySqlCommand
                    cmd00.CommandText = "update USUARIOS set DF= @df Where ID = @id"
                    cmd00.Parameters.AddWithValue("@df", If(My.Settings.idioma = "2", "i", "d"))
                    cmd00.Parameters.AddWithValue("@id", iduser)
                    cmd00.CommandType = CommandType.Text
                    cmd00.Connection = Form1.DBCon2
                    cmd00.ExecuteNonQuery()
                Else
                End If
            End If
            Form1.DBCon2.Close()
            MsgBox("Cambio Realizado")

        Else
        End If

    End Sub
End Class
