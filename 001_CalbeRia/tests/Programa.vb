Imports MySql.Data.MySqlClient

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helper: the program's default forms, a scratch working directory for its settings files,
''' the MariaDB login of .ci/mariadb, and a start of the program as a user meets it.
''' </summary>
Public Module Programa

    Public ReadOnly Clave As String = If(Environment.GetEnvironmentVariable("BSO_DB_PASSWORD"), "bso")
    Public ReadOnly Servidor As String = If(Environment.GetEnvironmentVariable("BSO_DB_SERVER"), "localhost")
    Public ReadOnly Carpeta As String = Path.Combine(Path.GetTempPath(), "calberia_" & Guid.NewGuid().ToString("N"))

    Friend ReadOnly Property F As CalbeRia.My.MyProject.MyForms
        Get
            Return CalbeRia.My.MyProject.Forms
        End Get
    End Property

    Friend ReadOnly Property Ajustes As CalbeRia.My.MySettings
        Get
            Return CalbeRia.My.MySettings.Default
        End Get
    End Property

    ''' <summary>A value read with the test's own connection, as root on 127.0.0.1.</summary>
    Public Function Valor(ByVal sql As String, ParamArray args() As Object) As Object
        Using con As New MySqlConnection("server=" & Servidor & ";uid=root;password=" & Clave & ";database=BSO")
            con.Open()
            Dim cmd As New MySqlCommand(sql, con)
            For i As Integer = 0 To args.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, args(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>A value read with the test's own connection to the server, outside BSO.</summary>
    Public Function ValorSinBase(ByVal sql As String) As Object
        Using con As New MySqlConnection("server=" & Servidor & ";uid=root;password=" & Clave)
            con.Open()
            Return New MySqlCommand(sql, con).ExecuteScalar()
        End Using
    End Function

    ''' <summary>A new install: no BSO database, default settings, an empty settings folder.</summary>
    Public Sub InstalacionNueva()
        Using con As New MySqlConnection("server=" & Servidor & ";uid=root;password=" & Clave)
            con.Open()
            Call New MySqlCommand("DROP DATABASE IF EXISTS BSO", con).ExecuteNonQuery()
        End Using
        Directory.SetCurrentDirectory(Directory.CreateDirectory(Path.Combine(Carpeta, Guid.NewGuid().ToString("N"))).FullName)
        AjustesPorDefecto()
    End Sub

    Public Sub AjustesPorDefecto()
        For Each p As Configuration.SettingsProperty In Ajustes.Properties
            Ajustes(p.Name) = ComponentModel.TypeDescriptor.GetConverter(p.PropertyType).ConvertFromInvariantString(CStr(p.DefaultValue))
        Next
    End Sub

    ''' <summary>
    ''' Answers the start-up dialogs as a new user does: CrearBD with this machine's server and root
    ''' password, the registration dialog with a trial (Versión de Prueba), and the first admin-code
    ''' dialog with codigo.
    ''' </summary>
    Public Sub PruebaYCodigos(ByVal v As Form, Optional ByVal codigo As String = "1234")
        If TypeOf v Is CrearBD Then
            Dim c As CrearBD = CType(v, CrearBD)
            c.serv.Text = Servidor
            c.pass.Text = Clave
            c.Button1.PerformClick()
        ElseIf TypeOf v Is registro Then
            Dim r As registro = CType(v, registro)
            r.email.Text = "prueba@example.com"
            r.registradoa.Text = "Empresa de Prueba"
            r.Button3.PerformClick()
        ElseIf TypeOf v Is codadminusu Then
            Dim c As codadminusu = CType(v, codadminusu)
            c.TextBox1.Text = codigo
            c.TextBox2.Text = codigo
            c.Button1.PerformClick()
            c.TextBox3.Text = "9999"
            c.TextBox4.Text = "9999"
            c.Button2.PerformClick()
            c.Button3.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Starts the program's main window, as the program does, answering its start-up dialogs with
    ''' responder, and waits while Timer9 keeps it hidden behind the start events window. A main
    ''' window still open from an earlier start is closed first (activated before, since Mono closes
    ''' no form while another, modal one, is the active form).
    ''' </summary>
    Public Sub Arrancar(ByVal responder As Action(Of Form))
        F.Form1.Activate()
        F.Form1.Close()
        Manejar = responder
        F.Form1.Show()
        Manejar = Nothing
        EsperarEventos()
    End Sub

    ''' <summary>Waits while Timer9 shows the events window and keeps the main window hidden.</summary>
    Public Sub EsperarEventos()
        Dim fin As Date = Now.AddSeconds(15)
        Do While F.Form1.Timer9.Enabled AndAlso Now < fin
            Esperar(100)
        Loop
    End Sub

    ''' <summary>Answers the admin-code gate with the code Iniciado set.</summary>
    Public Sub Puerta(ByVal v As Form)
        If TypeOf v Is msgseg Then
            F.msgseg.TextBox1.Text = "1234"
            F.msgseg.Button1.PerformClick()
        End If
    End Sub

    ''' <summary>Runs one of Form1's unwired (Private) handlers, or a timer's tick, as its event would.</summary>
    Public Sub Manejador(ByVal nombre As String)
        GetType(Form1).GetMethod(nombre, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.Form1, {F.Form1, EventArgs.Empty})
    End Sub

    ''' <summary>A new install with its database made by CrearBD, the program's own setup window.</summary>
    Public Sub BaseDeDatosNueva()
        InstalacionNueva()
        F.CrearBD.Show()
        PruebaYCodigos(F.CrearBD)
        Mensajes.Clear()
    End Sub

    ''' <summary>
    ''' The main window for the job tests: started once on a new database, with a trial and the admin
    ''' code 1234, as a new user starts it.
    ''' </summary>
    Public Sub Iniciado()
        If F.Form1.Visible AndAlso Ajustes.prueba = "1" Then Return
        BaseDeDatosNueva()
        Arrancar(Sub(v) PruebaYCodigos(v))
        Mensajes.Clear()
    End Sub

End Module

''' <summary>
''' All test classes share one collection, whose fixture disposes the program's windows once the
''' last test has run (Modales.Cerrar).
''' </summary>
<CollectionDefinition("Programa")>
Public Class ColeccionPrograma
    Implements ICollectionFixture(Of Cierre)
End Class

Public Class Cierre
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Cerrar()
    End Sub
End Class
