''' <summary>
''' One disk drive as read from WMI: its interface type and its model.
''' </summary>
Public Class discoduro
    Public Property Tipo As String
    Public Property Modelo As String
End Class
