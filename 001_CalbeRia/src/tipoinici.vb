''' <summary>
''' Names of the nine incident codes typed on the terminal keypad (tipos_incidencia ids 1 to 9).
''' Form1.SHOWDATAinci fills t1 to t9 before the form is shown.
''' </summary>
Public Class tipoinici

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Form1.actualizarinci()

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
