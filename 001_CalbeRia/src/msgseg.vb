''' <summary>
''' Admin-code gate: Aceptar compares the typed code with Form1.codadmin and, when it matches,
''' opens what the menu asked for through Form1.m. Recordar keeps the typed code in the box for
''' the next prompt.
''' </summary>
Public Class msgseg

    ''' <summary>
    ''' On a match the dialog closes first and then branches on Form1.m, so the requested form opens
    ''' after this one is gone. A value of m not listed below, such as 1, 13 or 14, only closes the
    ''' dialog.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' This is an exact, case-sensitive string match against the code held in Form1.codadmin.
        If TextBox1.Text <> Form1.codadmin.Text Then
            Select Case My.Settings.idioma
                Case "1"
                    MsgBox("Codigo Erroneo", MsgBoxStyle.Critical)
                Case "2"
                    MsgBox("Wrong Code", MsgBoxStyle.Critical)
                Case Else
                    MsgBox("Codigo Erroneo", MsgBoxStyle.Critical)
            End Select
            ' A wrong code clears the box even when Recordar is ticked, so a remembered code is
            ' dropped once it fails.
            TextBox1.Text = ""
            TextBox1.Focus()
            Exit Sub
        End If

        ' With Recordar ticked the typed code stays in the box. The next time this form instance
        ' is shown, the code is already filled in.
        If Not CheckBox1.Checked Then
            TextBox1.Text = ""
        End If
        Me.Close()

        Select Case Form1.m
            Case 2
                Form1.listado_deusuarios_c()
            Case 3
                Form1.listadodefichajes_c()
            Case 4
                Form1.listadofichajesempa_C()
            Case 5
                Form1.listadoincidencias_c()
            Case 6
                Form1.listhorarios_c()
            Case 7
                Form1.parama_c()
            Case 8
                Form1.crearbd_c()
            Case 9
                Form1.elimbd_c()
            Case 10
                Form1.confiterm_C()
            Case 11
                ' Case 11 opens modcodadminusu modally from here instead of through a Form1
                ' method.
                modcodadminusu.ShowDialog()
            Case 12
                Form1.listadodeaccesos_c()
            Case 15
                Form1.copia_Seg_C()
            Case 16
                Form1.fich_tot_sec()
            Case 17
                Form1.fich_tot_inc_c()
            Case 18
                Form1.fichajes_man_C()
        End Select
    End Sub

    ''' <summary>
    ''' Cancel applies the same Recordar rule but opens nothing.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Not CheckBox1.Checked Then
            TextBox1.Text = ""
        End If
        Me.Close()
    End Sub

End Class
