''' <summary>
''' Listado de Incidencias: Form1.llenarusuarios fills usuariosempa and Form1.creartablatinc fills
''' DataGrid4 and thoras for one user between fechalistadosemp1 and fechalistadosemp2.
''' </summary>
Public Class Listadoinci

    ''' <summary>
    ''' Clicking the start-date box shows calendar MC1. The date comes back through MC1_DateChanged,
    ''' and MC1_LostFocus hides the calendar again.
    ''' </summary>
    Private Sub fechalistados1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistadosemp1.Click
        MC1.Visible = True
    End Sub

    Private Sub fechalistados1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fechalistadosemp1.KeyPress
        ' Setting KeyChar to Chr(0) throws away every keystroke, so the box's text can only change
        ' through the calendar and keeps the yyyy-MM-dd form.
        e.KeyChar = Chr(0)
    End Sub

    Private Sub fechalistados2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistadosemp2.Click
        MC2.Visible = True
    End Sub

    Private Sub fechalistados2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fechalistadosemp2.KeyPress
        e.KeyChar = Chr(0)
    End Sub

    Private Sub MC1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC1.DateChanged
        ' e.Start is the first day of the calendar selection. It is written with a four-digit year
        ' and zero-padded month and day.
        fechalistadosemp1.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub MC2_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC2.DateChanged
        fechalistadosemp2.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub MC1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MC1.LostFocus
        MC1.Visible = False
    End Sub

    Private Sub MC2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MC2.LostFocus
        MC2.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The export button is enabled only after creartablatinc returns, so Export is available
        ' once a listing has been built.
        Form1.creartablatinc()

        Button2.Enabled = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Exportar receives the grid itself, so it exports whatever DataGrid4 holds at that
        ' moment.
        Form1.Exportar(DataGrid4)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub
End Class
