''' <summary>
''' Company data (table empresa) printed at the top of the reports. Form1.showempresa fills the
''' fields at start-up and the reports read them from this instance, so Load leaves them alone.
''' </summary>
Public Class empresa

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form1.update_empresa(nempresa.Text, nif.Text, direccion.Text, telefono.Text)
        Select Case My.Settings.idioma
            Case "1"
                MsgBox("Datos Guardados", MsgBoxStyle.Information)
            Case "2"
                MsgBox("Data Saved", MsgBoxStyle.Information)
            Case Else
                MsgBox("Datos Guardados", MsgBoxStyle.Information)
        End Select
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
