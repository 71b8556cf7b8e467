''' <summary>
''' Listado de Accesos: Form1.llenarusuarios fills usuarioslistados and Form1.showgridacc fills
''' DataGrid4 from accesos between fechalistados1 and fechalistados2.
''' </summary>
Public Class listacc

    ''' <summary>
    ''' The start-date box opens MC1. MC1_DateChanged writes the day back, and the calendar hides
    ''' when it loses focus.
    ''' </summary>
    Private Sub fechalistados1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistados1.Click
        MC1.Visible = True
    End Sub

    Private Sub fechalistados1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fechalistados1.KeyPress
        ' Every keystroke is swallowed, so the box only holds dates written by the calendar.
        e.KeyChar = Chr(0)
    End Sub

    Private Sub fechalistados2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistados2.Click
        MC2.Visible = True
    End Sub

    Private Sub fechalistados2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fechalistados2.KeyPress
        e.KeyChar = Chr(0)
    End Sub

    Private Sub MC1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC1.DateChanged
        ' Writes the first selected day as yyyy-MM-dd. This is the only way the start box's text
        ' changes.
        fechalistados1.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub MC2_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC2.DateChanged
        fechalistados2.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub MC1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MC1.LostFocus
        MC1.Visible = False
    End Sub

    Private Sub MC2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MC2.LostFocus
        MC2.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' showgridacc builds DataGrid4 for the chosen range. The export button becomes usable only
        ' after that.
        Form1.showgridacc()

        Button2.Enabled = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Exportar gets DataGrid4 itself, so it writes out the rows the grid shows at that moment.
        Form1.Exportar(DataGrid4)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Closes the window. A grid that was already built is not saved.
        Me.Close()
    End Sub
End Class
