''' <summary>
''' Empleados en Incidencia Actualmente: Form1.empleadosincidencia fills ListBox1 and
''' Form1.empleadosincidenciatemp fills ListBox2 (timed incidents).
''' </summary>
Public Class empleinci

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form1.empleadosincidencia()
        Form1.empleadosincidenciatemp()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
