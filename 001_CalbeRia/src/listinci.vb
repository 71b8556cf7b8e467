''' <summary>
''' Registrar Incidencia: opened by Form1's RegistrarIncidencia menu item; the code uses no members.
''' </summary>
Public Class listinci

End Class
