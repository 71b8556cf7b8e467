''' <summary>
''' Schedule browser: GroupBox1 picks a schedule from snhorario, GroupBox2 shows it (filled by
''' Form1.showdatahorarios) and saves the edits with Form1.actualizarhorario.
''' </summary>
Public Class listhorarios

    ' Id of the schedule shown in GroupBox2, set by Siguiente.
    Public idhorario As Integer

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        If snhorario.SelectedIndex <= 0 Then
            Select Case My.Settings.idioma
                Case "1"
                    MsgBox("Seleccione Horario")
                Case "2"
                    MsgBox("Select Schedule")
                Case Else
                    MsgBox("Seleccione Horario")
            End Select
            Exit Sub
        End If

        ' Items read "id alias", so the id is the text before the first space.
        idhorario = CInt(snhorario.SelectedItem.ToString.Split(" "c)(0))

        Form1.showdatahorarios(idhorario)
        Numnhorario.Text = idhorario

        GroupBox1.Visible = False
        GroupBox2.Visible = True

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        GroupBox2.Visible = False
        GroupBox1.Visible = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Form1.actualizarhorario(idhorario)
        ' The alias may have changed, so the selector is rebuilt.
        Form1.llenarnumhorarios()

        Select Case My.Settings.idioma
            Case "1"
                MsgBox("Datos Guardados", MsgBoxStyle.Information)
            Case "2"
                MsgBox("Data Saved", MsgBoxStyle.Information)
            Case Else
                MsgBox("Datos Guardados", MsgBoxStyle.Information)
        End Select

    End Sub
End Class
