''' <summary>
''' Names (t1 to t9) and durations in minutes (mi1 to mi9) of the nine timed incident types
''' (tipos_incidencia_temp ids 1 to 9). Form1.SHOWDATAincitemp fills them before the form is shown.
''' </summary>
Public Class tipincitemp

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Form1.actualizarincitemp()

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
