' Lets the user set two dates in text boxes, each filled only through its own calendar (MC1 or
' MC2) that appears when the box is clicked and hides when it loses focus. Button1 calls
' Form1.creartablaincidenciastotales and then enables Button2, whose handler passes DataGrid4 to
' Form1.Exportar.
Partial Public Class inctotsl

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Sub fechalistados1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistadosemp1.Click
        ' The calendar stays visible until MC1_LostFocus hides it, so the user can pick a date.
        MC1.Visible = True
    End Sub

    Private Sub fechalistados1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fechalistadosemp1.KeyPress
        e.KeyChar = ""
    End Sub

    Private Sub fechalistados1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistadosemp1.TextChanged
    End Sub

    Private Sub fechalistados2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistadosemp2.Click
        MC2.Visible = True
    End Sub

    Private Sub fechalistados2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fechalistadosemp2.KeyPress
        e.KeyChar = ""
    End Sub

    Private Sub fechalistados2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistadosemp2.TextChanged
    End Sub

    Private Sub MC1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC1.DateChanged
        ' Writes the picked date as zero-padded year-month-day text, so a month of 3 becomes "03"
        ' in the box.
        fechalistadosemp1.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub MC2_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC2.DateChanged
        fechalistadosemp2.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub MC1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MC1.LostFocus
        ' Hiding on focus loss closes the calendar once the user clicks elsewhere, with no close
        ' button needed.
        MC1.Visible = False
    End Sub

    Private Sub MC2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MC2.LostFocus
        MC2.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        ' Calls the shared Form1 instance, not an object owned by this form.
        Form1.creartablaincidenciastotales()

        ' Export is enabled only after this call returns; if the call throws, this line is skipped
        ' and Button2 keeps its state.
        Button2.Enabled = True
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub DataGrid4_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Passes this form's grid to Form1, which does the exporting.
        Form1.Exportar(Me.DataGrid4)

    End Sub

    Private Sub fichemp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
