' Reads, edits and adds user records in the MySQL usuarios table from the form's user-list and
' new-user screens. showgrid and showgridbus fill listusu.DataGrid1, either with every row or with
' rows whose name starts with a search text. guardarlistusuarios writes listusu's fields back to
' one row by id and then reloads the whole grid. Guardar_alta inserts a row from alta_usuarios.
' Every method shares the form-level DBCon: it closes it first, then opens it again for its own
' work.
Imports MySql.Data.MySqlClient
Imports System.Management
Imports System.Environment
Imports System.Net.Mail
Imports System.Web

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub showgrid()
        With listusu
            Dim DBCmd As New MySqlCommand
            Dim DBAdapter As MySqlDataAdapter
            Dim DBDs As DataSet
            ' Closing first means Open below never runs on a connection that is already open, for
            ' example one left open by an earlier call.
            If DBCon IsNot Nothing Then
                DBCon.Close()
            End If

            DBCon.Open()
            DBCmd.Connection = DBCon

            DBCmd.CommandText = "SELECT id,name,email,phone,dni,card_num,check_type,opendoor_type,authority, fechaalta,fechabaja,face_data_1,face_data_2,face_data_3,face_data_4,face_data_5,face_data_6,face_data_7,face_data_8,face_data_9,face_data_10,face_data_11,face_data_12,face_data_13,face_data_14,face_data_15,face_data_16,face_data_17,face_data_18 FROM usuarios"
            DBCmd.CommandType = CommandType.Text
            DBCmd.Connection = DBCon
            DBAdapter = New MySqlDataAdapter(DBCmd)
            DBDs = New DataSet

            Try
                DBAdapter.Fill(DBDs)
                ' Binds to the DefaultView of the first table that Fill produced, so the grid
                ' shows exactly the columns in the SELECT list. These include the eighteen
                ' face_data columns.
                .DataGrid1.DataSource = DBDs.Tables(0).DefaultView
            Catch ex As Exception
                ' A failed query is only reported through ADD_aVISO. The grid keeps its previous
                ' data source and the method goes on to close the connection.
                ADD_aVISO("Error - " & ex.ToString)

            End Try
            DBCon.Close()
        End With
    End Sub

    Public Sub showgridbus(ByVal que As String)
        With listusu
            Dim DBCmd As New MySqlCommand
            Dim DBAdapter As MySqlDataAdapter
            Dim DBDs As DataSet
            If DBCon IsNot Nothing Then
                DBCon.Close()

            End If

            DBCon.Open()
            DBCmd.Connection = DBCon
            DBCmd.CommandText = "SELECT id,name,email,phone,dni,card_num,check_type,opendoor_type,authority, fechaalta,fechabaja,face_data_1,face_data_2,face_data_3,face_data_4,face_data_5,face_data_6,face_data_7,face_data_8,face_data_9,face_data_10,face_data_11,face_data_12,face_data_13,face_data_14,face_data_15,face_data_16,face_data_17,face_data_18 FROM usuarios where (name like @que);"
            ' Appending "%" makes this a prefix match. "Jo" becomes "Jo%" and matches "Jose" but
            ' not "Ana Jo". An empty search gives "%", which matches every row with a non-null
            ' name. Passing the text as a parameter means wildcard characters the user types still
            ' act as wildcards.
            DBCmd.Parameters.AddWithValue("@que", que & "%")

            DBCmd.CommandType = CommandType.Text
            DBCmd.Connection = DBCon
            DBAdapter = New MySqlDataAdapter(DBCmd)
            DBDs = New DataSet

            Try
                DBAdapter.Fill(DBDs)
                .DataGrid1.DataSource = DBDs.Tables(0).DefaultView
            Catch ex As Exception
                ' The error goes both to gestion_de_error and to the on-screen notice, unlike
                ' showgrid, which only shows the notice.
                gestion_de_error(ex.ToString())
                ADD_aVISO("Error - " & ex.ToString)
            End Try
            DBCon.Close()
        End With
    End Sub
    Public Sub guardarlistusuarios()
        With listusu
            Dim id_seccion, caracter As String
            Dim val_dgt As Integer
            ' SelectedItem must not be Nothing here, because ToString is called on it directly.
            Dim long_total As Integer = Len(.seccion.SelectedItem.ToString())
            ' Keeps the text before the first space, so "12 Ventas" gives "12". With no space,
            ' id_seccion stays Nothing and an empty string is stored.
            For val_dgt = 1 To long_total
                caracter = Mid$(.seccion.SelectedItem.ToString(), val_dgt, 1)
                If caracter = " " Then
                    id_seccion = Mid$(.seccion.SelectedItem.ToString(), 1, val_dgt - 1)
                    Exit For
                End If
            Next

            Dim DBCmd As MySqlCommand
            If DBCon IsNot Nothing Then DBCon.Close()
            DBCon.Open()
            DBCmd = New MySqlCommand
            DBCmd.CommandText = "update USUARIOS set card_num = @card_num,email=@email, fechaalta =@fechaalta, fechabaja =@fechabaja, name= @name, phone = @phone, cargo = @cargo, info_extra = @info_extra,departamento = @departamento, seccion = @seccion, horario = @horario, dni = @dni, info_extra =@info_extra Where ID = @id"
            DBCmd.Parameters.AddWithValue("@card_num", .Ntarjeta.Text)
            DBCmd.Parameters.AddWithValue("@email", .email.Text)
            DBCmd.Parameters.AddWithValue("@fechaalta", .falta.Text)
            DBCmd.Parameters.AddWithValue("@fechabaja", .fecha_hasta.Text)
            DBCmd.Parameters.AddWithValue("@name", .nombre.Text)
            DBCmd.Parameters.AddWithValue("@phone", .telefono.Text)
            DBCmd.Parameters.AddWithValue("@cargo", .CARGO.Text)
            DBCmd.Parameters.AddWithValue("@info_extra", .INFOEXTRA.Text)
            ' The combo position is stored, not the item text. With nothing selected,
            ' SelectedIndex is -1 and "-1" is saved. Reordering the combo items therefore changes
            ' what stored values mean.
            DBCmd.Parameters.AddWithValue("@departamento", CStr(.departamento.SelectedIndex))
            DBCmd.Parameters.AddWithValue("@seccion", If(id_seccion, ""))
            DBCmd.Parameters.AddWithValue("@horario", CStr(.horario.SelectedIndex))
            DBCmd.Parameters.AddWithValue("@dni", .dni.Text)
            ' The row to update is chosen by the text in cod. If no row has that id,
            ' ExecuteNonQuery changes nothing and raises no error.
            DBCmd.Parameters.AddWithValue("@id", .cod.Text)

            DBCmd.CommandType = CommandType.Text
            DBCmd.Connection = DBCon
            ' There is no Try here. A failing update reaches the caller and the grid refresh below
            ' does not run.
            DBCmd.ExecuteNonQuery()

            DBCon.Close()
            ' showgrid closes and reopens DBCon itself, so calling it after the Close above is
            ' fine. It reloads every row, which drops any name filter applied through showgridbus.
            showgrid()
        End With
    End Sub

    Public Sub Guardar_alta()
        With alta_usuarios
            Dim id_seccion, caracter, dgt As String
            Dim val_dgt As Integer

            ' The section id is cut out the same way as in guardarlistusuarios: the text before
            ' the first space. An item with no space gives an empty section.
            Dim long_total As Integer = Len(.seccion.SelectedItem.ToString())


            For val_dgt = 1 To long_total
                caracter = Mid$(.seccion.SelectedItem.ToString(), val_dgt, 1)
                If caracter = " " Then
                    id_seccion = Mid$(.seccion.SelectedItem.ToString(), 1, val_dgt - 1)
                    Exit For
                End If
            Next

            Dim DBCmd As MySqlCommand
            If DBCon IsNot Nothing Then DBCon.Close()
            DBCon.Open()
            DBCmd = New MySqlCommand
            DBCmd.Connection = DBCon
            ' Only the form fields are parameters. DF is set to 'f', and authority, opendoor_type,
            ' check_type and all the face_data columns get empty strings. No id is supplied, so
            ' the table must generate it.
            DBCmd.CommandText = "INSERT INTO USUARIOS(fechabaja,name,phone,card_num,fechaalta,EMAIL, CARGO, INFO_EXTRA, DEPARTAMENTO, seccion,HORARIO,dni,DF,authority,opendoor_type,check_type,face_data_1,face_data_2,face_data_3,face_data_4,face_data_5,face_data_6,face_data_7,face_data_8,face_data_9,face_data_10,face_data_11,face_data_12,face_data_13,face_data_14,face_data_15,face_data_16,face_data_17,face_data_18) values(@fechabaja,@name,@phone,@card_num,@fechaalta,@email,@cargo,@info_extra,@departamento,@seccion,@horario,@dni,'f','','','','','','','','','','','','','','','','','','','','','')"
            DBCmd.Parameters.AddWithValue("@fechabaja", .fecha_hasta.Text)
            DBCmd.Parameters.AddWithValue("@name", .nombre.Text)
            DBCmd.Parameters.AddWithValue("@phone", .telefono.Text)
            DBCmd.Parameters.AddWithValue("@card_num", .Ntarjeta.Text)
            DBCmd.Parameters.AddWithValue("@fechaalta", .falta.Text)
            DBCmd.Parameters.AddWithValue("@email", .email.Text)
            DBCmd.Parameters.AddWithValue("@cargo", .CARGO.Text)
            DBCmd.Parameters.AddWithValue("@info_extra", .INFOEXTRA.Text)
            DBCmd.Parameters.AddWithValue("@departamento", CStr(.departamento.SelectedIndex))
            DBCmd.Parameters.AddWithValue("@seccion", If(id_seccion, ""))
            DBCmd.Parameters.AddWithValue("@horario", CStr(.horario.SelectedIndex))
            DBCmd.Parameters.AddWithValue("@dni", .dni.Text)
            DBCmd.CommandType = CommandType.Text
            Try
                DBCmd.ExecuteNonQuery()
                ' The confirmation appears only after ExecuteNonQuery returns without an
                ' exception.
                MsgBox("Datos Guardados")
            Catch
                MsgBox("Error " + Err.Description)
                ' On failure the message shows Err.Description and the method returns at once,
                ' before the Close below.
                Exit Sub
            End Try
            DBCon.Close()
        End With
    End Sub

    Private Sub ListadoDeFichajesEmparejadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeFichajesEmparejadosToolStripMenuItem.Click
        ' llenarusuarios runs before ShowDialog so the fichemp dialog opens with its data already
        ' loaded. ShowDialog blocks this handler until the dialog closes.
        llenarusuarios()
        fichemp.ShowDialog()
    End Sub


End Class
