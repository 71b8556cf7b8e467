''' <summary>
''' Sections dialog: the left fields add a section to the department chosen in depsec, the right
''' fields edit the section picked in DataGrid3. The grid lists the sections of depsec's department.
''' </summary>
Public Class secciones

    ''' <summary>
    ''' Closes the dialog without saving either side's fields.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each change of department, including one made by code, reloads DataGrid3 through showgrid3.
    ''' </summary>
    Private Sub depsec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles depsec.SelectedIndexChanged
        Form1.showgrid3()
    End Sub

    ''' <summary>
    ''' Adds a section to the department chosen in depsec, using descseccion as its description.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Select Case My.Settings.idioma
            Case "1"
                ' Index 0 is refused just like -1, so depsec's first item acts as a placeholder
                ' and cannot be chosen.
                If (depsec.SelectedIndex = 0 Or depsec.SelectedIndex < 0) Then
                    MsgBox("Seleccione Departamento")
                    Exit Sub
                End If
                If descseccion.Text = "" Then
                    MsgBox("Introduzca Descripcion de la Sección")
                    Exit Sub
                End If
            Case "2"
                If (depsec.SelectedIndex = 0 Or depsec.SelectedIndex < 0) Then
                    MsgBox("Select Department")
                    Exit Sub
                End If
                If descseccion.Text = "" Then
                    MsgBox("Enter Description of Section")
                    Exit Sub
                End If
            Case Else
                If (depsec.SelectedIndex = 0 Or depsec.SelectedIndex < 0) Then
                    MsgBox("Seleccione Departamento")
                    Exit Sub
                End If
                If descseccion.Text = "" Then
                    MsgBox("Introduzca Descripcion de la Sección")
                    Exit Sub
                End If
        End Select

        ' Insert first, then reload the grid, then call ultid3 last, so whatever ultid3 reads
        ' already includes the new section.
        Form1.nuevaseccion()
        Form1.showgrid3()
        Form1.ultid3()

        ' The description and TextBox1 are both cleared, so the next entry starts blank.
        descseccion.Text = ""
        TextBox1.Text = ""

    End Sub

    ''' <summary>
    ''' Saves the edit of the section that DataGrid3_CellClick loaded. depsecn and descseccionn are
    ''' checked by the same rules as the add fields.
    ''' </summary>
    Private Sub guarsec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles guarsec.Click

        Select Case My.Settings.idioma
            Case "1"
                If (depsecn.SelectedIndex = 0 Or depsecn.SelectedIndex < 0) Then
                    MsgBox("Seleccione Departamento")
                    Exit Sub
                End If
                If descseccionn.Text = "" Then
                    MsgBox("Introduzca Descripcion de la Sección")
                    Exit Sub
                End If
            Case "2"
                If (depsecn.SelectedIndex = 0 Or depsecn.SelectedIndex < 0) Then
                    MsgBox("Select Department")
                    Exit Sub
                End If
                If descseccionn.Text = "" Then
                    MsgBox("Enter Description of Section")
                    Exit Sub
                End If
            Case Else
                If (depsecn.SelectedIndex = 0 Or depsecn.SelectedIndex < 0) Then
                    MsgBox("Seleccione Departamento")
                    Exit Sub
                End If
                If descseccionn.Text = "" Then
                    MsgBox("Introduzca Descripcion de la Sección")
                    Exit Sub
                End If
        End Select

        Form1.guardardseccion()
        ' The grid is reloaded after guardardseccion, so it shows the values as stored.
        Form1.showgrid3()

    End Sub

    Private Sub DataGrid3_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid3.CellClick

        ' A click on the column header gives RowIndex -1 and is ignored.
        If e.RowIndex >= 0 Then
            Dim row As DataGridViewRow
            row = Me.DataGrid3.Rows(e.RowIndex)

            codseccionn.Text = row.Cells("id").Value
            ' Every field is reset before the guarded reads. A read that throws leaves a blank or
            ' the placeholder instead of the previous row's value.
            descseccionn.Text = ""
            depsecn.SelectedIndex = 0
            TextBox3.Text = ""

            ' ndepartamento, seccion and password may be NULL; each is read on its own.
            Try
                descseccionn.Text = row.Cells("seccion").Value
            Catch
            End Try
            Try
                ' The department number is used directly as the combo index, so item n of depsecn
                ' must be department n, with item 0 as the placeholder. Department 3 selects the
                ' fourth item.
                depsecn.SelectedIndex = CInt(row.Cells("ndepartamento").Value)
            Catch
            End Try
            Try
                TextBox3.Text = row.Cells("password").Value
            Catch
            End Try

            ' Saving is enabled only once a row has been loaded into the edit fields.
            guarsec.Enabled = True
        End If

    End Sub
End Class
