''' <summary>
''' About box: program version and DB version written by Form1, serial number read from the
''' settings when the box is shown.
''' </summary>
Public Class acercade

    Private Sub acercade_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        nserie.Text = My.Settings.n_serie
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
