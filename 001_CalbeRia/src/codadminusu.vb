''' <summary>
''' Sets the admin code (configuracion record 10, Form1.codadmin) and the user code (record 11,
''' Form1.codusu). Each code must be typed twice. modcodadminusu inherits this behaviour.
''' </summary>
Public Class codadminusu

    ''' <summary>
    ''' Saves the admin code only when it is non-empty and typed the same in both boxes. Record 10
    ''' is written first, then Form1.codadmin is updated, so msgseg accepts the new code at once.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' An empty first box is refused even when the second is also empty, so a blank code is
        ' never stored.
        If TextBox1.Text = "" Or TextBox1.Text <> TextBox2.Text Then
            MsgCodigosNoCoinciden()
            Exit Sub
        End If
        Form1.UPDATE_CONFIGURACION(TextBox1.Text, 10)
        Form1.codadmin.Text = TextBox1.Text
        MsgDatosGuardados()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Same rule for the user code in TextBox3/TextBox4. It is saved to record 11 and copied
        ' into Form1.codusu.
        If TextBox3.Text = "" Or TextBox3.Text <> TextBox4.Text Then
            MsgCodigosNoCoinciden()
            Exit Sub
        End If
        Form1.UPDATE_CONFIGURACION(TextBox3.Text, 11)
        Form1.codusu.Text = TextBox3.Text
        MsgDatosGuardados()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shared by both save buttons. idioma "2" gives English, and any other value, including an
    ''' unset one, falls back to Spanish.
    ''' </summary>
    Private Sub MsgCodigosNoCoinciden()
        Select Case My.Settings.idioma
            Case "1"
                MsgBox("Los codigos no coinciden", MsgBoxStyle.Exclamation)
            Case "2"
                MsgBox("The codes do not match", MsgBoxStyle.Exclamation)
            Case Else
                MsgBox("Los codigos no coinciden", MsgBoxStyle.Exclamation)
        End Select
    End Sub

    Private Sub MsgDatosGuardados()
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
