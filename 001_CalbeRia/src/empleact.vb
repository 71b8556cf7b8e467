''' <summary>
''' Empleados Trabajando Actualmente: Form1.empleadostrabajando fills ListBox1 (working),
''' ListBox2 (absent) and the counts emplet and emplea.
''' </summary>
Public Class empleact

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form1.empleadostrabajando()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
