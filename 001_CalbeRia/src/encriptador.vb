''' <summary>
''' The encoding of the settings files (c:\infobso\configuracion\*.dp), shared by CalbeRia and the
''' installer, which compiles this same file: TripleDES with a fixed key, written as one line of
''' Base64. Text that is not such a line throws, so the caller keeps the value it had.
''' </summary>
Public Class encriptador

    Private clave As Byte() = System.Text.Encoding.ASCII.GetBytes("BSO.configuracion.dp.key")
    Private vector As Byte() = System.Text.Encoding.ASCII.GetBytes("BSO.dp.v")

    Public Function EncriptarCadena(ByVal cadena As String) As String
        Dim datos As Byte() = System.Text.Encoding.UTF8.GetBytes(If(cadena, ""))
        Using des As New System.Security.Cryptography.TripleDESCryptoServiceProvider
            Return Convert.ToBase64String(des.CreateEncryptor(clave, vector).TransformFinalBlock(datos, 0, datos.Length))
        End Using
    End Function

    Public Function DesEncriptarCadena(ByVal cadena As String) As String
        If cadena = "" Then Return ""
        Dim datos As Byte() = Convert.FromBase64String(cadena)
        Using des As New System.Security.Cryptography.TripleDESCryptoServiceProvider
            Return System.Text.Encoding.UTF8.GetString(des.CreateDecryptor(clave, vector).TransformFinalBlock(datos, 0, datos.Length))
        End Using
    End Function

End Class
