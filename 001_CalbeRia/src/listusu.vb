''' <summary>
''' Dialog for browsing, editing, deleting and exporting the users stored in the usuarios table,
''' working through Form1's shared connection DBCon and Form1's helper methods. Clicking a grid row
''' loads that user's record, by id, into the detail fields. modi unlocks those fields, guar
''' validates them and hands saving to Form1.guardarlistusuarios, and Button2 deletes the record
''' whose id is shown in cod. guar and Button1 both return the form to the same lock state. Button9
''' writes grid rows to a text file in a fixed record layout, and Button10 rewrites the card number
''' as lowercase text with a 0x prefix, optionally trimmed and pair-reversed according to settings.
''' </summary>
Public Class listusu

    ''' <summary>
    ''' Unlocks the detail fields for editing and swaps the buttons so only save (guar) and delete
    ''' (Button2) are active. cod is not among the fields unlocked here.
    ''' </summary>
    Private Sub modi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles modi.Click
        nombre.Enabled = True
        telefono.Enabled = True
        departamento.Enabled = True
        seccion.Enabled = True
        horario.Enabled = True

        email.Enabled = True

        INFOEXTRA.Enabled = True
        CARGO.Enabled = True
        falta.Enabled = True
        fecha_hasta.Enabled = True
        dni.Enabled = True

        Ntarjeta.Enabled = True

        seccion.Enabled = True
        guar.Enabled = True
        modi.Enabled = False
        Button2.Enabled = True
    End Sub
    ''' <summary>
    ''' Validation follows My.Settings.idioma: "2" shows English messages, while "1" and any other
    ''' value show the Spanish ones. The checks are the same in every branch. Each failed check
    ''' shows one message and leaves without saving, so the first failing check is the only one
    ''' reported.
    ''' </summary>
    Private Sub guar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles guar.Click
        Select Case My.Settings.idioma
            Case "1"
                If nombre.Text = "" Then
                    MsgBox("Introduzca Nombre")
                    Exit Sub
                End If
                ' Index 0 is rejected just like no selection (-1), so the first entry of the combo
                ' can never be saved. For example, SelectedIndex 0 stops here with the department
                ' message. The same rule applies to horario below.
                If (departamento.SelectedIndex = 0 Or departamento.SelectedIndex < 0) Then
                    MsgBox("Seleccione Departamento")
                    Exit Sub
                End If
                If (horario.SelectedIndex = 0 Or horario.SelectedIndex < 0) Then
                    MsgBox("Seleccione Horario")
                    Exit Sub
                End If

            Case "2"
                If nombre.Text = "" Then
                    MsgBox("Enter Name")
                    Exit Sub
                End If
                If (departamento.SelectedIndex = 0 Or departamento.SelectedIndex < 0) Then
                    MsgBox("Select Department")
                    Exit Sub
                End If
                If (horario.SelectedIndex = 0 Or horario.SelectedIndex < 0) Then
                    MsgBox("Select Schedule")
                    Exit Sub
                End If
            Case Else
                If nombre.Text = "" Then
                    MsgBox("Introduzca Nombre")
                    Exit Sub
                End If
                If (departamento.SelectedIndex = 0 Or departamento.SelectedIndex < 0) Then
                    MsgBox("Seleccione Departamento")
                    Exit Sub
                End If
                If (horario.SelectedIndex = 0 Or horario.SelectedIndex < 0) Then
                    MsgBox("Seleccione Horario")
                    Exit Sub
                End If
        End Select
        ' Saving is done by Form1.guardarlistusuarios and is reached only after all three checks
        ' pass. The fields are then locked again into the same state Button1 sets.
        Form1.guardarlistusuarios()
        nombre.Enabled = False
        telefono.Enabled = False
        seccion.Enabled = False
        departamento.Enabled = False
        horario.Enabled = False

        modi.Enabled = True
        guar.Enabled = False
        Button2.Enabled = False

        Ntarjeta.Enabled = False
        email.Enabled = False
        INFOEXTRA.Enabled = False

        CARGO.Enabled = False
        falta.Enabled = False
        fecha_hasta.Enabled = False

        dni.Enabled = False

    End Sub

    ''' <summary>
    ''' Locks the fields and closes the dialog, which only hides a modal dialog, so the same instance
    ''' and its loaded data remain for the next show.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        nombre.Enabled = False
        telefono.Enabled = False
        seccion.Enabled = False
        departamento.Enabled = False
        horario.Enabled = False
        Ntarjeta.Enabled = False

        modi.Enabled = True
        guar.Enabled = False
        Button2.Enabled = False

        email.Enabled = False
        INFOEXTRA.Enabled = False

        CARGO.Enabled = False
        falta.Enabled = False
        fecha_hasta.Enabled = False
        dni.Enabled = False
        Me.Close()

    End Sub

    ''' <summary>
    ''' Asks for confirmation, showing the name and the id held in cod. Answering No does nothing.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MessageBox.Show("¿Desea eliminar al usuario " & _
               nombre.Text & _
               " con ID " & _
               Me.cod.Text & _
               " ?", "GarriNo - Eliminacion de Usuario", _
               MessageBoxButtons.YesNo, _
               MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then

            ' Closes any existing connection on Form1.DBCon before it is reopened, so Open is
            ' called on a closed connection.
            If Form1.DBCon Is Nothing Then

            Else
                Form1.DBCon.Close()

            End If
            Form1.DBCon.Open()

            Dim eje As String = "DELETE FROM usuarios WHERE id = @id;"

            Dim DBcmd As New MySql.Data.MySqlClient.MySqlCommand

            DBcmd.CommandText = eje
            DBcmd.CommandType = CommandType.Text
            ' The id is passed as a parameter taken from cod.Text, so the row deleted is the one
            ' whose id cod currently holds.
            DBcmd.Parameters.AddWithValue("@id", Me.cod.Text)
            DBcmd.Connection = Form1.DBCon
            DBcmd.ExecuteNonQuery()

            Form1.DBCon.Close()
            MsgBox("Eliminado")

            ' Only part of the lock state is set here. modi, email, INFOEXTRA, CARGO, falta,
            ' fecha_hasta and dni are left as they were.
            nombre.Enabled = False
            telefono.Enabled = False
            seccion.Enabled = False
            departamento.Enabled = False
            horario.Enabled = False
            Ntarjeta.Enabled = False

            guar.Enabled = False
            Button2.Enabled = False

            ' Form1.showgrid is called afterwards, the same call Button3 makes.
            Form1.showgrid()
        Else

        End If

    End Sub

    Private Sub listusu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Passes the typed character through SoloNumeros and marks the key handled when it returns 0,
    ''' which keeps the character out of the text box.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim whichkey As Short
        whichkey = Asc(e.KeyChar)
        whichkey = SoloNumeros(whichkey)
        If whichkey = 0 Then e.Handled = True
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Returns the key code for the digits 0 to 9, backspace (8) and Enter (13), and 0 for anything
    ''' else. Example: "7" (55) is found in the digit list and returned. "a" (97) is not, so 0 comes
    ''' back and the caller suppresses it. Backspace fails the digit test, but the Select below
    ''' restores 8.
    ''' </summary>
    Function SoloNumeros(ByVal Keyascii As Short) As Short
        If InStr("1234567890", Chr(Keyascii)) = 0 Then
            SoloNumeros = 0
        Else
            SoloNumeros = Keyascii
        End If
        Select Case Keyascii
            Case 8  'retroceso
                SoloNumeros = Keyascii
            Case 13  'intro
                SoloNumeros = Keyascii
        End Select

    End Function

    ''' <summary>
    ''' Same filter as TextBox1_KeyPress, using the same SoloNumeros rule.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim whichkey As Short
        whichkey = Asc(e.KeyChar)
        whichkey = SoloNumeros(whichkey)
        If whichkey = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Runs whenever departamento changes index, including when the grid handlers set it from a
    ''' loaded record, and calls Form1.llenarsecciones2 each time.
    ''' </summary>
    Private Sub departamento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles departamento.SelectedIndexChanged
        Form1.llenarsecciones2()
    End Sub

    ''' <summary>
    ''' Hands the grid control itself to Form1.Exportar.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Form1.Exportar(DataGrid1)
    End Sub

    ''' <summary>
    ''' Passes the search text typed in que to Form1.showgridbus.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Form1.showgridbus(que.Text)
    End Sub

    Private Sub que_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles que.TextChanged

    End Sub

    Private Sub Ntarjeta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub az1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub az2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Text1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub az3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub az4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub hz1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub hz2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub hz3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub hz4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cod.TextChanged

    End Sub

    Private Sub nombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nombre.TextChanged

    End Sub

    Private Sub apellidos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub telefono_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles telefono.TextChanged

    End Sub

    Private Sub falta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub email_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ANACIMIENTO_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CARGO_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub INFOEXTRA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub seccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seccion.SelectedIndexChanged

    End Sub

    Private Sub horario_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles horario.SelectedIndexChanged

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click

    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click

    End Sub

    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click

    End Sub

    Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label12.Click

    End Sub

    Private Sub Activo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Calls Form1.showgrid, the same call made after a delete.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Form1.showgrid()

    End Sub

    ''' <summary>
    ''' Shows the MC2 calendar. Picking a date fills fecha_hasta, and losing focus hides the
    ''' calendar again.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        MC2.Visible = True
    End Sub

    ''' <summary>
    ''' Uses the yyyy-MM-dd form that the grid handlers also use when they load Fechabaja, so both
    ''' paths produce the same text.
    ''' </summary>
    Private Sub MC2_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC2.DateChanged
        ' Muestra la fecha seleccionada en el cuadro de texto
        fecha_hasta.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    ''' <summary>
    ''' mc1 pairs with falta (Fechaalta) in the same way MC2 pairs with fecha_hasta.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        mc1.Visible = True
    End Sub

    Private Sub mc1_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc1.DateChanged
        ' Muestra la fecha seleccionada en el cuadro de texto
        falta.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    ''' <summary>
    ''' Loads the clicked row's user into the detail fields, taking the id from column 0. Header
    ''' clicks (row index below 0) and rows with an empty id are ignored. The same body is repeated
    ''' in CellContentClick, CellContentDoubleClick and CellDoubleClick, so a change here must be
    ''' made in all four. A click on cell content raises both CellClick and CellContentClick, so the
    ''' record is loaded twice.
    ''' </summary>
    Private Sub DataGrid1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid1.CellClick
        If e.RowIndex < 0 Then Exit Sub

        If DataGrid1.Rows(e.RowIndex).Cells(0).Value.ToString = "" Then Exit Sub
        Dim id As Object
        id = DataGrid1.Rows(e.RowIndex).Cells(0).Value


        ' Fields are reset first, so a column that fails to read below leaves a default instead of
        ' the previous user's value. The defaults are empty text, index 0 in the combos, and the
        ' dates 1990-01-01 and 2099-12-31.
        cod.Text = ""
        nombre.Text = ""
        telefono.Text = ""

        email.Text = ""
        falta.Text = "1990-01-01"
        fecha_hasta.Text = "2099-12-31"
        departamento.SelectedIndex = 0
        seccion.SelectedIndex = 0
        horario.SelectedIndex = 0

        CARGO.Text = ""
        INFOEXTRA.Text = ""

        Ntarjeta.Text = ""

        dni.Text = ""


        ' Any existing connection is closed and then reopened, so the reader runs on a freshly
        ' opened connection.
        If Form1.DBCon Is Nothing Then

        Else
            Form1.DBCon.Close()
        End If
        Form1.DBCon.Open()
        Dim DBcmd As New MySql.Data.MySqlClient.MySqlCommand
        DBcmd.Connection = Form1.DBCon
        DBcmd.CommandText = "SELECT * FROM `usuarios` WHERE `ID`=@id;"
        ' Str converts the id to text and adds a leading space for a non-negative number, so id 5
        ' is sent as " 5".
        DBcmd.Parameters.AddWithValue("@id", Str(id))
        DBcmd.CommandType = CommandType.Text

        Dim DBrd As IDataReader

        DBrd = DBcmd.ExecuteReader()

        ' Only the first returned row is used, because Exit Sub leaves right after it. The Close
        ' after the loop therefore runs only when no row matched.
        While DBrd.Read
            ' id and name are read without a Try, so an error on either one leaves the handler.
            ' Every later column has its own Try, so a value that cannot be read or converted
            ' skips only that field.
            cod.Text = DBrd.Item("id")
            nombre.Text = DBrd.Item("name")
            Try
                ' Dates are formatted as yyyy-MM-dd. On failure, the same default used in the
                ' reset is written again.
                falta.Text = Format(DBrd.Item("Fechaalta"), "yyyy-MM-dd")
            Catch
                falta.Text = "1990-01-01"
            End Try
            Try
                fecha_hasta.Text = Format(DBrd.Item("Fechabaja"), "yyyy-MM-dd")
            Catch
                fecha_hasta.Text = "2099-12-31"
            End Try

            Try
                telefono.Text = DBrd.Item("phone")
            Catch
            End Try
            Try
                ' HORARIO, DEPARTAMENTO and seccion hold list positions that are assigned straight
                ' to SelectedIndex. A value outside the combo's range raises an error, which is
                ' caught and leaves index 0. Example: DEPARTAMENTO 3 selects the fourth entry.
                horario.SelectedIndex = DBrd.Item("HORARIO")
            Catch
            End Try
            Try
                ' The order matters here. Setting departamento fires
                ' departamento_SelectedIndexChanged, then Form1.llenarseccioneslistado runs, and
                ' only after both is the stored section index applied to seccion.
                departamento.SelectedIndex = DBrd.Item("DEPARTAMENTO")
            Catch
            End Try
            Try
                Form1.llenarseccioneslistado()
            Catch
            End Try

            Try
                seccion.SelectedIndex = DBrd.Item("seccion")
            Catch
            End Try

            Try
                email.Text = DBrd.Item("email")
            Catch
            End Try

            Try
                dni.Text = DBrd.Item("dni")
            Catch
            End Try

            Try
                INFOEXTRA.Text = DBrd.Item("info_extra")
            Catch
            End Try

            Try
                CARGO.Text = DBrd.Item("cargo")
            Catch
            End Try

            Try
                Ntarjeta.Text = DBrd.Item("card_num")
            Catch ex As Exception
            End Try
            ' modi is enabled only when a record was found, so editing can start only on a loaded
            ' user.
            modi.Enabled = True
            Exit Sub
        End While
        Form1.DBCon.Close()
    End Sub

    ''' <summary>
    ''' Same load as DataGrid1_CellClick, with the same reset defaults, field order and single-row
    ''' exit.
    ''' </summary>
    Private Sub DataGrid1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid1.CellContentClick
        If e.RowIndex < 0 Then Exit Sub

        If DataGrid1.Rows(e.RowIndex).Cells(0).Value.ToString = "" Then Exit Sub
        Dim id As Object
        id = DataGrid1.Rows(e.RowIndex).Cells(0).Value


        cod.Text = ""
        nombre.Text = ""
        telefono.Text = ""

        email.Text = ""
        falta.Text = "1990-01-01"
        fecha_hasta.Text = "2099-12-31"
        departamento.SelectedIndex = 0
        seccion.SelectedIndex = 0
        horario.SelectedIndex = 0

        CARGO.Text = ""
        INFOEXTRA.Text = ""

        Ntarjeta.Text = ""

        dni.Text = ""


        If Form1.DBCon Is Nothing Then

        Else
            Form1.DBCon.Close()
        End If
        Form1.DBCon.Open()
        Dim DBcmd As New MySql.Data.MySqlClient.MySqlCommand
        DBcmd.Connection = Form1.DBCon
        DBcmd.CommandText = "SELECT * FROM `usuarios` WHERE `ID`=@id;"
        DBcmd.Parameters.AddWithValue("@id", Str(id))
        DBcmd.CommandType = CommandType.Text

        Dim DBrd As IDataReader

        DBrd = DBcmd.ExecuteReader()

        While DBrd.Read
            cod.Text = DBrd.Item("id")
            nombre.Text = DBrd.Item("name")
            Try
                falta.Text = Format(DBrd.Item("Fechaalta"), "yyyy-MM-dd")
            Catch
                falta.Text = "1990-01-01"
            End Try
            Try
                fecha_hasta.Text = Format(DBrd.Item("Fechabaja"), "yyyy-MM-dd")
            Catch
                fecha_hasta.Text = "2099-12-31"
            End Try

            Try
                telefono.Text = DBrd.Item("phone")
            Catch
            End Try
            Try
                horario.SelectedIndex = DBrd.Item("HORARIO")
            Catch
            End Try
            Try
                departamento.SelectedIndex = DBrd.Item("DEPARTAMENTO")
            Catch
            End Try
            Try
                Form1.llenarseccioneslistado()
            Catch
            End Try

            Try
                seccion.SelectedIndex = DBrd.Item("seccion")
            Catch
            End Try

            Try
                email.Text = DBrd.Item("email")
            Catch
            End Try

            Try
                dni.Text = DBrd.Item("dni")
            Catch
            End Try

            Try
                INFOEXTRA.Text = DBrd.Item("info_extra")
            Catch
            End Try

            Try
                CARGO.Text = DBrd.Item("cargo")
            Catch
            End Try

            Try
                Ntarjeta.Text = DBrd.Item("card_num")
            Catch ex As Exception
            End Try
            modi.Enabled = True
            Exit Sub
        End While
        Form1.DBCon.Close()
    End Sub

    ''' <summary>
    ''' Same load as DataGrid1_CellClick for a double click on cell content.
    ''' </summary>
    Private Sub DataGrid1_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid1.CellContentDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        If DataGrid1.Rows(e.RowIndex).Cells(0).Value.ToString = "" Then Exit Sub 'SALE
        Dim id As Object
        id = DataGrid1.Rows(e.RowIndex).Cells(0).Value


        cod.Text = ""
        nombre.Text = ""
        telefono.Text = ""

        email.Text = ""
        falta.Text = "1990-01-01"
        fecha_hasta.Text = "2099-12-31"
        departamento.SelectedIndex = 0
        seccion.SelectedIndex = 0
        horario.SelectedIndex = 0

        CARGO.Text = ""
        INFOEXTRA.Text = ""

        Ntarjeta.Text = ""

        dni.Text = ""


        If Form1.DBCon Is Nothing Then

        Else
            Form1.DBCon.Close()
        End If
        Form1.DBCon.Open()
        Dim DBcmd As New MySql.Data.MySqlClient.MySqlCommand
        DBcmd.Connection = Form1.DBCon
        DBcmd.CommandText = "SELECT * FROM `usuarios` WHERE `ID`=@id;"
        DBcmd.Parameters.AddWithValue("@id", Str(id))
        DBcmd.CommandType = CommandType.Text

        Dim DBrd As IDataReader

        DBrd = DBcmd.ExecuteReader()

        While DBrd.Read
            cod.Text = DBrd.Item("id")
            nombre.Text = DBrd.Item("name")
            Try
                falta.Text = Format(DBrd.Item("Fechaalta"), "yyyy-MM-dd")
            Catch
                falta.Text = "1990-01-01"
            End Try
            Try
                fecha_hasta.Text = Format(DBrd.Item("Fechabaja"), "yyyy-MM-dd")
            Catch
                fecha_hasta.Text = "2099-12-31"
            End Try

            Try
                telefono.Text = DBrd.Item("phone")
            Catch
            End Try
            Try
                horario.SelectedIndex = DBrd.Item("HORARIO")
            Catch
            End Try
            Try
                departamento.SelectedIndex = DBrd.Item("DEPARTAMENTO")
            Catch
            End Try
            Try
                Form1.llenarseccioneslistado()
            Catch
            End Try

            Try
                seccion.SelectedIndex = DBrd.Item("seccion")
            Catch
            End Try

            Try
                email.Text = DBrd.Item("email")
            Catch
            End Try

            Try
                dni.Text = DBrd.Item("dni")
            Catch
            End Try

            Try
                INFOEXTRA.Text = DBrd.Item("info_extra")
            Catch
            End Try

            Try
                CARGO.Text = DBrd.Item("cargo")
            Catch
            End Try

            Try
                Ntarjeta.Text = DBrd.Item("card_num")
            Catch ex As Exception
            End Try
            modi.Enabled = True
            Exit Sub
        End While
        Form1.DBCon.Close()
    End Sub
    ''' <summary>
    ''' Same load as DataGrid1_CellClick for a double click anywhere in a cell.
    ''' </summary>
    Private Sub DataGrid1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid1.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        If DataGrid1.Rows(e.RowIndex).Cells(0).Value.ToString = "" Then Exit Sub
        Dim id As Object
        id = DataGrid1.Rows(e.RowIndex).Cells(0).Value


        cod.Text = ""
        nombre.Text = ""
        telefono.Text = ""

        email.Text = ""
        falta.Text = "1990-01-01"
        fecha_hasta.Text = "2099-12-31"
        departamento.SelectedIndex = 0
        seccion.SelectedIndex = 0
        horario.SelectedIndex = 0

        CARGO.Text = ""
        INFOEXTRA.Text = ""

        Ntarjeta.Text = ""

        dni.Text = ""


        If Form1.DBCon Is Nothing Then

        Else
            Form1.DBCon.Close()
        End If
        Form1.DBCon.Open()
        Dim DBcmd As New MySql.Data.MySqlClient.MySqlCommand
        DBcmd.Connection = Form1.DBCon
        DBcmd.CommandText = "SELECT * FROM `usuarios` WHERE `ID`=@id;"
        DBcmd.Parameters.AddWithValue("@id", Str(id))
        DBcmd.CommandType = CommandType.Text

        Dim DBrd As IDataReader

        DBrd = DBcmd.ExecuteReader()

        While DBrd.Read
            cod.Text = DBrd.Item("id")
            nombre.Text = DBrd.Item("name")
            Try
                falta.Text = Format(DBrd.Item("Fechaalta"), "yyyy-MM-dd")
            Catch
                falta.Text = "1990-01-01"
            End Try
            Try
                fecha_hasta.Text = Format(DBrd.Item("Fechabaja"), "yyyy-MM-dd")
            Catch
                fecha_hasta.Text = "2099-12-31"
            End Try

            Try
                telefono.Text = DBrd.Item("phone")
            Catch
            End Try
            Try
                horario.SelectedIndex = DBrd.Item("HORARIO")
            Catch
            End Try
            Try
                departamento.SelectedIndex = DBrd.Item("DEPARTAMENTO")
            Catch
            End Try
            Try
                Form1.llenarseccioneslistado()
            Catch
            End Try

            Try
                seccion.SelectedIndex = DBrd.Item("seccion")
            Catch
            End Try

            Try
                email.Text = DBrd.Item("email")
            Catch
            End Try

            Try
                dni.Text = DBrd.Item("dni")
            Catch
            End Try

            Try
                INFOEXTRA.Text = DBrd.Item("info_extra")
            Catch
            End Try

            Try
                CARGO.Text = DBrd.Item("cargo")
            Catch
            End Try

            Try
                Ntarjeta.Text = DBrd.Item("card_num")
            Catch ex As Exception
            End Try
            modi.Enabled = True
            Exit Sub
        End While
        Form1.DBCon.Close()
    End Sub

    ''' <summary>
    ''' Hides the calendar as soon as it loses focus, so it stays visible only while it is in use.
    ''' </summary>
    Private Sub mc1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mc1.LostFocus
        ' Oculta el calendario cuando se pierde el foco
        mc1.Visible = False
    End Sub

    ''' <summary>
    ''' Same hiding rule for MC2 as for mc1.
    ''' </summary>
    Private Sub MC2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MC2.LostFocus
        ' Oculta el calendario cuando se pierde el foco
        MC2.Visible = False
    End Sub

    ''' <summary>
    ''' Prepares alta_usuarios before showing it. Its falta is set to today's date in yyyy-MM-dd,
    ''' and the Form1 fill methods and ultid are called first. ShowDialog then blocks until that
    ''' form closes.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        alta_usuarios.falta.Text = Format(Now.Date, "yyyy-MM-dd")
        Form1.llenardepartamentos()
        Form1.llenarseccionesalta()
        Form1.llenarhorarios()
        Form1.ultid()
        alta_usuarios.ShowDialog()
    End Sub

    ''' <summary>
    ''' Writes grid rows to a fixed text file, one record per user. With CheckBox1 checked, every
    ''' row is written. Otherwise a row is written only if at least one of its first five cells is
    ''' selected; other rows jump to SALTO.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim tot As Integer
        tot = DataGrid1.RowCount

        Dim ID As Object
        Dim autoridad As String

        Dim arch3 As IO.FileStream
        Dim sw3 As IO.StreamWriter

        Dim nombre4 As String

        nombre4 = "c:\cyravik\USERALL.txt"

        ' An existing file is deleted first so the new export starts from scratch. A failed delete
        ' is ignored, and the file is still opened with OpenOrCreate.
        If System.IO.File.Exists(nombre4) = True Then
            Try
                System.IO.File.Delete(nombre4)
            Catch ex As Exception
            End Try
        End If

        arch3 = System.IO.File.Open(nombre4, IO.FileMode.OpenOrCreate,
        IO.FileAccess.Write)
        sw3 = New IO.StreamWriter(arch3)

        Dim i As Integer = 0
        Dim chequeo As String
        Dim opendoor As String
        Dim numtarjeta As String

        ' tot is the grid's row count, taken once before the loop.
        For i = 0 To tot - 1

            If CheckBox1.Checked = True Then

            Else
                If DataGrid1.Rows(i).Cells(0).Selected = False And DataGrid1.Rows(i).Cells(1).Selected = False And DataGrid1.Rows(i).Cells(2).Selected = False And DataGrid1.Rows(i).Cells(3).Selected = False And DataGrid1.Rows(i).Cells(4).Selected = False Then

                    GoTo SALTO
                End If
            End If

            ' An empty id ends the export at this row. Later rows are not written and the
            ' completion message does not appear; the rows written so far are kept.
            If DataGrid1.Rows(i).Cells(0).Value.ToString = "" Then sw3.Close() : Exit Sub

            ID = DataGrid1.Rows(i).Cells(0).Value

            ' Columns read here are 0 id, 1 name, 5 card number, 6 check type, 7 open-door type
            ' and 8 authority. An empty authority becomes "0X0", and an empty open-door or check
            ' type becomes "card".
            autoridad = DataGrid1.Rows(i).Cells(8).Value

            If autoridad = "" Then autoridad = "0X0"

            numtarjeta = DataGrid1.Rows(i).Cells(5).Value
            opendoor = DataGrid1.Rows(i).Cells(7).Value

            If opendoor = "" Then opendoor = "card"

            chequeo = DataGrid1.Rows(i).Cells(6).Value

            If chequeo = "" Then chequeo = "card"


            ' Each record opens with Return(result="success" and the user fields, with calid
            ' always "0". Eighteen face_data lines follow, from columns 11 to 28, and the record
            ' closes with ")". The last of these lines is written as face_data= without spaces.
            ' Example: id 7 with card 0x1a and empty columns 6 to 8 gives id="7" authority="0X0"
            ' card_num="0x1a" opendoor_type="card" check_type="card".
            Dim linea As String = _
            "Return(result=""success"" id=""" & DataGrid1.Rows(i).Cells(0).Value & """ name=""" & DataGrid1.Rows(i).Cells(1).Value & """ authority=""" & autoridad & """ card_num=""" & numtarjeta & """ calid=""0"" opendoor_type=""" & opendoor & """ check_type=""" & chequeo & """" & vbNewLine & _
                            " face_data = """ & DataGrid1.Rows(i).Cells(11).Value & """" & vbNewLine & _
                            " face_data = """ & DataGrid1.Rows(i).Cells(12).Value & """" & vbNewLine & _
                            " face_data = """ & DataGrid1.Rows(i).Cells(13).Value & """" & vbNewLine & _
                            " face_data = """ & DataGrid1.Rows(i).Cells(14).Value & """" & vbNewLine & _
                            " face_data = """ & DataGrid1.Rows(i).Cells(15).Value & """" & vbNewLine & _
                            " face_data = """ & DataGrid1.Rows(i).Cells(16).Value & """" & vbNewLine & _
                            " face_data = """ & DataGrid1.Rows(i).Cells(17).Value & """" & vbNewLine & _
                            " face_data = """ & DataGrid1.Rows(i).Cells(18).Value & """" & vbNewLine & _
                            " face_data = """ & DataGrid1.Rows(i).Cells(19).Value & """" & vbNewLine & _
                            " face_data = """ & DataGrid1.Rows(i).Cells(20).Value & """" & vbNewLine & _
                            " face_data = """ & DataGrid1.Rows(i).Cells(21).Value & """" & vbNewLine & _
                            " face_data = """ & DataGrid1.Rows(i).Cells(22).Value & """" & vbNewLine & _
                            " face_data = """ & DataGrid1.Rows(i).Cells(23).Value & """" & vbNewLine & _
                            " face_data = """ & DataGrid1.Rows(i).Cells(24).Value & """" & vbNewLine & _
                            " face_data = """ & DataGrid1.Rows(i).Cells(25).Value & """" & vbNewLine & _
                            " face_data = """ & DataGrid1.Rows(i).Cells(26).Value & """" & vbNewLine & _
                            " face_data = """ & DataGrid1.Rows(i).Cells(27).Value & """" & vbNewLine & _
                            " face_data=""" & DataGrid1.Rows(i).Cells(28).Value & """" & ")" & vbNewLine


            ' Write adds no separator; the vbNewLine at the end of linea ends each record.
            sw3.Write(linea)

SALTO:
        Next
        ' Closing the writer flushes what was written. The completion message is reached only when
        ' the loop finishes.
        sw3.Close()

        MsgBox("Exportación completada. El archivo 'USERALL.txt' está en la carpeta 'C:\cyravik\'")

    End Sub
    ''' <summary>
    ''' Converts the card number into the 0x form. Text already starting with "0x" is left as it is,
    ''' so a second click changes nothing. Otherwise the text is lowercased, optionally trimmed and
    ''' reversed according to settings, and given the "0x" prefix. Example with both settings off:
    ''' "A1B2" becomes "0xa1b2".
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim card As String
        Dim len1 As Integer
        If Mid(Ntarjeta.Text, 1, 2) = "0x" Then

        Else
            card = Ntarjeta.Text
            ' len1 holds the length of the text that the Mid calls below read.
            len1 = Len(card)

            card = card.ToLower
            ' Settings are compared as the text "1"; any other value skips the step.
            If My.Settings.limitar_digitos = "1" Then

                ' Keeps the last limit_digitos characters. With "123456789" and a limit of 8 it
                ' gives "23456789". A text shorter than the limit is kept whole.
                card = Microsoft.VisualBasic.Right(card, CInt(My.Settings.limit_digitos))
            End If

            If My.Settings.invertir_digitos = "1" Then
                ' Writes the last four character pairs in reverse order, so "a1b2c3d4" becomes
                ' "0xd4c3b2a1". Characters before the last eight are dropped. Fewer than eight
                ' characters are first padded with leading zeros.
                card = card.PadLeft(8, "0"c) : len1 = Len(card)
                Ntarjeta.Text = "0x" & Mid(card, len1 - 1, 2) & Mid(card, len1 - 3, 2) & Mid(card, len1 - 5, 2) & Mid(card, len1 - 7, 2)
            Else
                ' Without reversal, the characters stay in their original order behind the prefix.
                Ntarjeta.Text = "0x" & card
            End If


        End If
    End Sub
End Class
