''' <summary>
''' Entry point of the test assembly, for a child run of a path that ends the process (End): it
''' starts the program in the working directory and answers its start-up dialogs as a new user does,
''' appending each message shown to mensajes.txt. With an argument it then runs that job of
''' GateMenusTests.Trabajo, and notes SinEnd if the job returns instead of ending the process.
''' </summary>
Public Module Hijo

    Public Const SinEnd As String = "(the job returned without End)"

    Public Sub Main(ByVal args() As String)
        Registro = "mensajes.txt"
        EnUI(Sub()
                 AjustesPorDefecto()
                 Arrancar(Sub(v) PruebaYCodigos(v))
                 If args.Length = 0 Then
                     Esperar(60000)
                 Else
                     GateMenusTests.Trabajo(args(0))
                     File.AppendAllText(Registro, SinEnd & vbLf)
                 End If
             End Sub)
    End Sub

End Module
