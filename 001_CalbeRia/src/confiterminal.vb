' Adds and edits rows of the confiterminales table and sets some capture options. A click in
' DataGrid2 reads the row whose ID sits in the clicked row's first cell into the edit fields and
' enables guardep, while the add and save buttons only check that a description and an IP are
' filled before handing off to Form1 and then asking Form1 to reload the terminal list. Every
' query borrows Form1's shared DBCon, closing it before opening and again after reading. The check
' boxes write flags into My.Settings and save them at once, and two of them also pass the flag to
' Form1.insertar_Configuracion and show or hide controls on Form1.
Imports System.Data
Imports MySql.Data.MySqlClient

Public Class confiterminal

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Close ends ShowDialog; a modal form is not disposed, so the same form instance and its
        ' field values stay for the next time it is shown.
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' An idioma of "2" gives English messages, while "1" and any other value give Spanish
        ' ones. Each branch stops at the first empty field, so the description is always checked
        ' before the IP.
        Select Case My.Settings.idioma

            Case "1"

                If descdepartamento.Text = "" Then
                    MsgBox("Introduzca Descripcion del Terminal")
                    Exit Sub
                End If


                If TextBox1.Text = "" Then
                    MsgBox("Introduzca la IP del Terminal")
                    Exit Sub
                End If
            Case "2"
                If descdepartamento.Text = "" Then
                    MsgBox("Enter Description of Terminal")
                    Exit Sub
                End If


                If TextBox1.Text = "" Then
                    MsgBox("Enter the IP of the Terminal")
                    Exit Sub
                End If
            Case Else

                If descdepartamento.Text = "" Then
                    MsgBox("Introduzca Descripcion del Terminal")
                    Exit Sub
                End If


                If TextBox1.Text = "" Then
                    MsgBox("Introduzca la IP del Terminal")
                    Exit Sub
                End If


        End Select


        ' nuevoterminal takes no arguments and is only reached once both fields are non-empty, and
        ' the reload follows so the list can show the new row.
        Form1.nuevoterminal()
        Form1.recuperar_confiterminales()

        ' Only the code and description boxes are cleared afterwards; TextBox1 keeps the IP that
        ' was typed.
        coddepartamento.Text = ""
        descdepartamento.Text = ""

    End Sub


    Private Sub DataGrid2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid2.CellClick
        ' A header click gives a RowIndex of -1, so this check skips header cells.
        If e.RowIndex >= 0 Then
            Dim row As DataGridViewRow
            row = Me.DataGrid2.Rows(e.RowIndex)
            Dim celda As Object
            celda = row.Cells(0).Value
            ' Cleared first, as in CellContentClick, so the previous terminal's port and pass are
            ' not left in place.
            port_2.Text = ""
            pass_2.Text = ""

            ' Open throws on a connection that is already open, and Close on a closed one does
            ' nothing, so closing first lets Open run whatever state an earlier handler left DBCon
            ' in.
            If Not Form1.DBCon Is Nothing Then Form1.DBCon.Close()

            Form1.DBCon.Open()
            Dim DBCmd As MySqlCommand = New MySqlCommand
            DBCmd.Connection = Form1.DBCon
            DBCmd.CommandText = "SELECT * FROM `confiterminales` WHERE `ID`=@id;"
            ' Str gives a leading space for non-negative numbers, so an ID of 7 is sent as the
            ' text " 7".
            DBCmd.Parameters.AddWithValue("@id", Str(celda))
            DBCmd.CommandType = CommandType.Text
            Dim readDB As IDataReader
            Try
                readDB = DBCmd.ExecuteReader
                ' Every matching row is read in turn, so if an ID repeats, the last row's values
                ' stay. If no row matches, the edit fields keep their old values and guardep is
                ' left as it was.
                While readDB.Read
                    Try

                        ' A NULL column comes back as DBNull, which cannot be assigned to Text.
                        ' That lands in the inner catch, which logs the full trace through
                        ' gestion_de_error, shows the short message and leaves the handler at
                        ' once.
                        coddepartamenton.Text = readDB.Item("ID")
                        TextBox2.Text = readDB.Item("ip")
                        descdepartamenton.Text() = readDB.Item("descripcion")
                        port_2.Text() = readDB.Item("port")
                        pass_2.Text() = readDB.Item("pass")

                        guardep.Enabled = True

                    Catch ex As Exception
                        Form1.gestion_de_error(ex.ToString)
                        MessageBox.Show(ex.Message)
                        Exit Sub
                    End Try
                End While
            Catch myerror As Exception
                MessageBox.Show(myerror.Message)
            End Try

            Form1.DBCon.Close()

        End If
    End Sub

    ''' <summary>
    ''' Loads port and pass as CellClick does, and clears them first. A content click raises this
    ''' event as well as CellClick.
    ''' </summary>
    Private Sub DataGrid2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid2.CellContentClick

        If e.RowIndex >= 0 Then
            Dim row As DataGridViewRow
            row = Me.DataGrid2.Rows(e.RowIndex)
            Dim celda As Object
            celda = row.Cells(0).Value
            port_2.Text = ""
            pass_2.Text = ""

            ' Same close-then-open pattern as in CellClick, because both events fire for one
            ' content click and each handler opens DBCon itself.
            If Not Form1.DBCon Is Nothing Then Form1.DBCon.Close()

            Form1.DBCon.Open()
            Dim DBCmd As MySqlCommand = New MySqlCommand
            DBCmd.Connection = Form1.DBCon
            DBCmd.CommandText = "SELECT * FROM `confiterminales` WHERE `ID`=@id;"
            DBCmd.Parameters.AddWithValue("@id", Str(celda))
            DBCmd.CommandType = CommandType.Text
            Dim readDB As IDataReader
            Try
                readDB = DBCmd.ExecuteReader
                While readDB.Read
                    Try


                        coddepartamenton.Text = readDB.Item("ID")
                        TextBox2.Text = readDB.Item("ip")
                        descdepartamenton.Text() = readDB.Item("descripcion")
                        port_2.Text() = readDB.Item("port")
                        pass_2.Text() = readDB.Item("pass")

                        guardep.Enabled = True


                    Catch ex As Exception
                        Form1.gestion_de_error(ex.ToString)
                        MessageBox.Show(ex.Message)
                        Exit Sub
                    End Try
                End While
            Catch myerror As Exception
                MessageBox.Show(myerror.Message)
            End Try

            Form1.DBCon.Close()

        End If
    End Sub

    ''' <summary>
    ''' Validates the edit fields filled by the grid clicks rather than the add fields, with the
    ''' same language rule as Button3; port_2 and pass_2 are not checked.
    ''' </summary>
    Private Sub guardep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles guardep.Click

        Select Case My.Settings.idioma

            Case "1"

                If descdepartamenton.Text = "" Then
                    MsgBox("Introduzca Descripcion del Terminal")
                    Exit Sub
                End If


                If TextBox2.Text = "" Then
                    MsgBox("Introduzca la IP del Terminal")
                    Exit Sub
                End If

            Case "2"

                If descdepartamenton.Text = "" Then
                    MsgBox("Enter Description of Terminal")
                    Exit Sub
                End If


                If TextBox2.Text = "" Then
                    MsgBox("Enter the IP of the Terminal")
                    Exit Sub
                End If

            Case Else

                If descdepartamenton.Text = "" Then
                    MsgBox("Introduzca Descripcion del Terminal")
                    Exit Sub
                End If


                If TextBox2.Text = "" Then
                    MsgBox("Introduzca la IP del Terminal")
                    Exit Sub
                End If

        End Select



        ' guardarterminal takes no arguments, and the reload that follows refreshes the list with
        ' the saved values.
        Form1.guardarterminal()
        Form1.recuperar_confiterminales()


    End Sub

    Private Sub confiterminal_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    Private Sub confiterminal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub DataGrid2_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid2.CellContentDoubleClick

        ' Only ID, ip and descripcion are loaded here. port_2 and pass_2 are neither cleared nor
        ' set, so they keep what the CellClick raised by the first click of the double click
        ' loaded for the same row.
        If e.RowIndex >= 0 Then
            Dim row As DataGridViewRow
            row = Me.DataGrid2.Rows(e.RowIndex)
            Dim celda As Object
            celda = row.Cells(0).Value

            If Not Form1.DBCon Is Nothing Then Form1.DBCon.Close()

            Form1.DBCon.Open()
            Dim DBCmd As MySqlCommand = New MySqlCommand
            DBCmd.Connection = Form1.DBCon
            DBCmd.CommandText = "SELECT * FROM `confiterminales` WHERE `ID`=@id;"
            DBCmd.Parameters.AddWithValue("@id", Str(celda))
            DBCmd.CommandType = CommandType.Text
            Dim readDB As IDataReader
            Try
                readDB = DBCmd.ExecuteReader
                While readDB.Read
                    Try

                        coddepartamenton.Text = readDB.Item("ID")
                        TextBox2.Text = readDB.Item("ip")
                        descdepartamenton.Text() = readDB.Item("descripcion")

                        guardep.Enabled = True

                    Catch ex As Exception
                        Form1.gestion_de_error(ex.ToString)
                        MessageBox.Show(ex.Message)
                        Exit Sub
                    End Try
                End While
            Catch myerror As Exception
                MessageBox.Show(myerror.Message)
            End Try

            Form1.DBCon.Close()

        End If

    End Sub

    Private Sub DataGrid2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid2.CellDoubleClick


        ' Same lookup as the content double click but for any part of the cell. Port and pass are
        ' again left to CellClick.
        If e.RowIndex >= 0 Then
            Dim row As DataGridViewRow
            row = Me.DataGrid2.Rows(e.RowIndex)
            Dim celda As Object
            celda = row.Cells(0).Value

            If Not Form1.DBCon Is Nothing Then Form1.DBCon.Close()

            Form1.DBCon.Open()
            Dim DBCmd As MySqlCommand = New MySqlCommand
            DBCmd.Connection = Form1.DBCon
            DBCmd.CommandText = "SELECT * FROM `confiterminales` WHERE `ID`=@id;"
            DBCmd.Parameters.AddWithValue("@id", Str(celda))
            DBCmd.CommandType = CommandType.Text
            Dim readDB As IDataReader
            Try
                readDB = DBCmd.ExecuteReader
                While readDB.Read
                    Try

                        coddepartamenton.Text = readDB.Item("ID")
                        TextBox2.Text = readDB.Item("ip")
                        descdepartamenton.Text() = readDB.Item("descripcion")

                        guardep.Enabled = True

                    Catch ex As Exception
                        Form1.gestion_de_error(ex.ToString)
                        MessageBox.Show(ex.Message)
                        Exit Sub
                    End Try
                End While
            Catch myerror As Exception
                MessageBox.Show(myerror.Message)
            End Try

            Form1.DBCon.Close()

        End If

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        ' CheckedChanged also fires when Checked is changed from code, so setting the box while
        ' filling the form writes and saves the flag again.
        If CheckBox1.Checked Then

            My.Settings.Borrar_dato_al_traer = "1"

            ' The flag is stored as the strings "1" or "0", and Form1's borrado control is shown
            ' only while it is "1".
            Form1.borrado.Visible = True

        Else
            My.Settings.Borrar_dato_al_traer = "0"
            Form1.borrado.Visible = False
        End If

        ' The same value is handed to Form1 under the key "bdat.dp" before the local settings are
        ' saved.
        Form1.insertar_Configuracion("bdat.dp", My.Settings.Borrar_dato_al_traer, True)

        My.Settings.Save()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tipo_term.ShowDialog()

    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged

        ' Besides the flag and the carga control, this box starts or stops Form1.Timer1 directly,
        ' so the timer follows the box at once.
        If CheckBox2.Checked Then

            My.Settings.temporizar_recogida_datos = "1"

            Form1.carga.Visible = True

            Form1.Timer1.Enabled = True

        Else

            My.Settings.temporizar_recogida_datos = "0"
            Form1.carga.Visible = False
            Form1.Timer1.Enabled = False
        End If

        ' Here the settings are saved before insertar_Configuracion is called with the key
        ' "trd.dp", the reverse of CheckBox1's order.
        My.Settings.Save()

        Form1.insertar_Configuracion("trd.dp", My.Settings.temporizar_recogida_datos, True)

    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged

        ' CheckBox3, CheckBox4 and CheckBox5 only change My.Settings and are never passed to
        ' insertar_Configuracion, unlike CheckBox1 and CheckBox2.
        If CheckBox3.Checked Then

            My.Settings.invertir_digitos = "1"

        Else
            My.Settings.invertir_digitos = "0"

        End If

        My.Settings.Save()

    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged

        If CheckBox4.Checked Then

            My.Settings.limitar_digitos = "1"

        Else
            My.Settings.limitar_digitos = "0"

        End If

        My.Settings.Save()

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' limit.Text is stored as typed and saved at once, while limitar_digitos is set separately
        ' by CheckBox4.
        My.Settings.limit_digitos = limit.Text
        My.Settings.Save()

    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged

        If CheckBox5.Checked Then

            My.Settings.controlar_seguidos = "1"

        Else
            My.Settings.controlar_seguidos = "0"

        End If

        My.Settings.Save()

    End Sub

    Private Sub CheckBox6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged

        ' This flag is stored as a Boolean, not as the "1"/"0" strings used by the other boxes.
        If CheckBox6.Checked Then

            My.Settings.modo_pass_port = True

        Else
            My.Settings.modo_pass_port = False

        End If

        My.Settings.Save()

    End Sub
End Class
