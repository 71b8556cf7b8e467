''' <summary>
''' Reachability check of a terminal, run from Timer_reconexiones on the UI thread: one ping with a
''' short timeout. An empty or invalid address counts as not reachable.
''' </summary>
Public Module reconexion

    Public Function test(ByVal ip As String) As Boolean
        ' Mono's Ping sends an empty address to this machine, which would always answer.
        If ip = "" Then Return False
        Try
            Return New System.Net.NetworkInformation.Ping().Send(ip, 1000).Status = System.Net.NetworkInformation.IPStatus.Success
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
