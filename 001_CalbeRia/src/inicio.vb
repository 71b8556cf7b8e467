''' <summary>
''' Start window shown modally during Form1's start-up with the version and registration data that
''' Form1 writes into its labels. Timer1, enabled by Form1 before ShowDialog, closes it.
''' </summary>
Public Class inicio

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.Close()
    End Sub

End Class
