''' <summary>
''' Entry point of the test assembly, for a child run of a path that ends the process (End): it
''' starts the program in the working directory and answers its start-up dialogs as a new user does,
''' appending each message shown to mensajes.txt.
''' </summary>
Public Module Hijo

    Public Sub Main()
        Registro = "mensajes.txt"
        EnUI(Sub()
                 AjustesPorDefecto()
                 Arrancar(Sub(v) PruebaYCodigos(v))
                 Esperar(60000)
             End Sub)
    End Sub

End Module
