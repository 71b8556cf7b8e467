''' <summary>
''' Modeless log of start-up and terminal events that Form1 adds to ListBox1. A close by the user
''' only hides it, so the same instance and its lines survive.
''' </summary>
Public Class dat

    Private Sub dat_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

End Class
