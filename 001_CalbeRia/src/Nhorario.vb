''' <summary>
''' New weekly schedule: an alias and, per day (_0 = Lunes ... _6 = Domingo), the entry and exit
''' times of two sessions and the working-day check. Form1.ulthorario shows the next number.
''' </summary>
Public Class Nhorario

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Select Case My.Settings.idioma
            Case "1"
                If ali.Text = "" Then
                    MsgBox("Introduzca Alias")
                    Exit Sub
                End If
            Case "2"
                If ali.Text = "" Then
                    MsgBox("Enter Alias")
                    Exit Sub
                End If
            Case Else
                If ali.Text = "" Then
                    MsgBox("Introduzca Alias")
                    Exit Sub
                End If
        End Select

        Form1.insertnhorario()
        Form1.ulthorario()

        ali.Text = ""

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
