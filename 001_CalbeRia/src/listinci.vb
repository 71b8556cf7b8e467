''' <summary>
''' Registrar Incidencia: opened by Form1's RegistrarIncidencia menu item.
''' </summary>
Public Class listinci

End Class
