''' <summary>
''' Departments dialog: the left fields add a department, the right fields rename the one picked in
''' DataGrid2. Form1 fills the grid, the edit boxes and the next code before showing it.
''' </summary>
Public Class departamentos

    ''' <summary>
    ''' Closes the dialog without saving anything typed in the fields.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds a department from descdepartamento. Only an empty description is refused, so repeated
    ''' or whitespace-only text still reaches nuevodepartamento.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' The three branches make the same check and differ only in the message language.
        Select Case My.Settings.idioma
            Case "1"
                If descdepartamento.Text = "" Then
                    MsgBox("Introduzca Descripcion del Departamento")
                    Exit Sub
                End If
            Case "2"
                If descdepartamento.Text = "" Then
                    MsgBox("Enter Description of Department")
                    Exit Sub
                End If
            Case Else
                If descdepartamento.Text = "" Then
                    MsgBox("Introduzca Descripcion del Departamento")
                    Exit Sub
                End If
        End Select

        ' nuevodepartamento reloads the grid and the department combos and writes the next code.
        Form1.nuevodepartamento()

        ' The box is cleared only after nuevodepartamento returns, ready for the next entry.
        descdepartamento.Text = ""

    End Sub

    ''' <summary>
    ''' Saves the description typed for the department that DataGrid2_CellClick loaded into
    ''' coddepartamenton. That handler is where guardep gets enabled.
    ''' </summary>
    Private Sub guardep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles guardep.Click

        Select Case My.Settings.idioma
            Case "1"
                If descdepartamenton.Text = "" Then
                    MsgBox("Introduzca Descripcion del Departamento")
                    Exit Sub
                End If
            Case "2"
                If descdepartamenton.Text = "" Then
                    MsgBox("Enter Description of Department")
                    Exit Sub
                End If
            Case Else
                If descdepartamenton.Text = "" Then
                    MsgBox("Introduzca Descripcion del Departamento")
                    Exit Sub
                End If
        End Select

        Form1.guardardepartamento()
        ' The department list is reloaded after guardardepartamento, so the change is shown from
        ' what was stored.
        Form1.llenardepartamentos()

    End Sub

    Private Sub DataGrid2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid2.CellClick

        ' A click on the column header gives RowIndex -1 and is ignored.
        If e.RowIndex >= 0 Then
            Dim row As DataGridViewRow
            row = Me.DataGrid2.Rows(e.RowIndex)

            coddepartamenton.Text = row.Cells("id").Value
            ' The box is cleared before the guarded read. If reading the cell throws, for example
            ' on a NULL value, the box stays empty instead of keeping the previous row's text.
            descdepartamenton.Text = ""
            Try
                descdepartamenton.Text = row.Cells("descripcion").Value
            Catch
            End Try

            ' Enabling save only here ties the right-hand edit to a row picked in the grid.
            guardep.Enabled = True
        End If

    End Sub
End Class
