Imports System.Diagnostics

''' <summary>Start-up of the program: database setup on a new install, trial, splash, main window.</summary>
Public Class ArranqueTests

    <Fact>
    Public Sub New_install_shows_CrearBD_which_creates_BSO_stores_server_and_password_and_ends_the_program()
        EnUI(AddressOf InstalacionNueva)
        Dim hijo As Process = Process.Start(New ProcessStartInfo("mono", """" & New Uri(GetType(Hijo).Assembly.CodeBase).LocalPath & """") With {.UseShellExecute = False, .WorkingDirectory = Directory.GetCurrentDirectory()})
        Assert.True(hijo.WaitForExit(120000))
        Assert.Contains("Proceso Finalizado, es preciso reiniciar el programa", File.ReadAllText("mensajes.txt"))
        Assert.Equal("1.23", Valor("SELECT valor FROM configuracion WHERE id = 4"))
        Assert.Equal(Clave, New encriptador().DesEncriptarCadena(File.ReadAllText("c:\infobso\configuracion\pass.dp")))
        Assert.Equal("localhost", New encriptador().DesEncriptarCadena(File.ReadAllText("c:\infobso\configuracion\serv.dp")))
    End Sub

End Class
